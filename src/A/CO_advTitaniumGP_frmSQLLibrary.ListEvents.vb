Option Compare Text

Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLLibrary
    Inherits System.Windows.Forms.Form

    Dim CO_SQLLibAppSet As New CO_advTitaniumGP_tgpAppSettings
#Region "SQLLibrary events"
    Dim CO_sConn As SqlConnection

    Private Sub CO_TreeView_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CO_tvScripts.AfterSelect
        Dim Co_ObjectName As String
        Dim Co_SqlCommand As SqlCommand
        Co_SqlCommand = New SqlCommand
        Try
            If CO_SQLLibAppSet.CO_SettingsChanged Then
                Dim result As DialogResult = MessageBox.Show("The program settings have been changed for current object!  Select OK to abandon changes or CANCEL to return to form.", "Settings Changed", MessageBoxButtons.OKCancel)
                If result = DialogResult.Cancel Then Exit Sub
            End If
            If Me.CO_tvScripts.SelectedNode.nodes.count > 0 Then Exit Sub

            Co_ObjectName = Me.CO_tvScripts.SelectedNode.Text
            Dim Co_SqlCommString As String = "SELECT ITEMTEXT FROM DYNAMICS.dbo.CO_ObjectText WHERE ObjectName = @ObjectName"
            Co_SqlCommand.Connection = CO_sConn
            Co_SqlCommand.CommandType = CommandType.Text
            Co_SqlCommand.CommandText = Co_SqlCommString
            Co_SqlCommand.Parameters.AddWithValue("@ObjectName", Co_ObjectName)
            Dim Co_TextReader As SqlDataReader
            Co_TextReader = Co_SqlCommand.ExecuteReader()
            If Co_TextReader.HasRows Then
                Me.CO_txtTGPEScript.Text = ""
                Me.CO_txtSQLTitle.Text = ""
            End If
            While Co_TextReader.Read
                Me.CO_txtTGPEScript.Text = Me.CO_txtTGPEScript.Text.TrimStart() + Co_TextReader.Item(0)
            End While
            If (Me.CO_txtTGPEScript.Text = "") = True Then Me.CO_txtTGPEScript.ForeColor = Color.Blue
            Co_TextReader.Close()

            Me.CO_SQLLibAppSet.CO_ObjectName = Co_ObjectName
            CO_GetSettings()
            Me.CO_SQLLibAppSet.CO_SQLObjectType = Me.CO_tvScripts.SelectedNode.Tag

            Me.CO_txtSQLTitle.Text = Iif(CO_SQLLibAppSet.CO_Title.Trim <> "" = True, CO_SQLLibAppSet.CO_Title, Co_ObjectName)
            Me.CO_txtSQLTitle.ForeColor = Color.Black

            If CO_SQLLibAppSet.CO_Description.Trim <> "" = True Then
                Me.CO_txtTGPEDescription.Text = CO_SQLLibAppSet.CO_Description.Trim
                Me.CO_txtTGPEDescription.ForeColor = Color.Black
            Else
                Me.CO_txtTGPEDescription.Text = "Enter description here to display with executable and in Titanium GP Documenter."
                Me.CO_txtTGPEDescription.ForeColor = Color.DarkGray
            End If
            CO_SQLLibAppSet.CO_SettingsChanged = False

        Catch ex As Exception
            Dim result As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "Error finding text in CO_ObjectText.")
        End Try
    End Sub


    Private Sub CO_txtSQLTitle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_txtSQLTitle.TextChanged
        Me.CO_SQLLibAppSet.CO_Title = Me.CO_txtSQLTitle.Text
    End Sub

    Private Sub CO_btnVerifyScript_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim Co_SqlCommand As SqlCommand = New SqlCommand
        Dim Co_SqlCommString As String
        Try
            Co_SqlCommand.Connection = CO_sConn
            Co_SqlCommand.CommandType = CommandType.Text
            Co_SqlCommString = "SET NOEXEC ON;  " + Me.CO_txtTGPEScript.Text + "; SET NOEXEC OFF;"
            Co_SqlCommand.CommandText = Co_SqlCommString
            i = Co_SqlCommand.ExecuteNonQuery()
        Catch sqlEx As SqlException
            Dim err As SqlError
            Dim compileErrors As String
            compileErrors = "Script did not compile successfully.  Resulted in " + sqlEx.Errors.Count.ToString + " error(s).  Error numbers and messages listed below."
            For Each err In sqlEx.Errors
                compileErrors = compileErrors + err.Number.ToString + " " + err.Message + vbCrLf
            Next
            Dim Result As DialogResult = MessageBox.Show("Compile Error:  " + compileErrors, "Returning to Form")
        Catch ex As Exception
            MessageBox.Show("Not compiled:  " + ex.Message, "Returning to Form")
        Finally
            Me.CO_ToolStripStatusLabel1.Text = "GPConnect.GetCompanyName"
        End Try
    End Sub

    Private Sub CO_lbStoredProcs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_lbStoredProcs.SelectedIndexChanged
        If CO_lbStoredProcs.SelectedIndex >= 0 = True Then
            CO_GetSPDescription(Me.CO_lbStoredProcs.SelectedItem.ToString)
        End If
    End Sub

    Private Sub CO_lbActiveSPs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_lbActiveSPs.SelectedIndexChanged
        If Me.CO_lbActiveSPs.SelectedIndex >= 0 = True Then
            CO_GetSPDescription(Me.CO_lbActiveSPs.SelectedItem.ToString)
        End If
    End Sub

    Private Sub CO_btnActivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnActivate.Click
        Dim Co_SpName As String
        Dim Co_ListIndex As Integer
        Dim Co_SqlCommand As SqlCommand
        Dim Co_SqlCommString As String
        Co_SqlCommand = New SqlCommand
        Try
            If Me.CO_lbStoredProcs.SelectedIndex >= 0 = True Then
                Co_ListIndex = Me.CO_lbStoredProcs.SelectedIndex
                Co_SpName = Me.CO_lbStoredProcs.SelectedItem.ToString
                Co_SqlCommString = "BEGIN IF NOT EXISTS(SELECT 1 FROM sys.procedures" + _
                        " WHERE Name = @SpName)" + _
                    " BEGIN EXEC ('ALTER PROCEDURE " + Me.CO_lbStoredProcs.SelectedItem.ToString + " " + "AS"
                Co_SqlCommString = Co_SqlCommString + " RETURN 1 ') END END"
                Co_SqlCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                Co_SqlCommand.CommandType = CommandType.Text
                Co_SqlCommand.CommandText = Co_SqlCommString
                Co_SqlCommand.Parameters.AddWithValue("@SpName", Co_SpName)
                Co_SqlCommand.ExecuteNonQuery()
                Me.CO_lbActiveSPs.Items.Add(Co_SpName)
                Me.CO_lbStoredProcs.Items.RemoveAt(Co_ListIndex)
                Me.CO_cmbSecurity.Items.Add(Co_SpName)
            End If
        Catch ex As Exception
            Dim result As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error:  " + ex.Message, "Error Activating Stored Procedure.")
        End Try
    End Sub

    Private Sub CO_btnDeactivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnDeactivate.Click
        Dim Co_SpName As String
        Dim Co_ListIndex As Integer
        Dim Co_SqlCommand As SqlCommand
        Dim Co_SqlCommString As String
        Co_SqlCommand = New SqlCommand
        Try
            If Me.CO_lbActiveSPs.SelectedIndex >= 0 = True Then
                Co_ListIndex = Me.CO_lbActiveSPs.SelectedIndex
                Co_SpName = Me.CO_lbActiveSPs.SelectedItem.ToString
                Co_SqlCommString = "BEGIN IF NOT EXISTS(SELECT 1 FROM sys.procedures" + _
                        " WHERE Name = @SpName)" + _
                    " BEGIN EXEC ('CREATE PROCEDURE " + Me.CO_lbActiveSPs.SelectedItem.ToString + " " + "AS"
                Co_SqlCommString = Co_SqlCommString + " RETURN 1 ') END END"
                Co_SqlCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                Co_SqlCommand.CommandType = CommandType.Text
                Co_SqlCommand.CommandText = Co_SqlCommString
                Co_SqlCommand.Parameters.AddWithValue("@SpName", Co_SpName)
                Dim Co_UpdateReturnValue As Integer
                Co_UpdateReturnValue = Co_SqlCommand.ExecuteNonQuery()
                Me.CO_lbStoredProcs.Items.Add(Co_SpName)
                Me.CO_lbActiveSPs.Items.RemoveAt(Co_ListIndex)
                Me.CO_cmbSecurity.Items.Remove(Co_SpName)
            End If
        Catch ex As Exception
            Dim result As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error:  " + ex.Message, "Error Deactivating Stored Procedure.")
        End Try
    End Sub

#End Region

End Class
End Namespace
