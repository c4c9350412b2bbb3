' Fills the licenses grid from the CO_TitaniumLicenses table in the system database, and installs
' SQL objects into the companies checked in the companies grid. Both routines use the connection
' and the system database name held by CO_advTitaniumGP_TitaniumGP. Each license string read is
' handed to CO_license, and the properties it then exposes decide the description, expiry and
' company-count cells of that row. Installation runs only after the name and email fields are
' filled, CO_SQLObjectsExist reports the objects absent and the user confirms.
Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    ''' <summary>
    ''' Rebuilds the licenses grid from scratch on each call, adding one grid row per table row.
    ''' </summary>
    Private Sub CO_LoadLicensesTable_Orig()
        Dim CO_dtTable As DataTable
        Dim CO_iRow As Integer
        Dim CO_cmdAcc As New SqlCommand
        Dim CO_drResults As SqlDataReader
        Dim CO_ex1 As NullReferenceException
        Dim CO_ex As Exception
        Try
            ' The bound table and the grid rows are both cleared, so rows from an earlier load do
            ' not stay behind.
            CO_dtTable = CO_dgvLicenses.DataSource
            If Not CO_dtTable Is Nothing Then CO_dtTable.Clear()
            CO_dgvLicenses.Rows.Clear()
            CO_dgvLicenses.Refresh()
            ' Turning off the new-row placeholder leaves only rows added by the reader loop in the
            ' grid.
            CO_dgvLicenses.AllowUserToAddRows = False
            With CO_cmdAcc
                .Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                .CommandType = CommandType.Text
                .CommandText = "Select * from " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.CO_TitaniumLicenses"
            End With
            CO_drResults = CO_cmdAcc.ExecuteReader
            While CO_drResults.Read = True
                With CO_dgvLicenses
                    CO_iRow = .Rows.Add
                    ' CO_license must receive this row's license string before the checks below
                    ' read its properties.
                    CO_license.CO_sLicenses = CStr(CO_drResults.Item("CO_Licenses"))
                    .Rows(CO_iRow).Cells("CO_Licenses").Value = CO_drResults.Item("CO_Licenses")
                    ' Each later matching check overwrites the description, so the last match
                    ' wins; for example, a development license that is also Permanent ends up
                    ' showing "Development".
                    If CO_license.CO_iIsTrial <> GP_TGPLicensesEnum.Customer_Registration And CO_license.CO_iIsTrial <> GP_TGPLicensesEnum.Customer_Registration_GP_Fresh_Install Then .Rows(CO_iRow).Cells("CO_Licenses_Desc").Value = "Customer Registration"
                    If CO_license.CO_iIsTrial = GP_TGPLicensesEnum.Trial Then .Rows(CO_iRow).Cells("CO_Licenses_Desc").Value = "Trial License"
                    If CO_license.CO_iIsTrial = GP_TGPLicensesEnum.Permanent Then .Rows(CO_iRow).Cells("CO_Licenses_Desc").Value = "Registered License"
                    If CO_license.CO_bIsDevelopment() = True Then .Rows(CO_iRow).Cells("CO_Licenses_Desc").Value = "Development"

                    ' Month key, expiry date and company count are filled only when CO_sType
                    ' contains "S" at a position greater than Not_Valid_type.
                    If CO_license.CO_sType.IndexOf("S") > GP_TGPLicensesEnum.Not_Valid_type Then
                        If Not CO_license.CO_sNumMonthKey Is Nothing Then
                            If Not (CO_license.CO_sNumMonthKey.ToString.Trim = "") Then
                                .Rows(CO_iRow).Cells("CO_Licenses_Desc").Value = CO_license.CO_sNumMonthKey
                            End If
                        End If
                        If Not CO_license.CO_sExpirationDate Is Nothing Then
                            If IsDate(CO_license.CO_sExpirationDate) Then
                                If Not (CO_license.CO_sExpirationDate.ToString.Trim = "") Then
                                    ' A parsable expiration date is shown as a short date unless
                                    ' it equals the current moment, in which case the date cell is
                                    ' blanked and the row is marked "Expired".
                                    If CDate(CO_license.CO_sExpirationDate) <> CDate(Date.Now) Then
                                        .Rows(CO_iRow).Cells("CO_Licenses_ExpDate").Value = CDate(CO_license.CO_sExpirationDate).ToShortDateString
                                    Else
                                        .Rows(CO_iRow).Cells("CO_Licenses_ExpDate").Value = ""
                                        .Rows(CO_iRow).Cells("CO_Licenses_Desc").Value = "Expired"
                                    End If
                                End If
                            Else
                                ' A date string that does not parse is treated as expired, but
                                ' only when a month key is present.
                                If Not CO_license.CO_sNumMonthKey Is Nothing Then .Rows(CO_iRow).Cells("CO_Licenses_Desc").Value = "Expired"
                            End If
                        End If

                        If IsNumeric(CO_license.CO_iNumOfCompanies) Then
                            If IsNumeric(CO_license.CO_iNumOfCompanies) Then .Rows(CO_iRow).Cells("CO_Licenses_Num_Of_Companies").Value = CInt(CO_license.CO_iNumOfCompanies)
                        End If
                    End If
                End With
            End While
            CO_drResults.Close()
        Catch CO_ex1
            ' A null reference only goes to the debug output, so the grid silently keeps whatever
            ' rows were already added.
            Debug.Print(CO_ex1.Message)
        Catch CO_ex
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error: " & CO_ex.Message, "An Error has ocurred.", GP_MessageIconsEnum.Error_Icon, GP_MessageButtonsEnum.Ok_Only, "", System.Drawing.Color.Red)
        End Try
    End Sub
    ''' <summary>
    ''' Installs SQL objects into every company ticked in the companies grid, then verifies the
    ''' installation.
    ''' </summary>
    Private Sub CO_InstallTGPInCompanies()
        Dim CO_sDBs As String, CO_iRow As Integer, CO_sCompany As String
        Dim CO_sPassword As String, CO_sAccNum As String
        Dim CO_cfgTitaniumGPObj As CO_advTitaniumGP_TGPConfig
        Dim CO_ex As Exception

        CO_cfgTitaniumGPObj = New CO_advTitaniumGP_TGPConfig

        CO_sDBs = ""
        CO_sCompany = ""
        CO_sAccNum = ""
        CO_sPassword = ""

        Try
            ' The site name with its "Site " prefix removed is kept as the company name.
            CO_sCompany = Microsoft.Dexterity.Applications.Dynamics.Globals.SiteName.Value.ToString.Replace("Site ", "").Trim
            CO_sAccNum = CO_advTitaniumGP_TitaniumGP.CO_TGPAccountNumber
            ' First name, last name and email must all be non-blank, or nothing is installed.
            If CO_txtFirstName.Text.Trim = "" Or CO_txtLastName.Text.Trim = "" Or CO_txtEmail.Text.Trim = "" Then

                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Please specify User Name and Password.", "First Name, Last Name and Email Address are required fields.", GP_MessageIconsEnum.Error_Icon, GP_MessageButtonsEnum.Ok_Only, "")
            Else
                ' The install path is taken only when CO_SQLObjectsExist("") returns False; when
                ' the objects already exist, the method ends without a message.
                If CO_advTitaniumGP_TitaniumGP.CO_SQLObjectsExist("") = False Then
                    If MessageBox.Show("SQL Objects are going to be installed on the following DataBases; " & vbCrLf & If(CO_chkSampleCompany.Checked = True, vbCrLf & vbCrLf & "Sample Company Installed.", ""), "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Yes Then
                        With CO_dgvCompanies
                            For CO_iRow = 0 To .RowCount - 1
                                ' Builds a list of the checked company names, each followed by
                                ' "|", e.g. "TWO|ABC|".
                                If .Rows(CO_iRow).Cells("SelectBox").Value Then CO_sDBs &= .Rows(CO_iRow).Cells("CO_sCmp_Name").Value.ToString.Trim & "|"
                            Next
                        End With
                        ' CO_CreateSQLObjects receives the pipe-separated list; an empty string is
                        ' passed when no company is ticked.
                        If Not CO_cfgTitaniumGPObj.CO_CreateSQLObjects(CO_sDBs) Then
                            ' Mid is 1-based, so only the first 150 characters of the error text
                            ' are shown.
                            MessageBox.Show("Error(s): " & vbCrLf & Mid(CO_cfgTitaniumGPObj.CO_ErrorMessage, 1, 150), "Installation Error.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Else
                            ' Verification runs only after CO_CreateSQLObjects reports success.
                            CO_advTitaniumGP_TitaniumGP.CO_VerifyInstallation()
                        End If
                    End If
                End If
            End If
        Catch CO_ex
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Message: " & CO_ex.Message, "An error has ocurred.", GP_MessageIconsEnum.Error_Icon, GP_MessageButtonsEnum.Ok_Only, "", System.Drawing.Color.Red)
        End Try
    End Sub

End Class
End Namespace
