' Lets the user edit all rows of one database table, named in CO_lmTable, in a grid, and saves the
' edits when the form closes. Load opens the shared connection, fills CO_sTable through the
' adapter and binds it to the grid via CO_sBinding. FormClosing then writes changes back with the
' same adapter.
Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_frmListMaint
    ''' <summary>
    ''' Must be set before Load runs; a blank or all-space name skips both loading and saving.
    ''' </summary>
    Public CO_lmTable As String
    Private CO_sBinding As New BindingSource
    Private CO_sAdapter As New SqlDataAdapter
    Private CO_sTable As New DataTable
    Private CO_commandBuilder As New SqlCommandBuilder
    Private CO_sCon1 As New SqlConnection

    Private Sub CO_frmListMaint_FormClosing(ByVal CO_sender As Object, ByVal CO_e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If RTrim(CO_lmTable) <> "" Then
                ' Only rows changed since the fill are written. A failure is shown, and the user
                ' may cancel the close to keep the edits.
                CO_sAdapter.Update(CO_sTable)
            End If
        Catch CO_errors As Exception
            Dim CO_secondDialogResult As DialogResult
            CO_secondDialogResult = MessageBox.Show(CO_errors.Message & vbCrLf & vbCrLf & "Close without saving changes?", Me.Text, MessageBoxButtons.YesNo)
            If CO_secondDialogResult = DialogResult.No Then
                ' Cancelling keeps the form open with the unsaved edits still in CO_sTable.
                CO_e.Cancel = True
            End If
        End Try
    End Sub

    Private Sub CO_frmListMaint_Load(ByVal CO_sender As Object, ByVal CO_e As System.EventArgs) Handles MyBase.Load
        Try
            If RTrim(CO_lmTable) <> "" Then
                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()
                Me.CO_DataGridView1.DataSource = Me.CO_sBinding
                CO_sAdapter = New System.Data.SqlClient.SqlDataAdapter("SELECT * FROM " & CO_lmTable & " ", CO_advTitaniumGP_TitaniumGP.CO_sConn)
                ' The builder derives the insert, update and delete commands that Update needs at
                ' close from this select.
                CO_commandBuilder = New System.Data.SqlClient.SqlCommandBuilder(CO_sAdapter)
                Dim CO_cnt As Integer = CO_sAdapter.Fill(CO_sTable)
                CO_sBinding.DataSource = CO_sTable
            End If
        Catch SQLError As SqlException
            Dim CO_DialogResult As DialogResult
            CO_DialogResult = MessageBox.Show(SQLError.Message)
        Catch CO_error As Exception
            Dim CO_DialogResult2 As DialogResult
            CO_DialogResult2 = MessageBox.Show(CO_error.Message)
        End Try
    End Sub

    Private Sub CO_Button1_Click(ByVal CO_sender As Object, ByVal CO_e As System.EventArgs) Handles CO_Button1.Click
        ' Closing raises FormClosing, so this button also saves.
        Me.Close()
    End Sub
End Class
End Namespace
