Namespace App
Partial Friend Class ResultsForm
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub btnSendToTitaniumGP_Click(sender As Object, e As EventArgs) Handles btnSendToTitaniumGP.Click
        Try
            ' Sends the box's current text, so any edits the user made are included.
            LookupHandlers.SendEncryptedMessage(txtDebugResults.Text)
        Catch ex As Exception
        End Try


    End Sub

    Private Sub DebugForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The version shown is this add-in assembly's own, read by reflection when the form loads.
        ToolStripStatusLabel1.Text = "Current User: " & DictionaryAddIn.ProductName & " | TitaniumGP " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString & " | GP " & DictionaryAddIn.CurrentUser.ToString.Trim & " - " & DictionaryAddIn.CompanyName2.Trim & " | SQL " & DictionaryAddIn.AppName & " | Co. "
    End Sub
End Class
End Namespace
