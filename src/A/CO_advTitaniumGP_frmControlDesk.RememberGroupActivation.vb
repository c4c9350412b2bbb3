' Walks a tree of remembered tables three levels deep, below the first root: table, group, then
' entry. For each entry whose text contains "(", it turns Remember on or off for the name before
' the parenthesis, depending on whether the entry is checked. Each outcome adds a line to one
' report, which is shown in a single message at the end. The handler stops early when either
' Remember flag is off, and any exception becomes a critical message.
Imports A.CO_advTitaniumGP_TitaniumGP
Imports adv.Transfer
Imports Microsoft.Dexterity.ApplicationObjects
Imports Microsoft.Dexterity.Bridge
Imports velveTia.Tables
Imports velveTia.SL
Imports velveTia.advControls
Imports daltaDex
Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits Form

    Private Sub CO_btnGroupActivate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO_btnGroupActivate.Click
        Try
            Dim vTableNode As TreeNode
            Dim vGroupNode As TreeNode
            Dim vNode As TreeNode
            Dim vActivateTable As String = ""
            Dim vMovedTable As String = ""
            Dim vResult As String = ""
            ' Both flags must be true to continue, and `Or` evaluates both of them.
            If Not CO_EnabledRemember Or Not CO_rFeatureTGPRemember Then
                CO_advMessage("advRemember Activate", "Must have Remember Activated" + vbCrLf + " for this command", CO_advMessage_Exclamation, CO_advMessage_ExclamationColor, "")
                Exit Sub
            End If
            ' Only children of the first root node are walked. An empty tree makes Item(0) throw,
            ' and the Catch reports that.
            For Each vTableNode In CO_tvRememberTables.Nodes.Item(0).Nodes
                For Each vGroupNode In vTableNode.Nodes
                    For Each vNode In vGroupNode.Nodes
                        If vNode.Text.IndexOf("(") > -1 And vNode.Text.IndexOf("(") < vNode.Text.Length Then
                            ' The name is not trimmed, so "Customer (12)" yields "Customer " with
                            ' its trailing space. Blank names such as " (3)" are skipped below.
                            vMovedTable = vNode.Text.Substring(0, vNode.Text.IndexOf("("))
                            If vMovedTable.Trim <> "" Then
                                If CO_tvRememberTables.GetTreeNodeState(vNode) = TreeNodeStates.Checked Then
                                    ' Return codes other than 0 and 1 add no line to the report.
                                    Select Case CO_ActivateRememberOn(True, vMovedTable, vResult)
                                        Case 0
                                            vActivateTable = vActivateTable & vbCrLf & vMovedTable & " already Activated"
                                        Case 1
                                            vActivateTable = String.Concat(New String() {vActivateTable, vbCrLf, vMovedTable, " Activated ", vResult, " Formated Table"})
                                    End Select
                                Else
                                    Select Case CO_DEActivateRememberOn(True, vMovedTable)
                                        Case 0
                                            vActivateTable = vActivateTable & vbCrLf & vMovedTable & " already DE-Activated"
                                        Case 1
                                            vActivateTable = vActivateTable & vbCrLf & vMovedTable & " DE-Activated"
                                    End Select

                                End If
                            End If
                        End If
                    Next
                Next
            Next
            ' The report is empty when no entry gave a 0 or 1 result.
            If vActivateTable <> "" Then
                ' Every report line is prefixed with vbCrLf, so the text starts with a line break.
                CO_advMessage(vActivateTable, "Remember Activate/DE-Activate", CO_advMessage_Stop, CO_advMessage_StopColor, "")
            Else
                CO_advMessage("No Tables to Activate", "Remember Activate/DE-Activate", CO_advMessage_Exclamation, CO_advMessage_ExclamationColor, "")
            End If

        Catch vEx As Exception
            CO_advMessage(vEx.Message, "Remember Activate/DE-Activate", CO_advMessage_Critical, CO_advMessage_CriticalColor, "")
        End Try
    End Sub

End Class
End Namespace
