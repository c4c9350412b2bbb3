' Loads and creates notes for Dynamics windows that carry an extended notes panel. The refresh
' handler maps the calling window, by the name in the sender's Tag, to its panel and to a key made
' of one field or two fields joined with a hyphen. It then reads the matching rows from the
' integration factory's notes table into that panel's grid. Sales transaction notes are keyed by
' ORKEY, which is looked up in SOP30100 or SOP10100 by document type and number, and the new-note
' handler repeats that lookup before opening a note form. Both handlers use the static connection
' held by CO_advTitaniumGP_TitaniumGP and show any failure in a message box.
Imports System.Data.SqlClient

Imports System.Runtime

Imports System.Web.Services


Imports System.Xml.XPath
Imports System.Xml.Serialization

Imports Microsoft.Office.Interop

Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications


Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' Fills the notes grid of whichever window raised the event, chosen by the window name the
    ''' sender (the notes panel's Refresh button) carries in its Tag. With no match, the key and panel
    ''' keep their initial values.
    ''' </summary>
    Public Shared Sub CO_nadvNotes_Refresh(ByVal e As Object, ByVal g As System.EventArgs)

        ' One command serves both queries in the sales case, so its @SopType and @SopNumber
        ' parameters stay attached when @NoteKey is added later, and the note query simply doesn't
        ' reference them.
        Dim CO_oSql As New SqlClient.SqlCommand
        Dim CO_notesPanel As New daltaDex.advNotes

        Dim CO_sKey As String = ""
        Dim CO_SOP As String = ""
        Dim CO_sKeyValue As String = ""
        Dim CO_dataReader As SqlClient.SqlDataReader = Nothing
        Dim CO_KeyID As String

        Dim CO_noteDate As Date
        Dim CO_gridRow As Integer

        ' Any failure here ends the refresh and shows its message to the user.
        Try

            ' e is the sender here. Composite keys join two trimmed fields with a hyphen: for
            ' example, PO number PO100 with type 1 gives PO100-1, and customer C100 with address
            ' code PRIMARY gives C100-PRIMARY.
            Select Case e.Tag
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance
                    CO_notesPanel = CO_advTitaniumGP_TitaniumGP.CO_fExtItem.ACT_Notes.ACT_Template.CO_Notes
                    CO_sKey = "Itemnmbr = @NoteKey"
                    CO_sKeyValue = CO_advTitaniumGP_TitaniumGP.CO_tnItemWindow.ItemNumber.Value.Trim
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry
                    CO_notesPanel = CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry.ACT_Notes.ACT_Template.CO_Notes
                    CO_sKey = "Ponumber = @NoteKey"
                    CO_sKeyValue = CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.PoNumber.Value.Trim & "-" & CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.PoType.Value.ToString.Trim
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance
                    CO_notesPanel = CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer.ACT_Notes.ACT_Template.CO_Notes
                    CO_sKey = "Custnmbr = @NoteKey"
                    CO_sKeyValue = CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.CustomerNumber.Value.Trim
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance
                    CO_notesPanel = CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr.ACT_Notes.ACT_Template.CO_Notes
                    CO_sKey = "Custnmbr = @NoteKey"
                    CO_sKeyValue = CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.CustomerNumber.Value.Trim & "-" & CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.AddressCode.Value.Trim
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerInquiry
                    CO_notesPanel = CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry.ACT_Notes.ACT_Template.CO_Notes
                    CO_sKey = "Custnmbr = @NoteKey"
                    CO_sKeyValue = CO_advTitaniumGP_TitaniumGP.CO_tnCustomerInquiryWindow.CustomerNumber.Value.Trim
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance
                    CO_notesPanel = CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr.ACT_Notes.ACT_Template.CO_Notes
                    CO_sKey = "Vendorid = @NoteKey"
                    CO_sKeyValue = CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.VendorId.Value.Trim & "-" & CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.AddressCode.Value.Trim
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance
                    CO_notesPanel = CO_advTitaniumGP_TitaniumGP.CO_fExtVendor.ACT_Notes.ACT_Template.CO_Notes
                    CO_sKey = "Vendorid = @NoteKey"
                    CO_sKeyValue = CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.VendorId.Value.Trim
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorInquiry
                    CO_notesPanel = CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry.ACT_Notes.ACT_Template.CO_Notes
                    CO_sKey = "Vendorid = @NoteKey"
                    CO_sKeyValue = CO_advTitaniumGP_TitaniumGP.CO_tnVendorInquiryWindow.VendorId.Value.Trim
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry
                    With CO_oSql
                        .CommandType = CommandType.Text
                        .Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn

                        CO_KeyID = ""
                        ' The UNION checks both SOP30100 and SOP10100 for the document and drops a
                        ' duplicate ORKEY if the document appears in both. Only the first row read
                        ' is used.
                        .CommandText = "Select ORKEY From SOP30100 Where SOPTYPE = @SopType AND SOPNUMBE = @SopNumber UNION Select ORKEY From SOP10100 Where SOPTYPE = @SopType AND SOPNUMBE = @SopNumber"
                        .Parameters.AddWithValue("@SopType", CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value)
                        .Parameters.AddWithValue("@SopNumber", CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.Trim)

                        CO_dataReader = CO_oSql.ExecuteReader
                        ' With no row, CO_KeyID stays empty, so the note query looks for an ORKEY
                        ' equal to an empty string.
                        If CO_dataReader.Read Then
                            CO_KeyID = CO_dataReader(0)
                        End If
                        ' The reader is closed before the note query runs on the same command and
                        ' connection, because a SqlConnection without multiple active result sets
                        ' allows only one open reader.
                        CO_dataReader.Close()

                        If IsDBNull(CO_KeyID) Then
                            CO_KeyID = ""
                        End If

                        CO_notesPanel = CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry.ACT_Notes.ACT_Template.CO_Notes
                        CO_sKey = "ORKEY  = @NoteKey"
                        CO_sKeyValue = CO_KeyID

                    End With

                Case Else

            End Select


            With CO_oSql
                .CommandType = CommandType.Text
                .Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                ' The column tested with LIKE '%' is chosen from the text shown in the panel's
                ' tsNoteLines, with item description as the fallback. LIKE '%' matches any
                ' non-null value, so this part of the clause only requires that column to be
                ' filled.
                If CO_notesPanel.tsNoteLines.Text.Contains("Act_Custname") Then
                    CO_SOP = "(Act_Custname LIKE '%'"
                ElseIf CO_notesPanel.tsNoteLines.Text.Contains("Act_Vendname") Then
                    CO_SOP = "(Act_Vendname LIKE '%'"
                Else
                    CO_SOP = "(Act_Itemdesc LIKE '%'"
                End If
                ' For example, for item ABC, when the panel text names neither column, this gives
                ' Where (Act_Itemdesc LIKE '%' AND Itemnmbr = @NoteKey) with @NoteKey set to ABC.
                ' The table name is concatenated into the text, while the key value goes in as a
                ' parameter.
                .CommandText = "Select * From " & CO_advTitaniumGP_TitaniumGP.CO_IntegrationFactory.NotesTable.TableName & " Where " & CO_SOP & " AND " & CO_sKey & ")"
                .Parameters.AddWithValue("@NoteKey", CO_sKeyValue)
                CO_dataReader = .ExecuteReader

                ' The grid is cleared only after ExecuteReader returns. If the query throws, the
                ' old rows stay and the exception is reported below.
                CO_notesPanel.dgvNotes.Rows.Clear()

                ' Each note row shows the date from column 1 and the text from column 7. Column 3
                ' is stored in the row's Tag.
                While CO_dataReader.Read()
                    CO_gridRow = CO_notesPanel.dgvNotes.Rows.Add()
                    ' The date is formatted with the short date pattern "d" of the current
                    ' culture. A value that can't convert to Date throws here, which ends the loop
                    ' and leaves the rows added so far in the grid.
                    CO_noteDate = CO_dataReader(1)
                    CO_notesPanel.dgvNotes.Rows(CO_gridRow).Cells(0).Value = CO_noteDate.ToString("d")
                    CO_notesPanel.dgvNotes.Rows(CO_gridRow).Cells(1).Value = CO_dataReader(7)
                    CO_notesPanel.dgvNotes.Rows(CO_gridRow).Tag = CO_dataReader(3)

                End While
                CO_dataReader.Close()
            End With

        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally
            ' This closes a reader left open when an exception interrupted a query or the read
            ' loop, so the shared connection can open a reader again on the next call.
            If CO_dataReader IsNot Nothing AndAlso Not CO_dataReader.IsClosed Then
                CO_dataReader.Close()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Opens a note form for the sales document shown in Sales Transaction Entry, using the same
    ''' ORKEY lookup as the refresh handler. The form receives the shared connection, the current
    ''' user ID, record 1 and a key clause built by concatenating the ORKEY value into text, such as
    ''' ORKEY  = 123. When no document row is found, that clause ends with an empty value. Show
    ''' opens the form without blocking, so this handler returns while the form stays open.
    ''' </summary>
    Public Shared Sub CO_btnNewNote_SalesTransactionEntry(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim CO_oSql As New SqlClient.SqlCommand

        Dim CO_KeyID As String
        Dim CO_dataReader As SqlClient.SqlDataReader = Nothing

        Dim CO_MemoForm As CO_advTitaniumGP_frmOneNote

        Try


            With CO_oSql
                .CommandType = CommandType.Text
                .Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_KeyID = ""
                .CommandText = "Select ORKEY From SOP30100 Where SOPTYPE = @SopType AND SOPNUMBE = @SopNumber UNION Select ORKEY From SOP10100 Where SOPTYPE = @SopType AND SOPNUMBE = @SopNumber"
                .Parameters.AddWithValue("@SopType", CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value)
                .Parameters.AddWithValue("@SopNumber", CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.Trim)
                CO_dataReader = .ExecuteReader
                If CO_dataReader.Read Then
                    CO_KeyID = CO_dataReader(0)
                End If
                ' The reader is closed here, before the form opens, so the shared connection has
                ' no open reader while the form is in use.
                CO_dataReader.Close()

                If IsDBNull(CO_KeyID) Then
                    CO_KeyID = ""
                End If

                CO_MemoForm = New CO_advTitaniumGP_frmOneNote
                CO_MemoForm.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_MemoForm.CO_KeyID = "ORKEY  = " & CO_KeyID
                CO_MemoForm.CO_sUser = Dynamics.Globals.UserId.Value.Trim
                CO_MemoForm.CO_Record = 1
                CO_MemoForm.Show()

            End With

        Catch ex As System.Exception
            MsgBox(ex.Message)
        Finally
            If CO_dataReader IsNot Nothing AndAlso Not CO_dataReader.IsClosed Then
                CO_dataReader.Close()
            End If
        End Try


    End Sub

End Class
End Namespace
