' Lists company databases from the DYNAMICS SY01500 table, except the system database, in a grid
' with a tick column, then creates objects on the ticked ones. Load reads through the shared
' connection that CO_sConnOpen opens. Ticks are set one by one or all together through the
' select-all box. Generate sends the ticked INTERID values, joined by "|", and the sample-data
' flag to CO_CreateSQLObjects on a new CO_advTitaniumGP_TGPConfig. It shows that object's error
' text on failure, or runs CO_VerifyInstallation on success, and closes the form either way.
Option Explicit On
Imports A.CO_advTitaniumGP_TitaniumGP
Imports System.Data.SqlClient

Namespace A
Public Class CO_advTitaniumGP_frmSQLObjects

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    Private Sub CO_frmSQLObjects_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        Dim companiesCommand As SqlCommand
        Dim SQLReader As SqlDataReader

        companiesCommand = New SqlCommand
        CO_chkSelectAll.Checked = False

        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
        companiesCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
        companiesCommand.CommandType = CommandType.Text
        companiesCommand.CommandText = "SELECT * FROM [DYNAMICS]..[SY01500] WHERE [INTERID] <> @SystemDatabase "
        ' Concatenating with "" turns a Nothing system database name into an empty string, so the
        ' parameter always gets a string.
        companiesCommand.Parameters.AddWithValue("@SystemDatabase", CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "")
        ' A timeout of 0 makes ADO.NET wait with no limit for the query to finish.
        companiesCommand.CommandTimeout = 0
        SQLReader = companiesCommand.ExecuteReader

        ' Column 0 holds the tick, column 1 the INTERID and column 2 the company name. Generate
        ' reads columns 0 and 1 by these indexes.
        Do While SQLReader.Read
            'Create Row
            I = CO_dgvCompanies.Rows.Add

            'Default to Unchecked
            CO_dgvCompanies.Rows(I).Cells(0).Value = False

            ' Populate Company Database Data
            CO_dgvCompanies.Rows(I).Cells(1).Value = SQLReader.Item("INTERID")

            'Populate Company Name
            CO_dgvCompanies.Rows(I).Cells(2).Value = SQLReader.Item("CMPNYNAM")

        Loop
        SQLReader.Close()

    End Sub

    Private Sub CO_chkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_chkSelectAll.CheckedChanged
        Dim I As Integer

        ' Every row is overwritten to match the box, so unticking it also clears rows that were
        ' ticked one by one.
        For I = 0 To CO_dgvCompanies.RowCount - 1

            If CO_chkSelectAll.Checked Then
                CO_dgvCompanies.Rows(I).Cells(0).Value = True

            Else
                CO_dgvCompanies.Rows(I).Cells(0).Value = False

            End If

        Next

    End Sub

    Private Sub CO_btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnCancel.Click

        Me.Close()

    End Sub

    Private Sub CO_btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnGenerate.Click
        Dim CO_CreateSampleData As Boolean
        Dim CO_Databases As String
        Dim I As Integer
        Dim CO_clsTitaniumGP As New CO_advTitaniumGP_TGPConfig
        Dim statusColor As System.Drawing.Color

        'Final User Warning Before SQL Objects Are Imported
        CO_CreateSampleData = False
        CO_Databases = ""

        ' On No nothing is sent, and the form still closes below.
        If MessageBox.Show("Are you sure you want to create Titanium GP objects and schema on the selected databases?", "Titanium GP", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            'Get Selected Databases
            For I = 0 To CO_dgvCompanies.RowCount - 1

                If CBool(CO_dgvCompanies.Rows(I).Cells(0).Value) Then
                    ' Builds a list with each company followed by "|", e.g. "TWO|ABC|"; it stays
                    ' empty when nothing is ticked.
                    CO_Databases &= CO_dgvCompanies.Rows(I).Cells(1).Value.ToString.Trim & "|"

                End If

            Next

            If CO_chkSampleData.Checked Then
                CO_CreateSampleData = True
            End If


            'Error Found During Validation
            If Not CO_clsTitaniumGP.CO_CreateSQLObjects(CO_Databases, CO_CreateSampleData) Then

                'Warning Message
                CO_advMessage("ERRORS WERE ENCOUNTERED WHERE TITANIUM GP WAS NOT INSTALLED PROPERLY. PLEASE TALK TO YOUR FRIENDLY CONSULTANT AND REPORT THE FOLLOWING ERROR(S): " & Mid(CO_clsTitaniumGP.CO_ErrorMessage, 3, 1000), "Error", False, False, "", statusColor, "error")

            Else

                ' Runs only when CO_CreateSQLObjects returns True. On False, the message drops the
                ' first two characters of CO_ErrorMessage and shows at most 1000 characters after
                ' them.
                CO_VerifyInstallation()

            End If

        End If

        'Exit Screen
        Me.Close()

    End Sub


    Private Sub CO_PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_PictureBox1.Click


    End Sub
End Class
End Namespace
