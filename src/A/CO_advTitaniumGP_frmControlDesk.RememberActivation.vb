' Backs several control-desk buttons: one opens the address-check configuration form preloaded
' with three settings read through getRM, two add or drop the SMALLINT column BRARIMEXRememberOn
' on the table typed into CO_txtRememberTable, and one picks a folder and calls
' CO_TGPUpdate_Verify. Activation and deactivation both count the matching syscolumns rows first,
' resolving the table through object_id, and run ALTER TABLE only when the column is absent or
' present respectively. Each button handler turns the integer code it gets back into a coloured
' message. Option Compare Text makes every string "=" here case-insensitive, including the prefix
' test in activation.
Option Compare Text
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the service name, description and URL from the "gp_Address_Cloud_Validation" settings
    ''' into the new form, then shows it modelessly; any failure is rethrown to the event's caller.
    ''' </summary>
    Private Sub CO_Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_Button5.Click
        Dim frmAddressCheckConfig As New CO_advTitaniumGP_frmAddressCheckConfig
        Try
            frmAddressCheckConfig.CO_CloudService = getRM("gp_Address_Cloud_Validation", "txtAddressCheckService")
            frmAddressCheckConfig.CO_CloudServiceDescription = getRM("gp_Address_Cloud_Validation", "txtAddressCheckServiceDescription")
            frmAddressCheckConfig.CO_CloudServiceURL = getRM("gp_Address_Cloud_Validation", "txtAddressCheckServiceURL")

            frmAddressCheckConfig.Show()
        Catch exErr As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Codes from CO_ActivateRememberOn map to colours: gold for no change, green for success, red
    ''' for any failure. The empty Catch swallows exceptions, so a failure outside the function
    ''' shows no message.
    ''' </summary>
    Private Sub CO_btnActivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnActivate.Click
        Dim strActivatedOn As String = ""
        Try
            ' strActivatedOn is filled only when the function catches an exception, and it is
            ' shown only in the code 2 message.
            Select Case CO_ActivateRememberOn(True, CO_txtRememberTable.Text, strActivatedOn)
                Case 0
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Remember on for table " + CO_txtRememberTable.Text + " already activated and enabled.", "Success", 0, 543, "", Color.Gold)
                    Exit Sub
                Case 1
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Remember on for table " + CO_txtRememberTable.Text + " successfully activated and enabled.", "Success", 0, 543, "", Color.LimeGreen)
                    Exit Sub
                Case 2
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Remember on for table " + CO_txtRememberTable.Text + " errored on set up. " + strActivatedOn, "Success", 0, 543, "", Color.Red)
                    Exit Sub
                Case 3
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Remember on address change logging not set up yet.", "Success", 0, 543, "", Color.Red)
                    Exit Sub
                Case 4
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Remember on address audit table is not ready, please run 'Apply Address Change Tables'.", "Success", 0, 543, "", Color.Red)
                    Exit Sub
            End Select

        Catch exErr As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deactivation has three outcomes: 0 means the column was already absent, 1 means it was
    ''' dropped, and 2 means an exception occurred. No error text is passed back for code 2.
    ''' </summary>
    Private Sub CO_btnDeactiv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnDeactiv.Click
        Try
            Select Case CO_DEActivateRememberOn(True, CO_txtRememberTable.Text)
                Case 0
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Remember on for table " + CO_txtRememberTable.Text + " already not set up.", "Success", 0, 543, "", Color.Gold)
                    Exit Sub
                Case 1
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Remember on for table " + CO_txtRememberTable.Text + " successfully deactivated and disabled.", "Success", 0, 543, "", Color.LimeGreen)
                    Exit Sub
                Case 2
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Remember on for table " + CO_txtRememberTable.Text + " has errored on deactivate/disable. ", "Success", 0, 543, "", Color.Red)
                    Exit Sub
            End Select
        Catch exErr As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The result starts at 2, so any early exit not otherwise set reports failure. For example, a
    ''' blank table name returns 2 without a message; a disabled remember feature returns 3 before
    ''' the connection is opened.
    ''' </summary>
    Private Function CO_ActivateRememberOn(ByVal blnActivate As Boolean, ByVal strTableName As String, ByRef strErrorMessage As String) As Integer
        'Remember on table name supplied
        Dim blnUseIC As Boolean = 0
        Dim sCom As New SqlCommand
        Dim dR As SqlDataReader
        Dim strMyInsert As String

        Try

            'Remember on columns checking if they are already set up.
            ' 0 == already set up correctly - exit
            ' 1 == successfully set up - exit
            ' 2 == errored on set up - log error and exit

            CO_ActivateRememberOn = 2

            'Remember on must already be enabled.
            If CO_advTitaniumGP_TitaniumGP.CO_EnabledRemember = False Then
                CO_ActivateRememberOn = 3
                Exit Function
            End If

            'Must have it on and have a table name.
            If strTableName.Trim = "" Then Exit Function

            'Set our connection string
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()

            'Check if our string starts with the "BRARIMEXTitaniumGP.dbo.". If yes, strip it off and use the IC company change database command.
            Dim strICPrefix As String = "BRARIMEXTitaniumGP.dbo."
            ' The length guard keeps Substring from throwing on short names. Because the
            ' comparison ignores case, "brarimextitaniumgp.dbo.MyTable" (23-character prefix)
            ' becomes "MyTable" and switches on the intercompany path.
            If strTableName.Length >= strICPrefix.Length AndAlso strTableName.Substring(0, strICPrefix.Length) = strICPrefix Then
                strTableName = strTableName.Substring(strICPrefix.Length)
                blnUseIC = 1
            End If

            ' Points the shared connection at the system database for both the lookup and the
            ' ALTER. The Finally block switches it back to the current intercompany database, but
            ' only when this flag was set.
            If blnUseIC Then CO_advTitaniumGP_TitaniumGP.CO_sCon2.ChangeDatabase(CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase)

            'Set up our SQL Command routine
            With sCom
                .Connection = CO_advTitaniumGP_TitaniumGP.CO_sCon2
                .CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                .CommandType = CommandType.Text
                ' In intercompany mode syscolumns is qualified with the system database. object_id
                ' resolves the bare name in whatever database the connection is currently using.
                .CommandText = "select count(*) from " & If(blnUseIC, CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.", "") & "syscolumns where id = " & _
                "object_id(@RememberTable)" & _
                " and name = 'BRARIMEXRememberOn'"
                ' The lookup resolves the table through object_id, so a bare or schema-qualified
                ' name both find the object.
                .Parameters.Add("@RememberTable", SqlDbType.NVarChar, 128).Value = strTableName.Trim
                ' The reader must be closed before the same connection runs the ALTER, which is
                ' why both branches below close it.
                dR = sCom.ExecuteReader
            End With

            ' Check the response.
            If dR.Read Then

                ' A non-zero count means the column already exists, so the function returns 0
                ' without issuing DDL.
                If dR(0) = "0" Then
                    'Remember on now needs to get added to the table.
                Else
                    'Remember on already set up.
                    CO_ActivateRememberOn = 0
                    dR.Close()
                    Exit Function
                End If

            End If
            dR.Close()

            ' The result is reset to 2 so that a failing ALTER is reported as an error rather than
            ' as success.
            CO_ActivateRememberOn = 2

            ' Table names cannot be passed as parameters in DDL, so each dot-separated part is
            ' bracketed and any "]" is doubled. For example, "dbo.My]Tab" becomes
            ' "[dbo].[My]]Tab]".
            Dim strQuotedTable As String = String.Join(".", strTableName.Trim.Split("."c).Select(Function(strPart) "[" & strPart.Replace("]", "]]") & "]"))
            strMyInsert = "ALTER TABLE " + strQuotedTable + _
                " ADD [BRARIMEXRememberOn] [SMALLINT] NULL"

            With sCom
                .CommandText = strMyInsert
                .Parameters.Add("@TableName", SqlDbType.NVarChar, 128)
                .Parameters("@TableName").Direction = ParameterDirection.Input
                .Parameters("@TableName").Value = strTableName.Trim

                If blnUseIC Then
                    .Parameters.Add("@UseICDB", SqlDbType.NVarChar, 128)
                    .Parameters("@UseICDB").Value = ""
                Else
                    .Parameters.Add("@UseICDB", SqlDbType.NVarChar, 128)
                    .Parameters("@UseICDB").Value = ""
                End If
                .Parameters("@UseICDB").Direction = ParameterDirection.Input

                .Parameters.Add("@ErrorNumber", SqlDbType.Int)
                .Parameters("@ErrorNumber").Direction = ParameterDirection.Output
                ' The added column is nullable, so existing rows get NULL and the ALTER does not
                ' need a default.
                .ExecuteNonQuery()

                CO_ActivateRememberOn = 1
            End With

            ' A success log entry is written only after the ALTER returns without an exception.
            CO_advTitaniumGP_TitaniumGP.CO_advLogging("SP Version", _
            "0", "", "Remember on activate was done on table " + strTableName.Trim())

            Return CO_ActivateRememberOn
        Catch exErr As Exception
            ' The exception is logged with the stripped table name, and its message is passed back
            ' through the ByRef argument for the caller's message.
            CO_advTitaniumGP_TitaniumGP.CO_advLogging("Rem ON: ", "BRARIMEX_RememberOrTriggerOrIndex", strTableName, exErr.Message)
            strErrorMessage = exErr.Message
            CO_ActivateRememberOn = 2
            Exit Function
        Finally
            ' Revert back to the old database.
            If blnUseIC Then CO_advTitaniumGP_TitaniumGP.CO_sCon2.ChangeDatabase(Dynamics.Globals.IntercompanyId.Value.Trim)
        End Try
    End Function

    ''' <summary>
    ''' Unlike activation, this does not check whether the remember feature is enabled and does not
    ''' handle the intercompany prefix. It uses CO_sConn rather than CO_sCon2.
    ''' </summary>
    Private Function CO_DEActivateRememberOn(ByVal blnDeactivate As Boolean, ByVal strTableName As String) As Integer
        'Remember on table name supplied
        Dim sCom As New SqlCommand
        Dim dR As SqlDataReader

        Try

            'Remember on columns checking if they are already set up.
            ' 0 == already set up correctly - exit
            ' 1 == successfully set up - exit
            ' 2 == errored on set up - log error and exit

            CO_DEActivateRememberOn = 2

            'Set our connection string
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()

            'Set up our SQL Command routine
            With sCom
                .Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                .CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                .CommandType = CommandType.Text
                .CommandText = "select count(*) from " + _
                "syscolumns where id = " + _
                "object_id(@RememberTable)" & _
                " and name = 'BRARIMEXRememberOn'"
                .Parameters.Add("@RememberTable", SqlDbType.NVarChar, 128).Value = strTableName.Trim
                dR = sCom.ExecuteReader
            End With

            ' Check the response.
            If dR.Read Then
                ' A zero count means there is nothing to drop, so the function reports 0 and
                ' leaves the table untouched.
                If dR(0) = "0" Then
                    'Error
                    CO_DEActivateRememberOn = 0
                    dR.Close()
                    Exit Function
                Else
                    'Remember on already set up.
                End If
            End If
            dR.Close()

            ' The name is quoted part by part in the same way as in activation.
            Dim strQuotedTable As String = String.Join(".", strTableName.Trim.Split("."c).Select(Function(strPart) "[" & strPart.Replace("]", "]]") & "]"))
            sCom.CommandText = "ALTER TABLE " + strQuotedTable + _
                " DROP COLUMN [BRARIMEXRememberOn]"

            ' Dropping the column also discards whatever values rows held in it.
            sCom.ExecuteNonQuery()

            ' 1 is set only after the DROP succeeds; any exception leaves the result at 2.
            CO_DEActivateRememberOn = 1

        Catch exErr As Exception
            CO_DEActivateRememberOn = 2
            Exit Function
        End Try
    End Function

#Region " Start "

    ''' <summary>
    ''' The folder dialog starts at the application's startup folder. Only an OK result replaces the
    ''' text in CO_txtNewDLLLocation.
    ''' </summary>
    Private Sub CO_btnNewTGPFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnNewTGPFolder.Click
        Dim myDoc As New System.Windows.Forms.FolderBrowserDialog
        Try
            myDoc.SelectedPath = Application.StartupPath

            If myDoc.ShowDialog() = Windows.Forms.DialogResult.OK Then
                CO_txtNewDLLLocation.Text = myDoc.SelectedPath
            End If

            ' Verification runs whether the dialog was confirmed or cancelled, so it checks
            ' whatever path the text box holds.
            CO_TGPUpdate_Verify()

        Catch exErr As Exception
            ' Abort out
        End Try
    End Sub

#End Region

End Class
End Namespace
