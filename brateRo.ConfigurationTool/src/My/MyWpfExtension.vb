#If _MyType <> "Empty" Then

Namespace My
    ''' <summary>
    ''' Module used to define the properties that are available in the My Namespace for WPF projects.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Module MyWpfExtension
        Private s_Application As New ThreadSafeObjectProvider(Of brateRo.ConfigurationTool.ConfigurationToolApplication)
        Private s_User As New ThreadSafeObjectProvider(Of User)
        ''' <summary>
        ''' Returns the Application object for the current Windows Presentation Foundation (WPF) application.
        ''' </summary>
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend ReadOnly Property Application() As brateRo.ConfigurationTool.ConfigurationToolApplication
            Get
                Return s_Application.GetInstance()
            End Get
        End Property
        ''' <summary>
        ''' Returns information about the current application's user.
        ''' </summary>
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend ReadOnly Property User() As User
            Get
                Return s_User.GetInstance()
            End Get
        End Property
    End Module
End Namespace

#End If
