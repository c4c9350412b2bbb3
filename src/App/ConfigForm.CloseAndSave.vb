' Saves the preference controls on this form when the save button is clicked. The handler prepares
' the add-in connection, then acts only when ExecuteDayClose returns True and debug mode is on. In
' that case it copies two timeouts into shared DictionaryAddIn settings and writes each preference
' through LookupHandlers.ExecuteWrite, using keys read from StringTable. Any exception goes to the
' session log.
Imports System.Data.SqlClient

Namespace App
Partial Friend Class ConfigForm
    Inherits System.Windows.Forms.Form

    Private Sub HandleFormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub SaveSettingsClick(sender As Object, e As EventArgs) Handles btnSaveUserPreferences.Click
        Dim Cmd = New SqlCommand
        ' The connection is ensured before it is read into the command.
        DictionaryAddIn.EnsureConnected(False)
        Cmd.Connection = DictionaryAddIn.FourthConnection

        ' AndAlso skips the IsDebugMode check when ExecuteDayClose returns False, and then nothing
        ' is saved.
        If DictionaryAddIn.ExecuteDayClose("") AndAlso DictionaryAddIn.IsDebugMode Then
            Try

                DictionaryAddIn.ShowErrorMessages = False
                ' The default is set first so that non-numeric text leaves it in place: "abc"
                ' keeps 60000, while "30" gives 30.
                DictionaryAddIn.CommandTimeoutSeconds = 60000
                If IsNumeric(txtSQLTimeout.Text) Then DictionaryAddIn.CommandTimeoutSeconds = CInt(Val(txtSQLTimeout.Text))

                DictionaryAddIn.gpPasteTimeout = 60000
                If IsNumeric(txtSQLPasteTimeout.Text) Then DictionaryAddIn.gpPasteTimeout = CInt(Val(txtSQLPasteTimeout.Text))


                ' Each checkbox is stored as one of two StringTable strings chosen by IIf. This
                ' entry and the one below it are keyed by ClientName, and the others by an empty
                ' string.
                LookupHandlers.ExecuteWrite(StringTable.ReadString(108356), StringTable.ReadString(9819), DictionaryAddIn.ClientName, CStr(IIf(chkDisableGreetings.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)

                LookupHandlers.ExecuteWrite(StringTable.ReadString(3760405), StringTable.ReadString(9819), "", txtSaveToExcelLoc.Text.Trim, False)

                LookupHandlers.ExecuteWrite(StringTable.ReadString(3824914), StringTable.ReadString(9819), "", txtPartnerName.Text, False)

                ' Writes the parsed values, so the stored text matches what the add-in now uses.
                LookupHandlers.ExecuteWrite(StringTable.ReadString(3824937), StringTable.ReadString(9819), "", CStr(DictionaryAddIn.gpPasteTimeout), False)

                LookupHandlers.ExecuteWrite(StringTable.ReadString(106909), StringTable.ReadString(9819), "", CStr(DictionaryAddIn.CommandTimeoutSeconds), False)

                LookupHandlers.ExecuteWrite(StringTable.ReadString(3824968), StringTable.ReadString(9819), "", txtSupportEmail.Text, False)

                LookupHandlers.ExecuteWrite(StringTable.ReadString(89477), StringTable.ReadString(9819), "", CStr(IIf(chkTitaniumGP.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)

                LookupHandlers.ExecuteWrite(StringTable.ReadString(106874), StringTable.ReadString(9819), "", txtNewDLLLocation.Text, False)

                LookupHandlers.ExecuteWrite(StringTable.ReadString(106841), StringTable.ReadString(9819), "", CStr(IIf(chkPerformUpdate.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)


                LookupHandlers.ExecuteWrite(StringTable.ReadString(107570), StringTable.ReadString(9819), DictionaryAddIn.ClientName, CStr(IIf(chkHideCheckBox.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498))), False)

                ' Set only after every write succeeds, so an earlier exception leaves the path
                ' unchanged.
                DictionaryAddIn.ExecutablePath = txtNewDLLLocation.Text

            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(3824993), StringTable.ReadString(3741736), ex.Source, ex.Message)
            End Try
        End If
    End Sub

End Class
End Namespace
