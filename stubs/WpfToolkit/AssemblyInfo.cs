// Stands in for the Extended WPF Toolkit's assembly attributes: the toolkit's XAML namespace is
// mapped onto this library, so markup written for BusyIndicator and SplitButton stays as it is.
using System.Windows;
using System.Windows.Markup;

[assembly: ThemeInfo(ResourceDictionaryLocation.None, ResourceDictionaryLocation.SourceAssembly)]
[assembly: XmlnsDefinition("http://schemas.xceed.com/wpf/xaml/toolkit", "WpfToolkit")]
