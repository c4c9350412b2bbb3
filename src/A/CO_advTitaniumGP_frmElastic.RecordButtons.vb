' Event handlers for a record window's Delete and Edit buttons and its "changed" label, all
' working from the same six key-name/key-value fields and the selected tab. Delete builds a
' readable condition from the key pairs, asks for confirmation and then passes the six key values
' to CO_DeleteRecord. Edit opens a designer window for the selected tab's name. Clicking the label
' sends the same keys to CO_UpdateRecord. Exceptions inside each Try are logged with the window
' title rather than rethrown.
Imports System.Math
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Dexterity.Applications.AdvTrexCollectionsDictionary
Imports Microsoft.Dexterity.Applications.SystemDictionary
Imports Microsoft.Dexterity.Shell
Imports System.Drawing

Namespace A
Partial Class CO_advTitaniumGP_frmElastic
    Inherits DexUIForm

#Region "Variables saved between instances for same view of same window."
#End Region

#Region "Buttons"
    Private Sub CO_btnDelete_Click(ByVal sender As System.Object, _
ByVal e As System.EventArgs) _
 Handles CO_btnDelete.Click
        Dim CO_ConditionArgument As String
        ' Only used in the prompt text, each non-blank name adds " and name= value"; e.g. names X
        ' and Y with values 5 and 7, others blank, give "X= 5 and Y= 7". It is built before the
        ' Try, so a failure here is not logged.
        CO_ConditionArgument = _
            CO_KeyName1 & _
        "= " & _
            CO_Key1 & _
        IIf(Microsoft.VisualBasic.RTrim(CO_KeyName2) = "", "", _
        " and " & _
        CO_KeyName2 & _
        "= " & _
        CO_Key2) & _
        IIf(Microsoft.VisualBasic.RTrim(CO_KeyName3) = "", "", _
        " and " & _
        CO_KeyName3 & _
        "= " & _
        CO_Key3) & _
        IIf(Microsoft.VisualBasic.RTrim(CO_KeyName4) = "", "", _
        " and " & _
        CO_KeyName4 & _
        "= " & _
        CO_Key4) & _
        IIf(Microsoft.VisualBasic.RTrim(CO_KeyName5) = "", "", _
        " and " & _
        CO_KeyName5 & _
        "= " & _
        CO_Key5) & _
        IIf(Microsoft.VisualBasic.RTrim(CO_KeyName6) = "", "", _
        " and " & _
        CO_KeyName6 & _
        "= " & _
        CO_Key6)
        Try
            ' Leaves before prompting, since the message reads the selected tab's name.
            If CO_advTabControl.SelectedTab Is Nothing Then
                Exit Sub
            End If
            ' Only a Yes answer reaches the delete; any other return leaves the record as is.
            If CO_advTitaniumGP_TitaniumGP.CO_advInput("Are you sure you wish to delete this record in " & CO_advTabControl.SelectedTab.Name & " " & CO_ConditionArgument & "? Please double check it before to continue", "", "", CO_advTitaniumGP_TitaniumGP.CO_EnumInputType.DEXCL_TASK_ACTION_DECISION_BUTTON, CO_advTitaniumGP_TitaniumGP.CO_EnumInputDefaultButton.DEXCL_BUTTON_YES, "", System.Drawing.Color.Gold, "Delete") = CO_advTitaniumGP_TitaniumGP.CO_EnumMessageReturn.DEXCL_MSG_RETURN_YES Then
                CO_advTitaniumGP_tgpElasticWindows.CO_DeleteRecord(Me, False, "", _
            CO_Key1, CO_Key2, CO_Key3, CO_Key4, CO_Key5, CO_Key6)
            End If
        Catch Exception_Err As Exception
            ' Logs method name, assembly-qualified class name, screen title and message, then
            ' swallows the exception.
            CO_advTitaniumGP_TitaniumGP.CO_advLogging(New StackFrame().GetMethod.Name(), Trim(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name) & "." & Trim("CO_advTitaniumGP_frmElastic"), CO_pScreenTitle, Exception_Err.Message)
        End Try
    End Sub

    Private Sub CO_btnEdit_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
     Handles CO_btnEdit.Click
        Dim CO_CurrentTabName As String
        Dim CO_NewElasticWind As CO_advTitaniumGP_frmElasticDesigner
        ' Set before the Try so the catch can append it to the logged title.
        CO_CurrentTabName = ""
        Try
            CO_NewElasticWind = New CO_advTitaniumGP_frmElasticDesigner
            ' Stays empty when no tab is selected or its name is Nothing.
            CO_NewElasticWind.CO_ElasticWindow = ""
            If CO_advTabControl.SelectedTab Is Nothing = False Then
                If CO_advTabControl.SelectedTab.Name Is Nothing = False Then
                    CO_CurrentTabName = CO_advTabControl.SelectedTab.Name
                End If
                CO_NewElasticWind.CO_ElasticWindow = CO_CurrentTabName
            End If
            CO_NewElasticWind.Show()
        Catch Exception_Err As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advLogging(New StackFrame().GetMethod.Name(), Trim(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name) & "." & Trim("CO_advTitaniumGP_frmElastic"), CO_pScreenTitle & CO_CurrentTabName, Exception_Err.Message)
        End Try
    End Sub

#End Region

#Region "Labels"
    Private Sub CO_lblChanged_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
     Handles CO_lblChanged.Click
        ' Saves only while the label is showing, so clicking the hidden label does nothing.
        If CO_lblChanged.Visible = True Then
            CO_advTitaniumGP_tgpElasticWindows.CO_UpdateRecord(Me, CO_Key1, CO_Key2, CO_Key3, CO_Key4, CO_Key5, CO_Key6)
        End If
    End Sub
#End Region

End Class
End Namespace
