' Opens note windows from buttons on Dynamics windows, each note shown in its own
' CO_advTitaniumGP_frmOneNote form. The "new note" handlers build a key from a prefix and the ID
' on the host window, record the logged-in user, and open a blank form with record 0. The "note
' selected" handlers take a row ID from the event arguments, focus an open note form that already
' shows that row, and otherwise open one tagged with the host window's source value. All handlers
' read the connection string, key prefixes, source values and window references from shared
' members of CO_advTitaniumGP_TitaniumGP. Option Compare Text makes the form-name checks
' case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports Microsoft.Dexterity.Applications
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' Handles a note picked on the employee maintenance window: reuse an open form showing that
    ''' row, or open a new one.
    ''' </summary>
    Public Shared Sub CO_btnNoteSelected_EmployeeMaint(ByVal sender As Object, ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
        ' Any exception here ends the handler with no message shown, unlike the new-note handlers,
        ' which show ex.Message.
        Try

            Dim CO_Note As CO_advTitaniumGP_frmOneNote
            Dim CO_OpenForm As Form
            ' Application.OpenForms covers every open form of the application, so only forms with
            ' the note form's name are checked further.
            For Each CO_OpenForm In Application.OpenForms
                If CO_OpenForm.Name <> "CO_advTitaniumGP_frmOneNote" Then Continue For
                CO_Note = CO_OpenForm
                ' The match compares only the row ID, not CO_Source, so any open note form with
                ' this ID is focused, whatever window it was opened from.
                If CO_Note.CO_Record = e.CO_RowID Then
                    CO_OpenForm.Focus()
                    ' Exit Sub stops the scan at the first match and skips creating a second form
                    ' for the same row.
                    Exit Sub
                End If
            Next

            CO_Note = Nothing
            ' No open form had this row ID, so a fresh form is made and given the connection, the
            ' row and this window's source.
            CO_Note = New CO_advTitaniumGP_frmOneNote()

            CO_Note.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_Note.CO_Record = e.CO_RowID
            CO_Note.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance
            CO_Note.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens a blank note for the employee now shown on the employee inquiry window.
    ''' </summary>
    Public Shared Sub CO_btnNewNote_EmployeeInquiry(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim CO_Note As New CO_advTitaniumGP_frmOneNote()
            CO_Note.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' The key is a prefix plus the trimmed employee ID, so padding on the window field
            ' does not enter the key.
            CO_Note.CO_KeyID = CO_advTitaniumGP_TitaniumGP.CO_sWNEEmployeeId & CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeInquiryWindow.EmployeeId.Value.Trim
            ' CO_sUser is always the logged-in Dynamics user, trimmed, not the record the note is
            ' about.
            CO_Note.CO_sUser = Dynamics.Globals.UserId.Value.Trim
            ' Record 0 and a KeyID mark a new note, while the selected handlers instead set a row
            ' ID and a Source.
            CO_Note.CO_Record = 0
            CO_Note.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same reuse-or-open steps as the employee maintenance handler, with the employee inquiry
    ''' source.
    ''' </summary>
    Public Shared Sub CO_btnNoteSelected_EmployeeInquiry(ByVal sender As Object, ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
        Try

            Dim CO_Note As CO_advTitaniumGP_frmOneNote
            Dim CO_OpenForm As Form
            For Each CO_OpenForm In Application.OpenForms
                If CO_OpenForm.Name <> "CO_advTitaniumGP_frmOneNote" Then Continue For
                CO_Note = CO_OpenForm
                If CO_Note.CO_Record = e.CO_RowID Then
                    CO_OpenForm.Focus()
                    Exit Sub
                End If
            Next

            CO_Note = Nothing
            CO_Note = New CO_advTitaniumGP_frmOneNote()

            CO_Note.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_Note.CO_Record = e.CO_RowID
            CO_Note.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeInquiry
            CO_Note.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens a blank note keyed to the customer shown on the customer maintenance window.
    ''' </summary>
    Public Shared Sub CO_btnNewNote_CustomerMaintenance(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim CO_Note As New CO_advTitaniumGP_frmOneNote()
            CO_Note.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' With customer number "AARON", the key is the customer prefix followed by "AARON".
            CO_Note.CO_KeyID = CO_advTitaniumGP_TitaniumGP.CO_sWNECustomerId & CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.CustomerNumber.Value.Trim
            CO_Note.CO_sUser = Dynamics.Globals.UserId.Value.Trim
            CO_Note.CO_Record = 0
            CO_Note.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reuse-or-open for a note picked on the customer maintenance window.
    ''' </summary>
    Public Shared Sub CO_btnNoteSelected_CustomerMaintenance(ByVal sender As Object, ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
        Try

            Dim CO_Note As CO_advTitaniumGP_frmOneNote
            Dim CO_OpenForm As Form
            For Each CO_OpenForm In Application.OpenForms
                If CO_OpenForm.Name <> "CO_advTitaniumGP_frmOneNote" Then Continue For
                CO_Note = CO_OpenForm
                If CO_Note.CO_Record = e.CO_RowID Then
                    CO_OpenForm.Focus()
                    Exit Sub
                End If
            Next

            CO_Note = Nothing
            CO_Note = New CO_advTitaniumGP_frmOneNote()

            CO_Note.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_Note.CO_Record = e.CO_RowID
            CO_Note.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance
            CO_Note.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens a blank note for one customer address, so the key needs both the customer and the
    ''' address code.
    ''' </summary>
    Public Shared Sub CO_btnNewNote_CustomerAddress(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim CO_Note As New CO_advTitaniumGP_frmOneNote()
            CO_Note.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' Both parts are trimmed and joined by "-", so customer "AARON" with address "PRIMARY"
            ' gives the address prefix followed by "AARON-PRIMARY".
            CO_Note.CO_KeyID = CO_advTitaniumGP_TitaniumGP.CO_sWNECustAddrId & CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.CustomerNumber.Value.Trim & _
                               "-" & CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.AddressCode.Value.Trim
            CO_Note.CO_sUser = Dynamics.Globals.UserId.Value.Trim
            CO_Note.CO_Record = 0
            CO_Note.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reuse-or-open for a note picked on the customer address window.
    ''' </summary>
    Public Shared Sub CO_btnNoteSelected_CustomerAddress(ByVal sender As Object, ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
        Try

            Dim CO_Note As CO_advTitaniumGP_frmOneNote
            Dim CO_OpenForm As Form
            For Each CO_OpenForm In Application.OpenForms
                If CO_OpenForm.Name <> "CO_advTitaniumGP_frmOneNote" Then Continue For
                CO_Note = CO_OpenForm
                If CO_Note.CO_Record = e.CO_RowID Then
                    CO_OpenForm.Focus()
                    Exit Sub
                End If
            Next

            CO_Note = Nothing
            CO_Note = New CO_advTitaniumGP_frmOneNote()

            CO_Note.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_Note.CO_Record = e.CO_RowID
            CO_Note.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance
            CO_Note.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens a blank note for one vendor address, keyed like the customer address note.
    ''' </summary>
    Public Shared Sub CO_btnNewNote_VendorAddress(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim CO_Note As New CO_advTitaniumGP_frmOneNote()
            CO_Note.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' Vendor "ACME" with address code "MAIN" gives the vendor address prefix followed by
            ' "ACME-MAIN".
            CO_Note.CO_KeyID = CO_advTitaniumGP_TitaniumGP.CO_sWNEVendAddrId & CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.VendorId.Value.Trim & _
                               "-" & CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.AddressCode.Value.Trim
            CO_Note.CO_sUser = Dynamics.Globals.UserId.Value.Trim
            CO_Note.CO_Record = 0
            CO_Note.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reuse-or-open for a note picked on the vendor address window.
    ''' </summary>
    Public Shared Sub CO_btnNoteSelected_VendorAddress(ByVal sender As Object, ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
        Try

            Dim CO_Note As CO_advTitaniumGP_frmOneNote
            Dim CO_OpenForm As Form
            For Each CO_OpenForm In Application.OpenForms
                If CO_OpenForm.Name <> "CO_advTitaniumGP_frmOneNote" Then Continue For
                CO_Note = CO_OpenForm
                If CO_Note.CO_Record = e.CO_RowID Then
                    CO_OpenForm.Focus()
                    Exit Sub
                End If
            Next

            CO_Note = Nothing
            CO_Note = New CO_advTitaniumGP_frmOneNote()

            CO_Note.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_Note.CO_Record = e.CO_RowID
            CO_Note.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance
            CO_Note.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens a blank note for the return document shown on the RMA entry window.
    ''' </summary>
    Public Shared Sub CO_btnNewNote_RMAEntry(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim CO_Note As New CO_advTitaniumGP_frmOneNote()
            CO_Note.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' The document ID goes through ToString rather than Trim, so the key holds its string
            ' form untrimmed.
            CO_Note.CO_KeyID = CO_advTitaniumGP_TitaniumGP.CO_sWNERMAEntry & CO_advTitaniumGP_TitaniumGP.CO_tnRMAEntryUpdateWindow.ReturnDocumentId.Value.ToString
            CO_Note.CO_sUser = Dynamics.Globals.UserId.Value.Trim
            CO_Note.CO_Record = 0
            CO_Note.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a blank note for the equipment record on the equipment maintenance window.
    ''' </summary>
    Public Shared Sub CO_btnNewNote_EquipmentMaint(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim CO_Note As New CO_advTitaniumGP_frmOneNote()
            CO_Note.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' As with the RMA key, ToString is used with no trimming.
            CO_Note.CO_KeyID = CO_advTitaniumGP_TitaniumGP.CO_sWNEEquipId & CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.EquipmentId.Value.ToString
            CO_Note.CO_sUser = Dynamics.Globals.UserId.Value.Trim
            CO_Note.CO_Record = 0
            CO_Note.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a blank note about the user shown on the user setup window.
    ''' </summary>
    Public Shared Sub CO_btnNewNote_UserSetup(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim CO_Note As New CO_advTitaniumGP_frmOneNote()
            CO_Note.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' The key takes the user ID from the setup window, while CO_sUser below takes the
            ' logged-in user, so the two can differ.
            CO_Note.CO_KeyID = CO_advTitaniumGP_TitaniumGP.CO_sWNEUserId & CO_advTitaniumGP_TitaniumGP.CO_tnUserSetupWindow.UserId.Value.ToString
            CO_Note.CO_sUser = Dynamics.Globals.UserId.Value.Trim
            CO_Note.CO_Record = 0
            CO_Note.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reuse-or-open for a note picked on the RMA entry window.
    ''' </summary>
    Public Shared Sub CO_btnNoteSelected_RMAEntry(ByVal sender As Object, ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
        Try

            Dim CO_Note As CO_advTitaniumGP_frmOneNote
            Dim CO_OpenForm As Form
            For Each CO_OpenForm In Application.OpenForms
                If CO_OpenForm.Name <> "CO_advTitaniumGP_frmOneNote" Then Continue For
                CO_Note = CO_OpenForm
                If CO_Note.CO_Record = e.CO_RowID Then
                    CO_OpenForm.Focus()
                    Exit Sub
                End If
            Next

            CO_Note = Nothing
            CO_Note = New CO_advTitaniumGP_frmOneNote()

            CO_Note.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_Note.CO_Record = e.CO_RowID
            CO_Note.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry
            CO_Note.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reuse-or-open for a note picked on the equipment maintenance window.
    ''' </summary>
    Public Shared Sub CO_btnNoteSelected_EquipmentMaint(ByVal sender As Object, ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
        Try

            Dim CO_Note As CO_advTitaniumGP_frmOneNote
            Dim CO_OpenForm As Form
            For Each CO_OpenForm In Application.OpenForms
                If CO_OpenForm.Name <> "CO_advTitaniumGP_frmOneNote" Then Continue For
                CO_Note = CO_OpenForm
                If CO_Note.CO_Record = e.CO_RowID Then
                    CO_OpenForm.Focus()
                    Exit Sub
                End If
            Next

            CO_Note = Nothing
            CO_Note = New CO_advTitaniumGP_frmOneNote()

            CO_Note.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_Note.CO_Record = e.CO_RowID
            CO_Note.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNEquipmentMaintenance
            CO_Note.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens a blank note for the vendor on the vendor maintenance window.
    ''' </summary>
    Public Shared Sub CO_btnNewNote_VendorMaint(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim CO_Note As New CO_advTitaniumGP_frmOneNote()
            CO_Note.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' The key is the vendor prefix plus the trimmed vendor ID, so "ACME" padded with
            ' spaces still yields the prefix followed by "ACME".
            CO_Note.CO_KeyID = CO_advTitaniumGP_TitaniumGP.CO_sWNEVendorId & CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.VendorId.Value.Trim
            CO_Note.CO_sUser = Dynamics.Globals.UserId.Value.Trim
            CO_Note.CO_Record = 0
            CO_Note.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
End Namespace
