' Maps a "managers" XML document for XmlSerializer, where each repeated "manager" element carries
' its name, implementation assembly and class, and internal/external flags as attributes.
Imports System.Xml.Serialization

<XmlRoot("managers")>
Public Class ManagerInfo
    <XmlElement("manager")>
    Public Property Managers As List(Of Manager)
End Class

Public Class Manager
    <XmlAttribute("name")>
    Public Property Name As String
    <XmlAttribute("implementationAssembly")>
    Public Property ImplementationAssembly As String
    <XmlAttribute("implementationClass")>
    Public Property ImplementationClass As String
    <XmlAttribute("isWorkAsInternal")>
    Public Property IsWorkAsInternal As Boolean
    <XmlAttribute("isWorkAsExternal")>
    Public Property IsWorkAsExternal As Boolean
End Class
