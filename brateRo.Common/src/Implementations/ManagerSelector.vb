Imports System.IO
Imports System.Xml.Serialization

Namespace Implementations
''' <summary>
''' Reads ManagersSelector.xml beside the binaries: the sync manager names a profile may hold in
''' its SyncManagerName settings, each with the class that implements it.
''' </summary>
Public Class ManagerSelector
    Private ReadOnly m_managers As List(Of Manager)

    Public Sub New()
        Dim strPath As String = Path.Combine(Path.GetDirectoryName(Uri.UnescapeDataString(New Uri(Reflection.Assembly.GetExecutingAssembly().CodeBase).AbsolutePath)), "ManagersSelector.xml")
        Using objReader As New StreamReader(strPath)
            m_managers = CType(New XmlSerializer(GetType(ManagerInfo)).Deserialize(objReader), ManagerInfo).Managers
        End Using
    End Sub

    ''' <summary>
    ''' The class name without its namespace, as GetType().Name gives it; Nothing for a name that
    ''' is not listed.
    ''' </summary>
    Public Function GetClassName(ByVal managerName As String) As String
        Dim objManager As Manager = m_managers.FirstOrDefault(Function(m) String.Equals(m.Name, managerName, StringComparison.InvariantCultureIgnoreCase))
        Return objManager?.ImplementationClass.Split("."c).Last()
    End Function
End Class
End Namespace
