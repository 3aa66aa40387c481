' Shows a wait window while work runs on a separate thread, and closes it when the work ends. Once
' the content has rendered, a new thread runs RunProcessLogic. Any exception is swallowed, and the
' close is marshalled back to the window's dispatcher. Subclasses must override RunProcessLogic
' and WaitStoppingLoaded, whose base versions throw.
Imports System.Windows.Controls
Imports System.Windows.Media.Animation
Imports brateRo.Common.Exceptions

Public Enum WaitProcess
    StopService
    SyncRunOnce
End Enum

''' <summary>
''' Interaction logic for WaitDialog.xaml
''' </summary>
Partial Public Class WaitDialog
    Private m_blnIsServiceStopped As Boolean = False
    Private m_WaitProcessType As WaitProcess
    Private appRunOnce As Common.Data.SyncApplications

    Private Delegate Sub InvokeDelegate()

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub Window_ContentRendered(sender As Object,
                                       e As EventArgs) Handles Me.ContentRendered

        ' A thread created this way is a foreground thread, so the process stays alive until the
        ' work returns.
        Dim thHandle As New Threading.Thread(AddressOf RunProcess)
        thHandle.Start()
    End Sub


    Private Sub RunProcess()
        Try
            RunProcessLogic()
        Catch ex As Exception
        Finally
            Me.Dispatcher.BeginInvoke(New InvokeDelegate(AddressOf CloseDialog))
        End Try

    End Sub

    Protected Overridable Sub RunProcessLogic()
        Throw New NotImplementedException("Use one of derived classes")
    End Sub

    Private Sub CloseDialog()
        Close()
    End Sub

    Private Sub WaitStopping_Loaded(sender As Object, e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        WaitStoppingLoaded()
    End Sub

    Protected Overridable Sub WaitStoppingLoaded()
        Throw New NotImplementedException("Use one of derived classes")
    End Sub

End Class
