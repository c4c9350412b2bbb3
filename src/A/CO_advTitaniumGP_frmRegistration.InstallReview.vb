' Fills the registration form's install review by reading the TitaniumGP account number from the
' system database, listing every company found in SY01400 joined to SY01500, and marking each
' company whose SQL objects already exist. The account number goes to the shared
' CO_TGPAccountNumber field and the account text box. The companies go to CO_dgvCompanies, where
' column 0 is the selection checkbox, 1 the company ID, 2 the name and 3 the install status.
' CO_AllCompaniesInstalled ends True only when no listed company needs its objects created, and
' then the install tab shows the green flag.
Imports A.CO_advTitaniumGP_TitaniumGP
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Private Sub CO_ReviewTGPInstall()

        Dim i As Integer, sqlStr As String, sqlCmd As SqlClient.SqlCommand, sqlReader As SqlClient.SqlDataReader, ok As Boolean, ex As Exception, row As Object, clr As System.Drawing.Color

        Try
            CO_DebugWindow(CO_from_ & Me.Name, CO_sub_ & "CO_ReviewTGPInstall")

            ' The shared connection CO_sConn opened here serves both queries below.
            CO_sConnOpen(True)
            sqlCmd = New SqlClient.SqlCommand

            With Me
                .CO_chkSelectAll.Checked = True

                ' This inner Try lets a failed account lookup fall back to the site name while the
                ' company listing still runs.
                Try
                    sqlStr = "SELECT DBName AS [TGPAccountNumber] " & _
                    "FROM " & CO_TGPSystemDatabase & ".dbo.SY01400 " & _
                    "WHERE UserID='~TGP_System~' "

                    sqlCmd.Connection = CO_sConn
                    sqlCmd.CommandText = sqlStr
                    sqlReader = sqlCmd.ExecuteReader()

                    If sqlReader.Read() Then
                        ' The query aliases DBName as TGPAccountNumber, so the alias is checked
                        ' first and the raw column name is read only if the alias is absent.
                        ok = CO_HasColumn(sqlReader, "TGPAccountNumber")
                        If ok Then
                            CO_TGPAccountNumber = sqlReader("TGPAccountNumber").ToString
                        Else
                            CO_TGPAccountNumber = sqlReader("DBName").ToString
                        End If
                    End If

                    sqlReader.Close()
                    sqlCmd.Dispose()
                    CO_DebugWindow(CO_from_ & Me.Name, CO_sub_ & "CO_ReviewTGPInstall" & " OK " & CO_TGPAccountNumber.ToString)
                Catch ex
                    CO_DebugWindow(CO_from_ & Me.Name, CO_sub_ & "CO_ReviewTGPInstall" & " ERROR " & ex.Message)
                    ' The site name is used only when no account number was already held; a value
                    ' loaded earlier is kept.
                    If CO_TGPAccountNumber.Trim = "" Then
                        CO_TGPAccountNumber = Dynamics.Globals.SiteName.Value.Trim
                    End If
                End Try

                .CO_txtAccountNumber.Text = CO_TGPAccountNumber

                sqlCmd = New SqlClient.SqlCommand
                ' For example, a site name of "Fabrikam - Site" is shown as "Fabrikam".
                .CO_txtSiteName.Text = Dynamics.Globals.SiteName.Value.Replace(" - Site", "").Trim
                sqlCmd.Connection = CO_sConn
                sqlCmd.CommandType = CommandType.Text
                ' SY01500 has no database prefix, so it resolves in the connection's current
                ' database, while SY01400 comes from CO_TGPSystemDatabase; DISTINCT leaves one row
                ' per company ID and name pair.
                sqlStr = "" & _
                "SELECT DISTINCT SY01400.CMPANYID AS [TGP_ID],SY01500.CMPANYNAM AS [TGP_NAME] " & _
                "FROM " & CO_TGPSystemDatabase & ".dbo.SY01400 " & _
                "INNER JOIN SY01500 ON SY01400.CMPANYID = SY01500.CMPANYID "
                sqlCmd.CommandText = sqlStr
                sqlCmd.CommandTimeout = 123
                sqlReader = sqlCmd.ExecuteReader()
                i = -1
                .CO_dgvCompanies.Rows.Clear()

                While sqlReader.Read
                    i = .CO_dgvCompanies.Rows.Add()
                    ' New rows start checked, matching the Select All box set at the top.
                    .CO_dgvCompanies.Rows(i).Cells(0).Value = True
                    .CO_dgvCompanies.Rows(i).Cells(1).Value = sqlReader("TGP_ID").ToString.Trim
                    .CO_dgvCompanies.Rows(i).Cells(2).Value = sqlReader("TGP_NAME").ToString.Trim

                    CO_DebugWindow(CO_from_ & Me.Name, CO_sub_ & "CO_ReviewTGPInstall" & "    TGP Company: " & sqlReader("TGP_ID"))
                End While

                sqlReader.Close()
                ' Starts True and is cleared by any company lacking its objects; with no rows it
                ' stays True.
                CO_AllCompaniesInstalled = True

                For Each row In .CO_dgvCompanies.Rows
                    ok = CO_SQLObjectsExist(CStr(row.Cells(1).Value))
                    If ok Then
                        CO_DebugWindow(CO_from_ & Me.Name, CO_sub_ & "CO_ReviewTGPInstall" & "    Database OK: " & row.Cells(1).Value)
                        row.Cells(3).Value = "Installed"
                        ' Installed companies get their checkbox locked so they stay selected,
                        ' while the others remain editable.
                        row.Cells(0).ReadOnly = True
                    Else
                        CO_DebugWindow(CO_from_ & Me.Name, CO_sub_ & "CO_ReviewTGPInstall" & "    Database needs to be created: " & row.Cells(1).Value)
                        row.Cells(3).Value = ""
                        CO_AllCompaniesInstalled = False
                        row.Cells(0).ReadOnly = False
                    End If
                Next

                If CO_AllCompaniesInstalled Then
                    .CO_btn_t_Install.Image = My.Resources.tab_flag_green
                End If

            End With

        Catch ex
            ' Any failure outside the account lookup, including one in the company query, ends the
            ' review and shows the message in a dialog.
            ok = CO_advMessage(CO_advTitaniumGP_ & ex.Message, CO_advTitaniumGP_, CO_OK_, , , clr, CO_advMessageTitaniumGP_)
        End Try

    End Sub


End Class
End Namespace
