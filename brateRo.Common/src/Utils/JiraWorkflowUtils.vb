Imports System.Xml
Imports brateRo.Common.Data
Imports brateRo.Common.Interfaces.Data

Namespace Utils
''' <summary>
''' Reads a JIRA workflow exported as XML (workflow/steps/step with actions, common-actions,
''' global-actions) into the transition rows a profile keeps in JiraWorkflowNodes.
''' </summary>
Public Class JiraWorkflowUtils

    Private Const StatusIdMetaName As String = "jira.status.id"

    ''' <summary>
    ''' Each step becomes a node, and each action it offers (its own, the common actions it names
    ''' and the global actions) an arc to the step of the action's unconditional result. Every arc
    ''' gives one row with the JIRA status ids of both steps, read from the steps' jira.status.id
    ''' meta. Arcs to a step the file does not hold give no row.
    ''' </summary>
    ''' <param name="path">The exported workflow file.</param>
    ''' <param name="appId">The profile the rows belong to.</param>
    Public Shared Function GetJiraWorkflowFromFile(path As String, appId As Integer) As IEnumerable(Of IJiraWorkflowNodes)
        Dim document As XDocument
        ' The export names an external DTD; it is not needed to read the file.
        Using reader As XmlReader = XmlReader.Create(path, New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Ignore})
            document = XDocument.Load(reader)
        End Using

        Dim commonActions As Dictionary(Of String, XElement) = document.Root.Elements("common-actions").Elements("action").ToDictionary(Function(action) action.Attribute("id").Value)
        Dim globalActions As IEnumerable(Of XElement) = document.Root.Elements("global-actions").Elements("action")
        Dim statusIds As New Dictionary(Of String, String)
        Dim nodes As New List(Of WorkflowNode)

        For Each stepElem As XElement In document.Root.Elements("steps").Elements("step")
            Dim node As New WorkflowNode With {.Id = stepElem.Attribute("id").Value, .Name = stepElem.Attribute("name").Value}
            statusIds(node.Id) = stepElem.Elements("meta").First(Function(meta) meta.Attribute("name").Value = StatusIdMetaName).Value.Trim()

            Dim actions As IEnumerable(Of XElement) = stepElem.Elements("actions").Elements("action").Concat(
                stepElem.Elements("actions").Elements("common-action").Select(Function(common) commonActions(common.Attribute("id").Value))).Concat(globalActions)
            For Each action As XElement In actions
                node.Arcs.Add(New WorkflowArc With {.Id = action.Attribute("id").Value,
                                                    .Name = action.Attribute("name").Value,
                                                    .TargetNodeId = action.Element("results").Element("unconditional-result").Attribute("step").Value})
            Next
            nodes.Add(node)
        Next

        Return (From node In nodes
                From arc In node.Arcs
                Join target In nodes On arc.TargetNodeId Equals target.Id
                Select New JiraWorkflowNodes With {
                    .SyncApplicationId = appId,
                    .StartNodeId = node.Id,
                    .StartNodeName = node.Name,
                    .StartStatusId = statusIds(node.Id),
                    .ArcId = arc.Id,
                    .ArcName = arc.Name,
                    .EndNodeId = target.Id,
                    .EndNodeName = target.Name,
                    .EndStatusId = statusIds(target.Id)}).ToList()
    End Function

End Class
End Namespace
