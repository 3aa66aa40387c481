// Stands in for the Extended WPF Toolkit's SplitButton: Content, DropDownContent, IsOpen and its
// own Click event. Clicking the main part raises Click; the arrow part opens DropDownContent in a
// popup (template in Themes/Generic.xaml). Click is an event of its own, as in the toolkit, so a
// button inside the drop-down does not raise it.
using System.Windows;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;

namespace WpfToolkit
{
    [TemplatePart(Name = "PART_ActionButton", Type = typeof(ButtonBase))]
    public class SplitButton : ContentControl
    {
        public static readonly RoutedEvent ClickEvent =
            EventManager.RegisterRoutedEvent("Click", RoutingStrategy.Bubble, typeof(RoutedEventHandler), typeof(SplitButton));

        public static readonly DependencyProperty DropDownContentProperty =
            DependencyProperty.Register("DropDownContent", typeof(object), typeof(SplitButton), new PropertyMetadata(null));

        public static readonly DependencyProperty IsOpenProperty =
            DependencyProperty.Register("IsOpen", typeof(bool), typeof(SplitButton),
                new FrameworkPropertyMetadata(false, FrameworkPropertyMetadataOptions.BindsTwoWayByDefault));

        private ButtonBase _actionButton;

        static SplitButton()
        {
            DefaultStyleKeyProperty.OverrideMetadata(typeof(SplitButton), new FrameworkPropertyMetadata(typeof(SplitButton)));
        }

        public event RoutedEventHandler Click
        {
            add { AddHandler(ClickEvent, value); }
            remove { RemoveHandler(ClickEvent, value); }
        }

        public object DropDownContent
        {
            get { return GetValue(DropDownContentProperty); }
            set { SetValue(DropDownContentProperty, value); }
        }

        public bool IsOpen
        {
            get { return (bool)GetValue(IsOpenProperty); }
            set { SetValue(IsOpenProperty, value); }
        }

        public override void OnApplyTemplate()
        {
            if (_actionButton != null)
                _actionButton.Click -= ActionButton_Click;
            base.OnApplyTemplate();
            _actionButton = GetTemplateChild("PART_ActionButton") as ButtonBase;
            if (_actionButton != null)
                _actionButton.Click += ActionButton_Click;
        }

        private void ActionButton_Click(object sender, RoutedEventArgs e)
        {
            e.Handled = true;
            RaiseEvent(new RoutedEventArgs(ClickEvent, this));
        }
    }
}
