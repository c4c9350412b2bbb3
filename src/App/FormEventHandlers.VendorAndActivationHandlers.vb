' Opens note-editing forms for vendors, vendor addresses, items and record-based activations, and
' copies a formatted address from a grid cell into the vendor address window. The key-based
' handlers build a record key from a string-table prefix plus trimmed field values on tables
' exposed by DictionaryAddIn, then open a new NoteEditForm with record id -1. The activation
' handlers first search the open forms for one with the same record id and focus it instead of
' opening another. They differ only in the category text they pass. The grid handler parses XML
' from the clicked cell, asks for confirmation, then overwrites the non-blank address fields. Only
' the grid handler reports exceptions; the others discard them.
Imports System.Xml
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' Unlike the activation handlers, this opens a new form on every call without looking for an
    ''' open one. The key is a string-table prefix plus the trimmed vendor id.
    ''' </summary>
    Public Shared Sub ShowVendorById(sender As Object, e As EventArgs)
        Try
            Call New NoteEditForm With {._connection = DictionaryAddIn.Connection, ._recordKey = StringTable.ReadString(798830) + DictionaryAddIn.ShortlistedVendorTable.VendorId.Value.Trim(), ._userName = DictionaryAddIn.ClientName, ._recordId = -1}.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The key joins the trimmed vendor id and address code with a string-table separator, so each
    ''' vendor/address pair gets its own key.
    ''' </summary>
    Public Shared Sub ShowVendorAddress(sender As Object, e As EventArgs)
        Try
            Call New NoteEditForm With {._connection = DictionaryAddIn.Connection, ._recordKey = StringTable.ReadString(798786) + DictionaryAddIn.VendorAddressTable.VendorId.Value.Trim() + StringTable.ReadString(18986) + DictionaryAddIn.VendorAddressTable.AddressCode.Value.Trim(), ._userName = DictionaryAddIn.ClientName, ._recordId = -1}.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same prefix as ShowVendorById but reads the id from the ad hoc vendor table, so an
    ''' equal vendor id yields an equal key.
    ''' </summary>
    Public Shared Sub ShowAlternateVendor(sender As Object, e As EventArgs)
        Try
            Call New NoteEditForm With {._connection = DictionaryAddIn.Connection, ._recordKey = StringTable.ReadString(798830) + DictionaryAddIn.AdhocVendorTable.VendorId.Value.Trim(), ._userName = DictionaryAddIn.ClientName, ._recordId = -1}.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Forms opened by the key-based handlers carry record id -1, so the search here matches them
    ''' only when e.RecordId is -1.
    ''' </summary>
    Public Shared Sub ActivateOrOpenPrimaryForm(sender As Object, e As ActivationArgs)
        Try
            ' The first open form whose name and record id both match is focused, and the handler
            ' returns without creating a form.
            For Each frm As Form In Application.OpenForms
                If frm.Name = StringTable.ReadString(798748) Then
                    If CType(frm, NoteEditForm)._recordId = e.RecordId Then
                        frm.Focus()
                        Return
                    End If
                End If
            Next
            ' No record key or user name is set here; the form gets the record id and a category
            ' text taken from DictionaryAddIn.
            Call New NoteEditForm With {._connection = DictionaryAddIn.Connection, ._recordId = e.RecordId, ._categoryText = DictionaryAddIn.MessageKey51}.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same search-then-open logic as ActivateOrOpenPrimaryForm; only the category key passed to
    ''' the new form differs.
    ''' </summary>
    Public Shared Sub ActivateOrOpenSecondaryForm(sender As Object, e As ActivationArgs)
        Try
            For Each frm As Form In Application.OpenForms
                If frm.Name = StringTable.ReadString(798748) Then
                    If CType(frm, NoteEditForm)._recordId = e.RecordId Then
                        frm.Focus()
                        Return
                    End If
                End If
            Next
            Call New NoteEditForm With {._connection = DictionaryAddIn.Connection, ._recordId = e.RecordId, ._categoryText = DictionaryAddIn.MessageKey49}.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same as the other activation handlers, with its own category key.
    ''' </summary>
    Public Shared Sub ActivateOrOpenTertiaryForm(sender As Object, e As ActivationArgs)
        Try
            For Each frm As Form In Application.OpenForms
                If frm.Name = StringTable.ReadString(798748) Then
                    If CType(frm, NoteEditForm)._recordId = e.RecordId Then
                        frm.Focus()
                        Return
                    End If
                End If
            Next
            Call New NoteEditForm With {._connection = DictionaryAddIn.Connection, ._recordId = e.RecordId, ._categoryText = DictionaryAddIn.MessageKey50}.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The key is a string-table prefix plus the trimmed item number, opened as a new form each
    ''' time.
    ''' </summary>
    Public Shared Sub ShowItemDetails(sender As Object, e As EventArgs)
        Try
            Call New NoteEditForm With {._connection = DictionaryAddIn.Connection, ._recordKey = StringTable.ReadString(798841) + DictionaryAddIn.ItemTable.ItemNumber.Value.Trim(), ._userName = DictionaryAddIn.ClientName, ._recordId = -1}.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same search-then-open logic, with its own category key.
    ''' </summary>
    Public Shared Sub ActivateOrOpenQuaternaryForm(sender As Object, e As ActivationArgs)
        Try
            For Each frm As Form In Application.OpenForms
                If frm.Name = StringTable.ReadString(798748) Then
                    If CType(frm, NoteEditForm)._recordId = e.RecordId Then
                        frm.Focus()
                        Return
                    End If
                End If
            Next
            Call New NoteEditForm With {._connection = DictionaryAddIn.Connection, ._recordId = e.RecordId, ._categoryText = DictionaryAddIn.MessageKey17}.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads a cell through late-bound calls on sender, so it needs an object exposing an indexed
    ''' property by row, then by column, then a value property.
    ''' </summary>
    Public Shared Sub ImportAddressFromCell(sender As Object, e As DataGridViewCellEventArgs)
        Try
            ' A header cell gives RowIndex or ColumnIndex -1, and such a click is ignored.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            ' Three chained late-bound property gets are made: the first indexed by e.RowIndex,
            ' the second by e.ColumnIndex.
            Dim cell As Object = CallByName(CallByName(CallByName(sender, StringTable.ReadString(798852), CallType.Get, e.RowIndex), StringTable.ReadString(798861), CallType.Get, e.ColumnIndex), StringTable.ReadString(111736), CallType.Get)

            Dim oDoc As New XmlDocument
            ' With no resolver, the document does not fetch external resources such as DTDs while
            ' parsing the cell text.
            oDoc.XmlResolver = Nothing
            ' An empty or DBNull cell does nothing, with no prompt and no message.
            If cell Is Nothing OrElse cell.GetType Is GetType(DBNull) Then

            Else
                ' putting xml string in xml doc
                oDoc.InnerXml = CStr(CallByName(CallByName(CallByName(sender, StringTable.ReadString(798852), CallType.Get, e.RowIndex), StringTable.ReadString(798861), CallType.Get, e.ColumnIndex), StringTable.ReadString(798872), CallType.Get))

                ' creating a nodes list
                Dim nodesList As XmlNode = oDoc.DocumentElement

                ' Only Yes applies the change; No, Cancel and closing the box do nothing, and the
                ' default button is No. A blank Address2 is left out along with its comma, e.g. "1
                ' Main St, Springfield IL 62701 US". A missing child element makes the indexer
                ' return Nothing and the call throws, which lands in the catch below.
                If MessageBox.Show("VENDOR ADDRESS: " + DictionaryAddIn.VendorAddressWindow.Address1.Value.Trim() + ", " + If(DictionaryAddIn.VendorAddressWindow.Address2.Value.Trim() = "", "", DictionaryAddIn.VendorAddressWindow.Address2.Value.Trim() + ", ") + DictionaryAddIn.VendorAddressWindow.City.Value.Trim() + " " + DictionaryAddIn.VendorAddressWindow.State.Value.Trim() + " " + DictionaryAddIn.VendorAddressWindow.Zip.Value.Trim() + " " + DictionaryAddIn.VendorAddressWindow.Country.Value.Trim() + " DESEA COLOCAR LA SIGUIENTE VENDOR ADDRESS FORMATEADA: " + nodesList("Address1").InnerXml.Trim() + ", " + If(nodesList("Address2").InnerXml.Trim() = "", "", nodesList("Address2").InnerXml.Trim() + ", ") + nodesList("City").InnerXml.Trim() + " " + nodesList("State").InnerXml.Trim() + " " + nodesList("Zip").InnerXml.Trim() + " " + nodesList("Country").InnerXml.Trim(), "CARGA MASIVA", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    ' A blank or whitespace-only XML field keeps the window's current value. The
                    ' value written is the untrimmed InnerText, while the prompt showed InnerXml,
                    ' so escaped characters such as & appear as entities in the prompt but decoded
                    ' here.
                    If Not nodesList("Address1").InnerText.Trim() = "" Then DictionaryAddIn.VendorAddressWindow.Address1.Value = nodesList("Address1").InnerText
                    If Not nodesList("Address2").InnerText.Trim() = "" Then DictionaryAddIn.VendorAddressWindow.Address2.Value = nodesList("Address2").InnerText
                    If Not nodesList("City").InnerText.Trim() = "" Then DictionaryAddIn.VendorAddressWindow.City.Value = nodesList("City").InnerText
                    If Not nodesList("State").InnerText.Trim() = "" Then DictionaryAddIn.VendorAddressWindow.State.Value = nodesList("State").InnerText
                    If Not nodesList("Zip").InnerText.Trim() = "" Then DictionaryAddIn.VendorAddressWindow.Zip.Value = nodesList("Zip").InnerText
                    If Not nodesList("Country").InnerText.Trim() = "" Then DictionaryAddIn.VendorAddressWindow.Country.Value = nodesList("Country").InnerText

                    ' Setting fields from code is followed by flagging the window as changed.
                    CType(DictionaryAddIn.VendorAddressWindow, WindowProxy).IsChanged = True

                End If

            End If
        Catch ex As Exception
            ' The exception's message is appended to a string-table prefix and shown to the user.
            DictionaryAddIn.ShowMessage(StringTable.ReadString(799095) + ex.Message, StringTable.ReadString(799164), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub


End Class
End Namespace
