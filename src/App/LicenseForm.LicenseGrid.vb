Imports System.Data.SqlClient

Namespace App
Partial Friend Class LicenseForm
    Inherits Form

    Private Sub LoadLicenses()

        Dim sComm As New SqlCommand
        Dim sDr As SqlDataReader
        Dim sDt As New DataTable

        Try
            dgvLicenses.AllowUserToAddRows = False
            ' Once the grid is unbound here, any exception before the table is bound again leaves
            ' the grid empty.
            dgvLicenses.DataSource = Nothing 'This will clear the gridview
            sDt = Nothing
            sDt = New DataTable

            'Define table layout
            'The table layout is here because we then loop
            'through and write the data
            Dim dtLicenseType, dtExpDate, dtProduct As DataColumn
            dtLicenseType = sDt.Columns.Add("License Type", GetType(String))
            dtExpDate = sDt.Columns.Add("Expiration Date", GetType(String))
            sDt.Columns.Add("Number Allowed", GetType(String))
            dtProduct = sDt.Columns.Add("Product", GetType(String))

            'run query and read values
            sComm.Connection = DictionaryAddIn.Connection
            sComm.CommandType = CommandType.Text
            ' The query is built from two string table pieces around ServerName2. FillGridRows
            ' builds the same text, so keep both identical.
            sComm.CommandText = StringTable.ReadString(4119787) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4119914)
            sDr = sComm.ExecuteReader

            ' The flags are only set red here and are never set back, so they keep the red image
            ' after a later load that finds rows.
            If sDr.HasRows = False Then
                Me.picFreeLicense.Image = ImageResources.tab_flag_red
                Me.picLicense.Image = ImageResources.tab_flag_red
            End If
            While sDr.Read
                Dim sR As DataRow

                'This is the better way of doing it as it makes it easier to customise the datatypes and makes text instead of null
                sR = sDt.Rows.Add
                sR("Product") = sDr("USERID")
                ' The checks below read License after ProductName is set, so this assignment must
                ' stay ahead of them in each pass of the loop.
                License.ProductName = CStr(sDr("USERID")) 'used to identify type

                ' Later assignments overwrite earlier ones. The final type follows this order:
                ' Full, then Trial, then the comment's type, then "Direct Free Trial". A status of
                ' 0 that is not a trial leaves the cell blank.
                If License.Status <> 0 And Not (License.Status = LicenseStatus.Enterprise) Then
                    sR("License Type") = "Full"
                End If
                If License.Status = LicenseStatus.Enterprise Then
                    'check and adjust for enterprise versions
                    sR("License Type") = "Full"
                End If

                If License.Status = LicenseStatus.Cds Then
                    'check and adjust for CDS versions
                    sR("License Type") = "Full"
                End If

                If License.IsTrial() = True Then
                    'shows if this was a test license
                    sR("License Type") = "Trial"
                End If

                ' A match at index 0 does not count. Only a marker found from the second character
                ' on enters this block.
                If License.CommentText.IndexOf(StringTable.ReadString(96206)) > 0 Then 'There was an issue where cmmttext displayed a capital A instead of nothing hence the use of indexof instead of checking for null.
                    If License.GetCommentArgument(StringTable.ReadString(96268), StringTable.ReadString(96206)) IsNot Nothing Then
                        If License.GetCommentArgument(StringTable.ReadString(96268), StringTable.ReadString(96206)).ToString.Trim <> "" Then 'There was a null reference error here so I added the <> */clarity
                            sR("License Type") = License.GetCommentArgument(StringTable.ReadString(96268), StringTable.ReadString(96206))
                        End If
                    End If

                    'Expiration Date -----------------------------------------------------------
                    If License.GetCommentArgument(StringTable.ReadString(96239), StringTable.ReadString(96206)) IsNot Nothing Then
                        'check date
                        If IsDate(License.GetCommentArgument(StringTable.ReadString(96239), StringTable.ReadString(96206))) Then
                            'then check for text
                            If License.GetCommentArgument(StringTable.ReadString(96239), StringTable.ReadString(96206)).ToString.Trim <> "" Then 'There was a null reference error here so I added the <> */clarity
                                ' The value 01/01/1900 is a sentinel that shows a blank date and
                                ' "Direct Free Trial". Day and month are both 01, so parsing the
                                ' sentinel does not depend on the culture's day/month order.
                                If CDate(License.GetCommentArgument(StringTable.ReadString(96239), StringTable.ReadString(96206))) <> CDate("01/01/1900") Then
                                    ' The date is stored as text in the current culture's short
                                    ' format, because every table column is a String.
                                    sR("Expiration Date") = CDate(License.GetCommentArgument(StringTable.ReadString(96239), StringTable.ReadString(96206))).ToShortDateString
                                Else
                                    sR("Expiration Date") = ""
                                    sR("License Type") = "Direct Free Trial"
                                End If

                            End If
                        ElseIf License.GetCommentArgument(StringTable.ReadString(96268), StringTable.ReadString(96206)) IsNot Nothing Then
                            'sets entries like "whatever life" etc
                            sR("License Type") = "Direct Free Trial"
                        End If

                    End If

                    'Number allowed
                    If IsNumeric(License.GetCommentArgument(StringTable.ReadString(96291), StringTable.ReadString(96206))) Then
                        If IsNumeric(License.GetCommentArgument(StringTable.ReadString(96291), StringTable.ReadString(96206))) Then
                            ' CInt rounds, so "2.5" gives 2. A numeric value beyond Integer range,
                            ' such as "1e10", throws OverflowException and ends the whole load
                            ' through the general handler.
                            sR("Number Allowed") = CInt(License.GetCommentArgument(StringTable.ReadString(96291), StringTable.ReadString(96206)))
                        End If
                    End If
                End If


            End While
            sDr.Close()
            'Buttons for datagridview
            Dim dgvButton As DataGridViewButtonColumn
            ' Unbinding keeps manually added columns, so this guard stops a second load from
            ' adding another button column.
            If Not dgvLicenses.Columns.Contains("Check Connection") Then
                dgvButton = New DataGridViewButtonColumn
                dgvButton.Name = "Check Connection"
                dgvButton.HeaderText = "Check Connection"
                dgvButton.Text = "Check Connection"
                dgvButton.UseColumnTextForButtonValue = True
                dgvLicenses.Columns.Add(dgvButton)
            End If


            ' The data columns only exist after binding, so the width and header settings below
            ' must follow this line.
            dgvLicenses.DataSource = sDt
            'Format the table after loading it
            dgvLicenses.Columns("Product").Width = 100
            dgvLicenses.Columns("License Type").Width = 70
            dgvLicenses.Columns("Expiration Date").Width = 70
            dgvLicenses.Columns("Number Allowed").Width = 70
            dgvLicenses.Columns("Check Connection").Width = 75
            dgvLicenses.Columns("Product").HeaderText = "Product"
            dgvLicenses.Columns("License Type").HeaderText = "License Type"
            dgvLicenses.Columns("Expiration Date").HeaderText = "Expiration Date"
            dgvLicenses.Columns("Number Allowed").HeaderText = "Number Allowed"
            dgvLicenses.Columns("Check Connection").HeaderText = "Check Connection"
            dgvLicenses.Refresh()
        Catch ex1 As System.NullReferenceException
            'do nothing as this is bad code.
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Something went wrong with load license:-" & vbCr & vbLf _
                  & ex.Message, "Load license error", 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub
    ''' <summary>
    ''' This fills unbound rows cell by cell by column name, so the grid must already have the
    ''' Product, License Type, Expiration Date and Number Allowed columns.
    ''' </summary>
    Private Sub FillGridRows()

        Dim sComm As New SqlCommand
        Try
            Dim sDr As SqlDataReader
            Dim sRow As Integer
            'Clear content of datatable!
            Dim sDt As DataTable = CType(dgvLicenses.DataSource, DataTable)
            If sDt IsNot Nothing Then
                sDt.Clear()
            End If
            dgvLicenses.Rows.Clear()
            dgvLicenses.Refresh()
            ' Unlike LoadLicenses, this leaves the blank new-row line at the bottom of the grid.
            dgvLicenses.AllowUserToAddRows = True

            'run query and read values
            sComm.Connection = DictionaryAddIn.Connection
            sComm.CommandType = CommandType.Text
            sComm.CommandText = StringTable.ReadString(4119787) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4119914)
            sDr = sComm.ExecuteReader

            While sDr.Read
                ' With the new-row line present, Add inserts above it and returns the inserted
                ' row's index, which the cell writes below use.
                sRow = dgvLicenses.Rows.Add()

                ' As in LoadLicenses, this must be set before Status, IsTrial and CommentText are
                ' read for the row.
                License.ProductName = CStr(sDr("USERID")) 'used to identify type
                dgvLicenses.Rows.Item(sRow).Cells("Product").Value = sDr("USERID")

                If License.Status <> 0 And Not (License.Status = LicenseStatus.Enterprise) Then
                    dgvLicenses.Rows.Item(sRow).Cells("License Type").Value = "Full"
                End If
                If License.Status = LicenseStatus.Enterprise Then
                    'check and adjust for enterprise versions
                    dgvLicenses.Rows.Item(sRow).Cells("License Type").Value = "Full"
                End If

                If License.Status = LicenseStatus.Cds Then
                    'check and adjust for CDS versions
                    dgvLicenses.Rows.Item(sRow).Cells("License Type").Value = "Full"
                End If
                If License.IsTrial() = True Then
                    'shows if this was a test license
                    dgvLicenses.Rows.Item(sRow).Cells("License Type").Value = "Trial"
                End If
                If License.CommentText.IndexOf(StringTable.ReadString(96206)) > 0 Then

                    'License Type
                    If License.GetCommentArgument(StringTable.ReadString(96268), StringTable.ReadString(96206)) IsNot Nothing Then
                        If License.GetCommentArgument(StringTable.ReadString(96268), StringTable.ReadString(96206)).ToString.Trim <> "" Then 'There was a null reference error here so I added the <> */clarity
                            dgvLicenses.Rows.Item(sRow).Cells("License Type").Value = License.GetCommentArgument(StringTable.ReadString(96268), StringTable.ReadString(96206))
                        End If
                    End If

                    'Expiration Date -----------------------------------------------------------
                    If License.GetCommentArgument(StringTable.ReadString(96239), StringTable.ReadString(96206)) IsNot Nothing Then
                        'check date
                        If IsDate(License.GetCommentArgument(StringTable.ReadString(96239), StringTable.ReadString(96206))) Then
                            'then check for text
                            If License.GetCommentArgument(StringTable.ReadString(96239), StringTable.ReadString(96206)).ToString.Trim <> "" Then 'There was a null reference error here so I added the <> */clarity
                                ' 01/01/1900 is the same blank-date sentinel that LoadLicenses
                                ' uses, and it must stay in step with it.
                                If CDate(License.GetCommentArgument(StringTable.ReadString(96239), StringTable.ReadString(96206))) <> CDate("01/01/1900") Then
                                    dgvLicenses.Rows.Item(sRow).Cells("Expiration Date").Value = CDate(License.GetCommentArgument(StringTable.ReadString(96239), StringTable.ReadString(96206))).ToShortDateString
                                Else
                                    dgvLicenses.Rows.Item(sRow).Cells("Expiration Date").Value = ""
                                    dgvLicenses.Rows.Item(sRow).Cells("License Type").Value = "Direct Free Trial"
                                End If

                            End If
                        ElseIf License.GetCommentArgument(StringTable.ReadString(96268), StringTable.ReadString(96206)) IsNot Nothing Then
                            'sets entries like "whatever life" etc
                            dgvLicenses.Rows.Item(sRow).Cells("License Type").Value = "Direct Free Trial"
                        End If

                    End If


                    'Number allowed
                    If IsNumeric(License.GetCommentArgument(StringTable.ReadString(96291), StringTable.ReadString(96206))) Then
                        If IsNumeric(License.GetCommentArgument(StringTable.ReadString(96291), StringTable.ReadString(96206))) Then
                            dgvLicenses.Rows.Item(sRow).Cells("Number Allowed").Value = CInt(License.GetCommentArgument(StringTable.ReadString(96291), StringTable.ReadString(96206)))
                        End If
                    End If

                End If
            End While
            sDr.Close()

        Catch ex1 As System.NullReferenceException
            'do nothing as this is bad code.
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Something went wrong with load license:-" & vbCr & vbLf _
                  & ex.Message, "Load license error", 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub
End Class
End Namespace
