' Opens a note editor form from vendor and item windows, either for a new note or for a note
' picked from a list. The new-note handlers build a text key from the current window's fields, add
' the signed-in user ID, and show a fresh editor with record 0. The note-selected handlers first
' look through the open editors for one already holding the selected row ID and focus it. If none
' is found, they open a new editor with that row ID and a source name. All handlers read the
' connection string and window references from shared members of CO_advTitaniumGP_TitaniumGP, and
' any exception ends in a message box.
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "OneNote interfaces"

#Region "Window 560 - Maintain Vendor Master"

    Public Shared Sub CO_btnNewNote_VendorAddressMaint(ByVal sender As Object, ByVal e As EventArgs)
        Dim CO_frm As CO_advTitaniumGP_frmOneNote
        ' Any failure, such as reading a window field, is shown in a message, and no editor
        ' opens.
        Try


            CO_frm = New CO_advTitaniumGP_frmOneNote
            CO_frm.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' Trim drops the padding from the window values, so vendor "ACME " with address
            ' "PRIMARY" gives the key "VendorId:ACME AddressCode:PRIMARY".
            CO_frm.CO_KeyID = "VendorId:" & CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.VendorId.Value.Trim & " AddressCode:" & CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.AddressCode.Value.Trim
            CO_frm.CO_sUser = Dynamics.Globals.UserId.Value.Trim
            ' A new note always starts at record 0. The note-selected handlers compare against
            ' this same field, so an editor opened here matches only a row ID of 0.
            CO_frm.CO_Record = 0

            CO_frm.Show()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The key here holds only the vendor ID, for example "VendorId:ACME". That never equals the
    ''' address-window key for the same vendor, because that key also carries an address code.
    ''' </summary>
    Public Shared Sub CO_btnNewNote_VendorInquiry(ByVal sender As Object, ByVal e As EventArgs)
        Dim CO_frm As CO_advTitaniumGP_frmOneNote
        Try

            CO_frm = New CO_advTitaniumGP_frmOneNote
            CO_frm.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_frm.CO_KeyID = "VendorId:" & CO_advTitaniumGP_TitaniumGP.CO_tnVendorInquiryWindow.VendorId.Value.Trim
            CO_frm.CO_sUser = Dynamics.Globals.UserId.Value.Trim
            CO_frm.CO_Record = 0

            CO_frm.Show()

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Brings an open editor to the front rather than opening a second editor for the same row. The
    ''' vendor address, vendor inquiry and item versions below differ from this one only in the
    ''' source name they pass.
    ''' </summary>
    Public Shared Sub CO_btnNoteSelected_VendorMaint(ByVal sender As Object, _
                                                     ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
        Dim CO_frm As CO_advTitaniumGP_frmOneNote
        Dim CO_form As Form
        Dim CO_exp As Exception

        Try

            For Each CO_form In Application.OpenForms
                ' Editors are found by form Name and only then cast. Another form carrying this
                ' name would make the cast fail, and the handler would only show the error.
                If CO_form.Name <> "CO_advTitaniumGP_frmOneNote" Then
                    Continue For
                End If
                CO_frm = CType(CO_form, CO_advTitaniumGP_frmOneNote)
                ' The match uses the record number alone and ignores the source. An editor opened
                ' from another window that holds the same row ID is focused instead of a new one
                ' opening.
                If CO_frm.CO_Record = e.CO_RowID Then
                    CO_form.Focus()
                    ' Exit Try leaves the whole block, so the new-editor steps below run only when
                    ' the loop finds no match.
                    Exit Try
                End If
            Next

            CO_frm = Nothing

            CO_frm = New CO_advTitaniumGP_frmOneNote

            CO_frm.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' Unlike the new-note path, this path sets no key ID and no user. The editor gets only
            ' the connection, the row ID and a source name.
            CO_frm.CO_Record = e.CO_RowID
            CO_frm.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance

            CO_frm.Show()

        Catch CO_exp
            System.Windows.Forms.MessageBox.Show(CO_exp.Message)
        End Try

    End Sub
    Public Shared Sub CO_btnNoteSelected_VendorAddressMaint(ByVal sender As Object, _
                                                            ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
        Dim CO_frm As CO_advTitaniumGP_frmOneNote
        Dim CO_form As Form
        Dim CO_exp As Exception

        Try

            For Each CO_form In Application.OpenForms
                If CO_form.Name <> "CO_advTitaniumGP_frmOneNote" Then
                    Continue For
                End If
                CO_frm = CType(CO_form, CO_advTitaniumGP_frmOneNote)
                If CO_frm.CO_Record = e.CO_RowID Then
                    CO_form.Focus()
                    Exit Try
                End If
            Next

            CO_frm = Nothing

            CO_frm = New CO_advTitaniumGP_frmOneNote

            CO_frm.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_frm.CO_Record = e.CO_RowID
            ' The vendor address maintenance source name is what sets this editor apart from the
            ' one the vendor maintenance handler opens.
            CO_frm.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance

            CO_frm.Show()

        Catch CO_exp
            System.Windows.Forms.MessageBox.Show(CO_exp.Message)
        End Try

    End Sub

    Public Shared Sub CO_btnNoteSelected_VendorInquiry(ByVal sender As Object, _
                                                        ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
        Dim CO_frm As CO_advTitaniumGP_frmOneNote
        Dim CO_form As Form
        Dim CO_exp As Exception

        Try

            For Each CO_form In Application.OpenForms
                If CO_form.Name <> "CO_advTitaniumGP_frmOneNote" Then
                    Continue For
                End If
                CO_frm = CType(CO_form, CO_advTitaniumGP_frmOneNote)
                If CO_frm.CO_Record = e.CO_RowID Then
                    CO_form.Focus()
                    Exit Try
                End If
            Next

            CO_frm = Nothing

            CO_frm = New CO_advTitaniumGP_frmOneNote

            CO_frm.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_frm.CO_Record = e.CO_RowID
            ' The vendor inquiry source name is the only difference from the other note-selected
            ' handlers.
            CO_frm.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNVendorInquiry

            CO_frm.Show()

        Catch CO_exp
            System.Windows.Forms.MessageBox.Show(CO_exp.Message)
        End Try

    End Sub

#End Region

#Region "Window 200 - Item Maint"
    Public Shared Sub CO_btnNewNote_ItemMaint(ByVal sender As Object, ByVal e As EventArgs)
        Dim CO_frm As CO_advTitaniumGP_frmOneNote
        Try


            CO_frm = New CO_advTitaniumGP_frmOneNote
            CO_frm.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' Item notes are keyed by the trimmed item number alone, for example
            ' "ItemNumber:WIDGET-1".
            CO_frm.CO_KeyID = "ItemNumber:" & CO_advTitaniumGP_TitaniumGP.CO_tnItemWindow.ItemNumber.Value.Trim
            CO_frm.CO_sUser = Dynamics.Globals.UserId.Value.Trim
            CO_frm.CO_Record = 0

            CO_frm.Show()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

    End Sub


    Public Shared Sub CO_btnNoteSelected_ItemMaint(ByVal sender As Object, _
                                                   ByVal e As CO_advTitaniumGP_NoteSelectedEventArgs)
        Dim CO_frm As CO_advTitaniumGP_frmOneNote
        Dim CO_form As Form
        Dim CO_exp As Exception

        Try

            For Each CO_form In Application.OpenForms
                If CO_form.Name <> "CO_advTitaniumGP_frmOneNote" Then
                    Continue For
                End If
                CO_frm = CType(CO_form, CO_advTitaniumGP_frmOneNote)
                If CO_frm.CO_Record = e.CO_RowID Then
                    CO_form.Focus()
                    Exit Try
                End If
            Next

            CO_frm = Nothing

            CO_frm = New CO_advTitaniumGP_frmOneNote

            CO_frm.CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_frm.CO_Record = e.CO_RowID
            ' The item maintenance source name is the only value that sets this handler apart from
            ' the vendor versions above.
            CO_frm.CO_Source = CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance

            CO_frm.Show()

        Catch CO_exp
            System.Windows.Forms.MessageBox.Show(CO_exp.Message)
        End Try

    End Sub
#End Region

#End Region
End Class
End Namespace
