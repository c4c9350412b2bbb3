Namespace App
Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' After a new picture is chosen for a field (BrowsePictureFile), marks the field's extension
    ''' window changed, as OpenFileView does when its viewer opens. The sender's Tag names the window
    ''' first, as in BrowsePictureFile.
    ''' </summary>
    Public Shared Sub HandlePictureChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim keys() As String = sender.Tag.Split(StringTable.ReadString(18986))
        Dim frm As daltaDex.frmElastic = ResolveForm(keys(0))
        DictionaryAddIn.MarkChangedByName(frm.Text)
        frm.lblChanged.Visible = True
        frm.pChanged.Visible = True
    End Sub

    ''' <summary>
    ''' Shows a host record in its extension window: target is the window, or the screen key that
    ''' ResolveForm turns into it, and key1 to key7 are the record's keys in the window's key order
    ''' (the KeyName fields BuildFieldControls set). A window that is not shown is left alone, and so
    ''' is one that already shows these keys, unless refresh is set. Each tab page is then filled by
    ''' PopulateControlsFromKeys.
    ''' </summary>
    Public Shared Sub OpenSpecs(ByVal target As Object, ByVal refresh As Boolean, Optional ByVal key1 As String = "", Optional ByVal key2 As String = "", Optional ByVal key3 As String = "", Optional ByVal key4 As String = "", Optional ByVal key5 As String = "", Optional ByVal key6 As String = "", Optional ByVal key7 As String = "")
        Dim frm As daltaDex.frmElastic
        If TypeOf target Is String Then
            frm = ResolveForm(CStr(target))
        Else
            frm = TryCast(target, daltaDex.frmElastic)
        End If
        If Not IsFormVisible(frm) Then Exit Sub
        If Not refresh AndAlso frm.CurrentKey1 = key1 AndAlso frm.CurrentKey2 = key2 AndAlso frm.CurrentKey3 = key3 AndAlso frm.CurrentKey4 = key4 AndAlso frm.CurrentKey5 = key5 AndAlso frm.CurrentKey6 = key6 AndAlso frm.CurrentKey7 = key7 Then Exit Sub
        frm.Key1 = key1 : frm.Key2 = key2 : frm.Key3 = key3 : frm.Key4 = key4 : frm.Key5 = key5 : frm.Key6 = key6 : frm.Key7 = key7
        frm.CurrentKey1 = key1 : frm.CurrentKey2 = key2 : frm.CurrentKey3 = key3 : frm.CurrentKey4 = key4 : frm.CurrentKey5 = key5 : frm.CurrentKey6 = key6 : frm.CurrentKey7 = key7
        Dim tabs As TabControl = TryCast(frm.Controls(StringTable.ReadString(783426)), TabControl)
        If tabs Is Nothing Then Exit Sub
        For Each page As TabPage In tabs.TabPages
            PopulateControlsFromKeys(frm, page.Name)
        Next
    End Sub

    ''' <summary>
    ''' Sets the window's record keys and fills one tab page for them (a tab change), as OpenSpecs does
    ''' for every page.
    ''' </summary>
    Public Shared Sub LoadElasticData(ByVal frm As daltaDex.frmElastic, ByVal refresh As Boolean, ByVal key1 As String, ByVal key2 As String, ByVal key3 As String, ByVal key4 As String, ByVal key5 As String, ByVal key6 As String, ByVal tabName As String)
        If frm Is Nothing Then Exit Sub
        frm.Key1 = key1 : frm.Key2 = key2 : frm.Key3 = key3 : frm.Key4 = key4 : frm.Key5 = key5 : frm.Key6 = key6
        PopulateControlsFromKeys(frm, tabName)
    End Sub

    ''' <summary>
    ''' Fills the fields of one tab page for the window's current keys: each field runs its own
    ''' configured script through PopulateControlFromSql with the key names and values, and a files
    ''' list is read by LoadScreenFiles. As ClearForm does, only the direct children of the page's
    ''' first control that carry a Tag are fields. IsReloading is held False while the fields are
    ''' refilled, so their change events mark nothing, and is put back afterwards.
    ''' </summary>
    Public Shared Sub PopulateControlsFromKeys(ByVal frm As daltaDex.frmElastic, ByVal tabName As String)
        If frm Is Nothing Then Exit Sub
        Dim tabs As TabControl = TryCast(frm.Controls(StringTable.ReadString(783426)), TabControl)
        If tabs Is Nothing Then Exit Sub
        Dim page As TabPage = tabs.TabPages(tabName)
        If page Is Nothing OrElse page.Controls.Count = 0 Then Exit Sub
        Dim wasReloading As Boolean = DictionaryAddIn.IsReloading
        DictionaryAddIn.IsReloading = False
        Try
            For Each ctl As Control In page.Controls(0).Controls
                If ctl.Tag Is Nothing Then Continue For
                If TypeOf ctl Is daltaDex.advFiles Then
                    LoadScreenFiles(frm, DirectCast(ctl, daltaDex.advFiles))
                ElseIf TypeOf ctl Is daltaDex.advTextBox OrElse TypeOf ctl Is daltaDex.advCheckBox OrElse TypeOf ctl Is daltaDex.advMultiColumnComboBox OrElse TypeOf ctl Is daltaDex.advTreeView Then
                    Dim value As String = PopulateControlFromSql(ctl, frm.KeyName1, frm.Key1, frm.KeyName2, frm.Key2, frm.KeyName3, frm.Key3, frm.KeyName4, frm.Key4, frm.KeyName5, frm.Key5, frm.KeyName6, frm.Key6)
                    If TypeOf ctl Is daltaDex.advTextBox Then ctl.Text = value
                End If
            Next
        Finally
            DictionaryAddIn.IsReloading = wasReloading
        End Try
    End Sub

    ''' <summary>
    ''' A new note from a notes tab (BuildNotesTab): opens the note editor for the record the tab's
    ''' notes list shows (its KeyID, set when LoadNotesGrid fills it), as the ShowVendorById and
    ''' ShowItemDetails handlers do for their windows.
    ''' </summary>
    Public Shared Sub notes_NewNote(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim notes As daltaDex.advNotes = FindNotesList(sender)
            If notes Is Nothing Then Exit Sub
            Call New NoteEditForm With {._connection = DictionaryAddIn.Connection, ._recordKey = notes.KeyID, ._userName = DictionaryAddIn.ClientName, ._recordId = -1, ._categoryText = notes.Source}.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A note chosen in a notes tab: focuses its editor when one is open for that note, or opens one,
    ''' as the ActivateOrOpen handlers do.
    ''' </summary>
    Public Shared Sub notes_NoteSelected(ByVal sender As Object, ByVal e As daltaDex.NoteSelectedEventArgs)
        Try
            For Each frm As Form In Application.OpenForms
                If frm.Name = StringTable.ReadString(798748) Then
                    If CType(frm, NoteEditForm)._recordId = e.CO_RowID Then
                        frm.Focus()
                        Return
                    End If
                End If
            Next
            Call New NoteEditForm With {._connection = DictionaryAddIn.Connection, ._recordId = e.CO_RowID, ._categoryText = e.Source}.Show()
        Catch ex As Exception
        End Try
    End Sub

    ' The notes list that holds the control or toolbar item that raised its event.
    Private Shared Function FindNotesList(ByVal sender As Object) As daltaDex.advNotes
        Dim c As Control = TryCast(sender, Control)
        If c Is Nothing AndAlso TypeOf sender Is ToolStripItem Then c = DirectCast(sender, ToolStripItem).Owner
        While c IsNot Nothing AndAlso Not TypeOf c Is daltaDex.advNotes
            c = c.Parent
        End While
        Return DirectCast(c, daltaDex.advNotes)
    End Function

    ''' <summary>
    ''' Raised when PopulateControlFromSql has read a field's value from its script (a text box
    ''' without an autocomplete list, or a check box), before the value is shown.
    ''' </summary>
    Public Shared Event ControlValueLoaded As EventHandler

    ''' <summary>Raises ControlValueLoaded for the field whose value was loaded.</summary>
    Public Shared Sub OnControlValueLoaded(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent ControlValueLoaded(sender, e)
    End Sub

End Class
End Namespace
