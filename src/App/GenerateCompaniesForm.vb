' Lets the user choose companies listed in TgpCompany and run the database creation scripts for
' them. Load fills the grid with a tick box, cInterId and cCompany for each company, all ticked.
' The select-all box sets the tick on every row. Generate asks for confirmation, joins the ticked
' IDs into a list and passes it, with the sample-data choice, to DatabaseInstaller.RunScripts.
Namespace App
Partial Class GenerateCompaniesForm

    Private Sub GenerateCompaniesForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim cmd As New SqlClient.SqlCommand, dr As SqlClient.SqlDataReader, iRow As Integer

        ' If this changes the box, the handler runs while the grid is still empty, so each loaded
        ' row is ticked on its own below.
        chkSelectAll.Checked = True
        DictionaryAddIn.EnsureConnected(False)

        cmd.Connection = DictionaryAddIn.Connection
        cmd.CommandType = CommandType.Text
        ' ServerName2 is used as the database part of a three-part name, database..TgpCompany.
        cmd.CommandText = "select distinct cInterId, cCompany from " & DictionaryAddIn.ServerName2 & "..TgpCompany order by cCompany"
        cmd.CommandTimeout = 60

        dr = cmd.ExecuteReader

        Do While dr.Read
            iRow = dgvCompanies.Rows.Add
            dgvCompanies.Rows(iRow).Cells(0).Value = True
            dgvCompanies.Rows(iRow).Cells(1).Value = dr.Item("cInterId")
            dgvCompanies.Rows(iRow).Cells(2).Value = dr.Item("cCompany")
        Loop
        dr.Close()

    End Sub

    Private Sub chkSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        Dim i As Integer

        For i = 0 To dgvCompanies.RowCount - 1
            If chkSelectAll.Checked = True Then
                dgvCompanies.Rows(i).Cells(0).Value = True
            Else
                dgvCompanies.Rows(i).Cells(0).Value = False
            End If
        Next

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnGenerate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        Dim oInstaller As New DatabaseInstaller, i As Integer, sCompanyList As String, bSample As Boolean

        bSample = False

        sCompanyList = ""
        ' Only Yes goes ahead; No and Cancel fall through to Close.
        If MessageBox.Show("Are you sure you want to create the selected Databases?", "Titanium SQL Dictionary Creation", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

            For i = 0 To dgvCompanies.RowCount - 1
                If CBool(dgvCompanies.Rows(i).Cells(0).Value) = True Then
                    ' Each trimmed ID ends with ";": ticking "ABC " and "XYZ" gives "ABC;XYZ;".
                    ' With nothing ticked, an empty string is still passed on.
                    sCompanyList = sCompanyList & dgvCompanies.Rows(i).Cells(1).Value.ToString.Trim & ";"
                End If
            Next

            If chkSampleData.Checked = True Then
                bSample = True
            End If

            If Not oInstaller.RunScripts(sCompanyList, bSample) Then
                ' Only the first 1500 characters of the installer's error are shown.
                DictionaryAddIn.ShowMessage("Database creation failed. " & Mid(oInstaller.ErrorMessage, 1, 1500), "Error", 0, 16, "", Nothing, "OK")
            Else
                DictionaryAddIn.RunLoginCheck()
            End If

        End If

        ' The form closes whether or not scripts ran.
        Me.Close()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub
End Class
End Namespace
