' Connects note buttons on several host windows to the shared note form
' CO_advTitaniumGP_frmOneNote. The "new note" handlers build a fresh form from a key string taken
' from the host window's current fields, the trimmed user id and record 0. The "note selected"
' handlers first look for an open note form already showing the chosen row and focus it; otherwise
' they open one bound to that row id and a per-window source value. Every form gets the shared
' connection CO_advTitaniumGP_TitaniumGP.CO_sConn. The Customer Inquiry loader reads that
' customer's notes over the same connection and fills a notes grid.
Imports Microsoft.Dexterity.Applications

Namespace A
    Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "Sales Transaction Entry"

        ''' <summary>
        ''' Opens or focuses the note form for a note picked in Sales Transaction Entry. Any
        ''' exception is swallowed with no message, unlike the new-note handlers, which show
        ''' ex.Message.
        ''' </summary>
        Public Shared Sub CO_btnNoteSelected_SalesTransactionEntry(ByVal sender As Object, ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
            Try
                Dim CO_sWNNoteWindow As CO_advTitaniumGP_frmOneNote 'This vb document is the window that will show the notes
                ' Scans every open form and stops at the first one whose Name matches and whose
                ' CO_Record equals the selected row id. Because CO_Source is not compared, an open
                ' note form for the same row id is focused even if it came from another window.
                For Each CO_frmChildForm As Form In System.Windows.Forms.Application.OpenForms
                    If CO_frmChildForm.Name = "CO_advTitaniumGP_frmOneNote" Then
                        CO_sWNNoteWindow = CType(CO_frmChildForm, CO_advTitaniumGP_frmOneNote)
                        ' New-note forms are opened with CO_Record = 0, so a selected row id of 0
                        ' would focus one of those instead of opening a new form.
                        If CO_sWNNoteWindow.CO_Record = e.CO_RowID Then
                            CO_frmChildForm.Focus()
                            Exit Sub
                        End If
                    End If
                Next
                CO_sWNNoteWindow = Nothing
                CO_sWNNoteWindow = New CO_advTitaniumGP_frmOneNote
                CO_sWNNoteWindow.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_sWNNoteWindow.CO_Record = e.CO_RowID
                ' The source value differs in each selected-note handler and is the only setting
                ' that varies between them.
                CO_sWNNoteWindow.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry
                CO_sWNNoteWindow.Show()
            Catch ex As Exception
            End Try
        End Sub

#End Region

#Region "Purchase Order Entry"

        ''' <summary>
        ''' Opens an empty note form keyed to the purchase order now shown in Purchase Order Entry.
        ''' </summary>
        Public Shared Sub CO_btnNewNote_PurchaseOrderEntry(ByVal e As Object, ByVal g As System.EventArgs)
            Try
                Dim CO_sWNNoteWindow As CO_advTitaniumGP_frmOneNote = New CO_advTitaniumGP_frmOneNote 'This vb document is the window that will show the notes
                CO_sWNNoteWindow.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
                ' The key joins both fields with labels and a semicolon, e.g. PO number "PO100  "
                ' and type 1 give "PoNumber:PO100;PoType:1". Trim removes the padding held in the
                ' window fields.
                CO_sWNNoteWindow.CO_KeyID = "PoNumber:" & CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.PoNumber.Value.Trim & ";PoType:" & CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.PoType.Value.ToString.Trim
                CO_sWNNoteWindow.CO_sUser = Dynamics.Globals.UserId.Value.Trim
                ' Every new-note handler here passes record 0 with a CO_KeyID and no CO_Source.
                ' The selected-note handlers instead pass a row id and a CO_Source and set no key
                ' or user.
                CO_sWNNoteWindow.CO_Record = 0
                CO_sWNNoteWindow.Show()
            Catch ex As Exception
                ' Failures here, such as a host window field that cannot be read, are shown to the
                ' user as the exception text.
                MessageBox.Show(ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Same lookup-or-open logic as the Sales Transaction Entry handler, with the parameters
        ''' named e and g, so the row id is read from g.
        ''' </summary>
        Public Shared Sub CO_btnNoteSelected_PurchaseOrderEntry(ByVal e As Object, ByVal g As CO_advTitaniumGP_NoteSelectedEventArgs)
            Try
                Dim CO_sWNNoteWindow As CO_advTitaniumGP_frmOneNote 'This vb document is the window that will show the notes
                For Each CO_frmChildForm As Form In System.Windows.Forms.Application.OpenForms
                    If CO_frmChildForm.Name = "CO_advTitaniumGP_frmOneNote" Then
                        CO_sWNNoteWindow = CType(CO_frmChildForm, CO_advTitaniumGP_frmOneNote)
                        If CO_sWNNoteWindow.CO_Record = g.CO_RowID Then
                            CO_frmChildForm.Focus()
                            Exit Sub
                        End If
                    End If
                Next
                CO_sWNNoteWindow = Nothing
                CO_sWNNoteWindow = New CO_advTitaniumGP_frmOneNote
                CO_sWNNoteWindow.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_sWNNoteWindow.CO_Record = g.CO_RowID
                CO_sWNNoteWindow.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry
                CO_sWNNoteWindow.Show()
            Catch ex As Exception
            End Try
        End Sub

#End Region

#Region "Customer Inquiry"

        ''' <summary>
        ''' Reloads the Customer Inquiry notes grid from the database for the customer in the
        ''' inquiry window. Rows reach the visible grid only when the sender's Name is "Info".
        ''' </summary>
        Public Shared Sub CO_nadvNotes_CustomerInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                Dim CO_dtDateAdded As Date
                Dim CO_iLineAdded As Integer
                Dim CO_scNoteCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand
                Dim CO_srNoteRead As SqlClient.SqlDataReader
                Dim CO_nadvNotesNew As daltaDex.advNotes = New daltaDex.advNotes
                ' sender is typed Object, so Name is resolved at run time. A sender without a Name
                ' member throws, and the outer Catch swallows it.
                If sender.Name = "Info" Then
                    ' Walks the control tree of the extended Customer Inquiry form by name. If any
                    ' name along the path is absent, the string indexer returns Nothing and the
                    ' next call throws, ending the method silently. For any other sender, rows go
                    ' into the new advNotes created above, which sits on no form.
                    CO_nadvNotesNew = CType(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry.Controls("CO_gbNotes").Controls("NOTETEXT").Controls("CO_pnlNotes").Controls("CO_nadvNotes"), daltaDex.advNotes)
                End If
                CO_scNoteCommand.CommandType = CommandType.Text
                CO_scNoteCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                ' The query turns part of NOTETEXT into a datetime and selects notes by the
                ' NOTEINDX on the customer's row. If that text is not a valid date, CONVERT fails
                ' while the query runs, and the exception is swallowed.
                CO_scNoteCommand.CommandText = "SELECT CONVERT(datetime,SUBSTRING(NOTETEXT,"
                CO_scNoteCommand.CommandText = CO_scNoteCommand.CommandText & "@NoteStart,20) as 'Created Date', NOTETEXT,CREATDDT FROM SY03900 WHERE NOTEINDX = "
                CO_scNoteCommand.CommandText = CO_scNoteCommand.CommandText & "(SELECT NOTEINDX FROM RM00101 WHERE CUSTNMBR = @CustomerNumber) ORDER BY 'Created Date'"
                ' The created date is read from the first 20 characters of the note text.
                CO_scNoteCommand.Parameters.AddWithValue("@NoteStart", 1)
                ' The customer number is passed as a parameter rather than concatenated into the
                ' SQL, trimmed of the window's padding.
                CO_scNoteCommand.Parameters.AddWithValue("@CustomerNumber", CO_advTitaniumGP_TitaniumGP.CO_tnCustomerInquiryWindow.CustomerNumber.Value.Trim)
                ' ExecuteReader needs the shared connection to be open already, because nothing in
                ' this method opens it.
                CO_srNoteRead = CO_scNoteCommand.ExecuteReader
                ' The Finally closes the reader even if filling the grid throws. Otherwise the
                ' shared connection would keep an open reader, which can block later commands on
                ' it.
                Try
                ' Runs only after the query has returned a reader and before any row is added.
                CO_nadvNotes_Clear(CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerInquiry)
                Do While CO_srNoteRead.Read
                    ' Rows.Add returns the index of the new row, and the next lines use that index
                    ' to address its cells.
                    CO_iLineAdded = CO_nadvNotesNew.dgvNotes.Rows.Add
                    CO_dtDateAdded = CType(CO_srNoteRead("Created Date"), Date)
                    ' Cell 1 shows only the short date in the current culture's "d" format. Cell 0
                    ' is never set here.
                    CO_nadvNotesNew.dgvNotes.Rows(CO_iLineAdded).Cells(1).Value = CO_dtDateAdded.ToString("d")
                    CO_nadvNotesNew.dgvNotes.Rows(CO_iLineAdded).Cells(2).Value = CO_srNoteRead("NOTETEXT")
                    ' The Tag keeps the full datetime value from the reader, while the cell shows
                    ' only the formatted date.
                    CO_nadvNotesNew.dgvNotes.Rows(CO_iLineAdded).Tag = CO_srNoteRead("Created Date")
                Loop
                Finally
                CO_srNoteRead.Close()
                End Try
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Opens an empty note form keyed to the customer in Customer Inquiry, e.g. customer "C100"
        ''' gives the key "CustomerNumber:C100".
        ''' </summary>
        Public Shared Sub CO_btnNewNote_CustomerInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                Dim CO_sWNNoteWindow As CO_advTitaniumGP_frmOneNote = New CO_advTitaniumGP_frmOneNote 'This vb document is the window that will show the notes
                CO_sWNNoteWindow.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_sWNNoteWindow.CO_KeyID = "CustomerNumber:" & CO_advTitaniumGP_TitaniumGP.CO_tnCustomerInquiryWindow.CustomerNumber.Value.Trim
                CO_sWNNoteWindow.CO_sUser = Dynamics.Globals.UserId.Value.Trim
                CO_sWNNoteWindow.CO_Record = 0
                CO_sWNNoteWindow.Show()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Same lookup-or-open logic as the other selected-note handlers, using the Customer
        ''' Inquiry source value.
        ''' </summary>
        Public Shared Sub CO_btnNoteSelected_CustomerInquiry(ByVal sender As Object, ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
            Try
                Dim CO_sWNNoteWindow As CO_advTitaniumGP_frmOneNote 'This vb document is the window that will show the notes
                For Each CO_frmChildForm As Form In System.Windows.Forms.Application.OpenForms
                    If CO_frmChildForm.Name = "CO_advTitaniumGP_frmOneNote" Then
                        CO_sWNNoteWindow = CType(CO_frmChildForm, CO_advTitaniumGP_frmOneNote)
                        If CO_sWNNoteWindow.CO_Record = e.CO_RowID Then
                            CO_frmChildForm.Focus()
                            Exit Sub
                        End If
                    End If
                Next
                CO_sWNNoteWindow = Nothing
                CO_sWNNoteWindow = New CO_advTitaniumGP_frmOneNote
                CO_sWNNoteWindow.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_sWNNoteWindow.CO_Record = e.CO_RowID
                CO_sWNNoteWindow.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerInquiry
                CO_sWNNoteWindow.Show()
            Catch ex As Exception
            End Try
        End Sub

#End Region

#Region "Item Inquiry"

        ''' <summary>
        ''' Opens an empty note form keyed to the item in Item Inquiry, e.g. "ItemNumber:A1".
        ''' </summary>
        Public Shared Sub CO_btnNewNote_ItemInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                Dim CO_sWNNoteWindow As CO_advTitaniumGP_frmOneNote = New CO_advTitaniumGP_frmOneNote 'This vb document is the window that will show the notes
                CO_sWNNoteWindow.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_sWNNoteWindow.CO_KeyID = "ItemNumber:" & CO_advTitaniumGP_TitaniumGP.CO_tnItemInquiryWindow.ItemNumber.Value.Trim
                CO_sWNNoteWindow.CO_sUser = Dynamics.Globals.UserId.Value.Trim
                CO_sWNNoteWindow.CO_Record = 0
                CO_sWNNoteWindow.Show()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Same lookup-or-open logic, tagged with the Item Inquiry source value.
        ''' </summary>
        Public Shared Sub CO_btnNoteSelected_ItemInquiry(ByVal sender As Object, ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
            Try
                Dim CO_sWNNoteWindow As CO_advTitaniumGP_frmOneNote 'This vb document is the window that will show the notes
                For Each CO_frmChildForm As Form In System.Windows.Forms.Application.OpenForms
                    If CO_frmChildForm.Name = "CO_advTitaniumGP_frmOneNote" Then
                        CO_sWNNoteWindow = CType(CO_frmChildForm, CO_advTitaniumGP_frmOneNote)
                        If CO_sWNNoteWindow.CO_Record = e.CO_RowID Then
                            CO_frmChildForm.Focus()
                            Exit Sub
                        End If
                    End If
                Next
                CO_sWNNoteWindow = Nothing
                CO_sWNNoteWindow = New CO_advTitaniumGP_frmOneNote
                CO_sWNNoteWindow.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_sWNNoteWindow.CO_Record = e.CO_RowID
                CO_sWNNoteWindow.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNItemInquiry
                CO_sWNNoteWindow.Show()
            Catch ex As Exception
            End Try
        End Sub

#End Region

#Region "Lot Number Inquiry"

        ''' <summary>
        ''' Opens an empty note form keyed to an item and the lot on the current line of the lot
        ''' scroll window.
        ''' </summary>
        Public Shared Sub CO_btnNewNote_LotNumberInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                Dim CO_sWNNoteWindow As CO_advTitaniumGP_frmOneNote = New CO_advTitaniumGP_frmOneNote 'This vb document is the window that will show the notes
                CO_sWNNoteWindow.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
                ' Item and lot are joined with no separator between them, e.g. item "A1" and lot
                ' "23" give "ItemNumberLotNumber:A123".
                CO_sWNNoteWindow.CO_KeyID = "ItemNumberLotNumber:" & CO_advTitaniumGP_TitaniumGP.CO_tnLotNumberInquiryWindow.ItemNumber.Value.Trim & CO_advTitaniumGP_TitaniumGP.CO_tnLotNumberInquiryWindow.IvLotNumberInquiryScroll.LotNumber.Value.Trim
                CO_sWNNoteWindow.CO_sUser = Dynamics.Globals.UserId.Value.Trim
                CO_sWNNoteWindow.CO_Record = 0
                CO_sWNNoteWindow.Show()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Same lookup-or-open logic, tagged with the Lot Number Inquiry source value.
        ''' </summary>
        Public Shared Sub CO_btnNoteSelected_LotNumberInquiry(ByVal sender As Object, ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
            Try
                Dim CO_sWNNoteWindow As CO_advTitaniumGP_frmOneNote 'This vb document is the window that will show the notes
                For Each CO_frmChildForm As Form In System.Windows.Forms.Application.OpenForms
                    If CO_frmChildForm.Name = "CO_advTitaniumGP_frmOneNote" Then
                        CO_sWNNoteWindow = CType(CO_frmChildForm, CO_advTitaniumGP_frmOneNote)
                        If CO_sWNNoteWindow.CO_Record = e.CO_RowID Then
                            CO_frmChildForm.Focus()
                            Exit Sub
                        End If
                    End If
                Next
                CO_sWNNoteWindow = Nothing
                CO_sWNNoteWindow = New CO_advTitaniumGP_frmOneNote
                CO_sWNNoteWindow.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_sWNNoteWindow.CO_Record = e.CO_RowID
                CO_sWNNoteWindow.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNLotNumberInquiry
                CO_sWNNoteWindow.Show()
            Catch ex As Exception
            End Try
        End Sub

#End Region

#Region "Serial Number Inquiry"

        ''' <summary>
        ''' Opens an empty note form keyed to an item and the serial number on the current line of
        ''' the serial scroll window.
        ''' </summary>
        Public Shared Sub CO_btnNewNote_SerialNumberInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                Dim CO_sWNNoteWindow As CO_advTitaniumGP_frmOneNote = New CO_advTitaniumGP_frmOneNote 'This vb document is the window that will show the notes
                CO_sWNNoteWindow.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
                ' As with lots, the two values are joined directly, e.g. item "A1" and serial "S9"
                ' give "ItemNumberSerialNumber:A1S9".
                CO_sWNNoteWindow.CO_KeyID = "ItemNumberSerialNumber:" & CO_advTitaniumGP_TitaniumGP.CO_tnSerialNumberInquiryWindow.ItemNumber.Value.Trim & CO_advTitaniumGP_TitaniumGP.CO_tnSerialNumberInquiryWindow.IvSerialNumberInquiryScroll.SerialNumber.Value.Trim
                CO_sWNNoteWindow.CO_sUser = Dynamics.Globals.UserId.Value.Trim
                CO_sWNNoteWindow.CO_Record = 0
                CO_sWNNoteWindow.Show()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Same lookup-or-open logic, tagged with the Serial Number Inquiry source value.
        ''' </summary>
        Public Shared Sub CO_btnNoteSelected_SerialNumberInquiry(ByVal sender As Object, ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
            Try
                Dim CO_sWNNoteWindow As CO_advTitaniumGP_frmOneNote 'This vb document is the window that will show the notes
                For Each CO_frmChildForm As Form In System.Windows.Forms.Application.OpenForms
                    If CO_frmChildForm.Name = "CO_advTitaniumGP_frmOneNote" Then
                        CO_sWNNoteWindow = CType(CO_frmChildForm, CO_advTitaniumGP_frmOneNote)
                        If CO_sWNNoteWindow.CO_Record = e.CO_RowID Then
                            CO_frmChildForm.Focus()
                            Exit Sub
                        End If
                    End If
                Next
                CO_sWNNoteWindow = Nothing
                CO_sWNNoteWindow = New CO_advTitaniumGP_frmOneNote
                CO_sWNNoteWindow.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_sWNNoteWindow.CO_Record = e.CO_RowID
                CO_sWNNoteWindow.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNSerialNumberInquiry
                CO_sWNNoteWindow.Show()
            Catch ex As Exception
            End Try
        End Sub

#End Region

#Region "Employee Maintenance"

        ''' <summary>
        ''' Opens an empty note form keyed to the employee shown in the employee window, e.g.
        ''' "EmployeeID:E01". Errors are shown as a message, like the other new-note handlers.
        ''' </summary>
        Public Shared Sub CO_btnNewNote_EmployeeMaint(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                Dim CO_sWNNoteWindow As CO_advTitaniumGP_frmOneNote = New CO_advTitaniumGP_frmOneNote 'This vb document is the window that will show the notes
                CO_sWNNoteWindow.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_sWNNoteWindow.CO_KeyID = "EmployeeID:" & CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeWindow.EmployeeId.Value.Trim
                CO_sWNNoteWindow.CO_sUser = Dynamics.Globals.UserId.Value.Trim
                CO_sWNNoteWindow.CO_Record = 0
                CO_sWNNoteWindow.Show()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Sub

#End Region

    End Class
End Namespace
