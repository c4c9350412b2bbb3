' Fills the registration form's license grid from the license table in the system database, with
' one grid row for each stored key. Each key is assigned to CO_license, and the type, Creative
' flag and separator-delimited values read back from it fill the Expires, Install Date and Users
' columns. A new DataTable is built on every call. The Uninstall button column is added only once.
' The table is then bound, and column widths and headers are set by name.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge
Imports System.Object

Imports Microsoft.Dexterity.Shell
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.ControlChars




Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits DexUIForm
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths

    Private Sub CO_LoadLicensesTable()
        'Registration Form License
        Dim CO_sqlCmd As New SqlClient.SqlCommand
        Dim CO_dtLicenses As New DataTable
        Dim CO_drLicenses As DataRow
        Dim CO_dr As SqlDataReader

        Try
            ' Unbinding first lets the grid take the new table's columns. Disallowing added rows
            ' keeps the grid to database rows only.
            CO_dgvLicenses.AllowUserToAddRows = False
            CO_dgvLicenses.DataSource = Nothing

            CO_dtLicenses = Nothing
            CO_dtLicenses = New DataTable
            CO_dtLicenses.Columns.Add("CO_sExpires", GetType(String))
            ' The CO_sSN column holds the install date shown under "Install Date", not a serial
            ' number.
            Dim _sColConfirm As System.Data.DataColumn = CO_dtLicenses.Columns.Add("CO_sSN", GetType(String))
            CO_dtLicenses.Columns.Add("CO_nUsers", GetType(String))
            Dim _sColLicName As System.Data.DataColumn = CO_dtLicenses.Columns.Add("CO_sLicName", GetType(String))

            ' The shared connection is not opened here, so it must already be open when
            ' ExecuteReader runs.
            CO_sqlCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn   'connection to the database
            CO_sqlCmd.CommandType = CommandType.Text
            ' The ".." qualifies the table with the system database name and its default schema.
            ' Rows come back in ascending CO_SLRecordID order.
            CO_sqlCmd.CommandText = "SELECT CO_sLicName, CO_SN, CO_Expires, CO_nUsers FROM " + CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase + "..CO00100 ORDER BY CO_SLRecordID ASC"

            CO_dr = CO_sqlCmd.ExecuteReader

            ' The flags turn red when any row exists. Nothing here resets them when there are no
            ' rows.
            If CO_dr.HasRows = True Then
                CO_picFreeLicense.Image = My.Resources.tab_flag_red
                CO_picLicense.Image = My.Resources.tab_flag_red

            End If
            Do While CO_dr.Read
                ' New Object(0) {} adds a row with a single Nothing value in its first column. The
                ' other columns start as DBNull.
                CO_drLicenses = CO_dtLicenses.Rows.Add(New Object(0) {})
                ' The License Name column is filled from the CO_SN key, not from the CO_sLicName
                ' column in the query.
                CO_drLicenses.Item("CO_sLicName") = CO_dr.Item("CO_SN")

                ' Assigning the key makes CO_nType, CO_bCreative, CO_sUser and CO_GetValue
                ' describe this record, and every check below reads them.
                CO_license.CO_sKey = CO_dr.Item("CO_SN")

                ' Expires is set in order of precedence: the type label first, then Creative, then
                ' any non-blank CO_dtExp. For example, a type 4 Creative key shows "Creative"
                ' unless CO_dtExp has text.
                If CO_license.CO_nType <> 4 And CO_license.CO_nType <> 5 Then
                    CO_drLicenses.Item("CO_sExpires") = "Always"
                End If

                If CO_license.CO_nType = 4 Then CO_drLicenses.Item("CO_sExpires") = "Customer"
                If CO_license.CO_nType = 5 Then CO_drLicenses.Item("CO_sExpires") = "Enterprise"

                If CO_license.CO_bCreative Then CO_drLicenses.Item("CO_sExpires") = "Creative"

                ' Details are parsed only when CO_sSEPARATOR occurs in CO_sUser at an index above
                ' SET_VALUE_ZERO. Otherwise Install Date and Users stay empty.
                If CO_license.CO_sUser.IndexOf(CO_sSEPARATOR) > SET_VALUE_ZERO Then

                    If CO_license.CO_GetValue("CO_dtExp", CO_sSEPARATOR) IsNot Nothing Then
                        If CO_license.CO_GetValue("CO_dtExp", CO_sSEPARATOR).ToString.Trim() <> "" Then
                            CO_drLicenses.Item("CO_sExpires") = CO_license.CO_GetValue("CO_dtExp", CO_sSEPARATOR)
                        End If
                    End If

                    If CO_license.CO_GetValue("CO_dtInstall", CO_sSEPARATOR) IsNot Nothing Then

                        If IsDate(CO_license.CO_GetValue("CO_dtInstall", CO_sSEPARATOR)) Then

                            If CO_license.CO_GetValue("CO_dtInstall", CO_sSEPARATOR).ToString.Trim() <> "" Then

                                ' An install date on or after CO_dtLastSupportedExpiration is
                                ' shown. An earlier one blanks the date and marks the row "No
                                ' Support".
                                If Date.Compare(CDate(CO_license.CO_GetValue("CO_dtInstall", CO_sSEPARATOR)), CDate(CO_dtLastSupportedExpiration)) <> -1 Then
                                    CO_drLicenses.Item("CO_sSN") = CDate(CO_license.CO_GetValue("CO_dtInstall", CO_sSEPARATOR)).ToShortDateString
                                Else
                                    CO_drLicenses.Item("CO_sSN") = ""
                                    CO_drLicenses.Item("CO_sExpires") = "No Support"
                                End If
                            End If

                        ElseIf CO_license.CO_GetValue("CO_dtExp", CO_sSEPARATOR) IsNot Nothing Then
                            CO_drLicenses.Item("CO_sExpires") = "No Support"
                        End If

                    End If

                    If IsNumeric(CO_license.CO_GetValue("Users", CO_sSEPARATOR)) Then
                        If IsNumeric(CO_license.CO_GetValue("Users", CO_sSEPARATOR)) Then
                            ' The number is stored as text because the column is typed String.
                            CO_drLicenses.Item("CO_nUsers") = CType(CO_license.CO_GetValue("Users", CO_sSEPARATOR), Integer)
                        End If
                    End If

                End If
            Loop

            ' Closing the reader frees the shared connection for later commands.
            CO_dr.Close()

            ' The button column is not data-bound, so it survives the DataSource reset. This check
            ' keeps repeated loads from adding a second copy.
            If CO_dgvLicenses.Columns.Contains("CO_btnUninstall") = False Then

                Dim buttonColumn As New DataGridViewButtonColumn()
                buttonColumn.Name = "CO_btnUninstall"
                buttonColumn.HeaderText = "Uninstall"
                buttonColumn.Text = "Uninstall"
                buttonColumn.UseColumnTextForButtonValue = True
                Dim columnIndex As Integer = CO_dgvLicenses.Columns.Add(buttonColumn)

            End If

            ' Binding generates columns named after the DataTable columns, and the lookups below
            ' use those names. Renaming a table column makes those lookups throw, which sends
            ' control to the Catch blocks.
            CO_dgvLicenses.DataSource = CO_dtLicenses
            CO_dgvLicenses.Columns.Item("CO_sLicName").Width = 360
            CO_dgvLicenses.Columns.Item("CO_sExpires").Width = 80
            CO_dgvLicenses.Columns.Item("CO_sSN").Width = 100
            CO_dgvLicenses.Columns.Item("CO_nUsers").Width = 40
            CO_dgvLicenses.Columns.Item("CO_btnUninstall").Width = 70

            CO_dgvLicenses.Columns.Item("CO_sLicName").HeaderText = "License Name"
            CO_dgvLicenses.Columns.Item("CO_sExpires").HeaderText = "Expires"
            CO_dgvLicenses.Columns.Item("CO_sSN").HeaderText = "Install Date"
            CO_dgvLicenses.Columns.Item("CO_nUsers").HeaderText = "Users"
            CO_dgvLicenses.Columns.Item("CO_btnUninstall").HeaderText = "Uninstall"

            CO_dgvLicenses.Refresh()

        Catch ex2 As System.NullReferenceException
            ' A null reference is only printed to debug output, so the grid may be left partly
            ' filled with no message shown.
            Debug.Print(ex2.Message)
        Catch ex As Exception
            Dim _result As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("***NOT CRITICAL*** " & vbNewLine & "There was a problem loading your SQL Reporting Services Web Form Connection:" _
             & vbNewLine & ex.Message, "Registration Form Error", SET_VALUE_ZERO, SET_VALUE_ZERO, "", System.Drawing.Color.Red, "CO_LoadLicensesTable")
        End Try
    End Sub

End Class
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
End Namespace
