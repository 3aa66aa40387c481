Imports System.IO
Imports brateRo.Common.Utils
Imports Xunit

''' <summary>
''' AddSyncWindow's workflow file: a JIRA workflow export read into the rows SaveWorkflowNodes stores.
''' </summary>
Public Class JiraWorkflowUtilsTests

    <Fact>
    Public Sub GetJiraWorkflowFromFile_GivesOneRowPerArcBetweenSteps()
        ' Step 1 has its own action to step 3 and refers to common action 2, which leads to step
        ' 6; the only action of step 3 leads to step 9, which has no step here; step 6 has no
        ' actions; action 711 is global and leads to step 1.
        Dim workflow = <workflow>
                           <global-actions>
                               <action id="711" name="Reopen">
                                   <results><unconditional-result old-status="Finished" status="Open" step="1"/></results>
                               </action>
                           </global-actions>
                           <common-actions>
                               <action id="2" name="Close Issue">
                                   <results><unconditional-result old-status="Finished" status="Closed" step="6"/></results>
                               </action>
                           </common-actions>
                           <steps>
                               <step id="1" name="Open">
                                   <meta name="jira.status.id">1</meta>
                                   <actions>
                                       <common-action id="2"/>
                                       <action id="4" name="Start Progress">
                                           <results><unconditional-result old-status="Finished" status="Underway" step="3"/></results>
                                       </action>
                                   </actions>
                               </step>
                               <step id="3" name="In Progress">
                                   <meta name="jira.status.id">3</meta>
                                   <actions>
                                       <action id="5" name="Review">
                                           <results><unconditional-result old-status="Finished" status="Review" step="9"/></results>
                                       </action>
                                   </actions>
                               </step>
                               <step id="6" name="Closed">
                                   <meta name="jira.status.id">6</meta>
                               </step>
                           </steps>
                       </workflow>
        Dim path As String = IO.Path.GetTempFileName()
        ' A JIRA export names the OSWorkflow DTD, which is not fetched.
        File.WriteAllText(path, "<!DOCTYPE workflow PUBLIC ""-//OpenSymphony Group//DTD OSWorkflow 2.8//EN"" ""http://www.opensymphony.com/osworkflow/workflow_2_8.dtd"">" & workflow.ToString())
        ' The Try opens only after the file is written, so the Finally always has a file to
        ' delete.
        Try
            ' 7 is the profile id that each row must carry. The expected keys read start status,
            ' arc, end status: global action 711 gives one row from each of the three steps,
            ' including step 1 to itself, which makes five rows, sorted before comparing because
            ' their order is not checked.
            Dim rows = JiraWorkflowUtils.GetJiraWorkflowFromFile(path, 7).ToList()

            ' Own, common and global actions each give an arc; "Review" leads to a step not in the file.
            Assert.Equal({"1-2-6", "1-4-3", "1-711-1", "3-711-1", "6-711-1"},
                         rows.Select(Function(x) $"{x.StartStatusId}-{x.ArcId}-{x.EndStatusId}").OrderBy(Function(x) x).ToArray())
            Dim startProgress = rows.Single(Function(x) x.ArcId = "4")
            ' The node ids and names come from the step elements, and the arc name comes from the
            ' action's name attribute.
            Assert.Equal({"1", "Open", "Start Progress", "3", "In Progress"},
                         {startProgress.StartNodeId, startProgress.StartNodeName, startProgress.ArcName, startProgress.EndNodeId, startProgress.EndNodeName})
            ' This is checked on every row, including the rows from common and global actions.
            Assert.All(rows, Sub(x) Assert.Equal(7, x.SyncApplicationId))
        Finally
            File.Delete(path)
        End Try
    End Sub

End Class
