' Event handlers for controls hosted on frmElastic forms: bringing a panel to the front,
' previewing or clearing a picture, opening a notes form, editing rich text, toggling bold or
' highlight, and adding a chosen file with its shell icon to a list view. Most handlers start the
' same way. They read a property of the sender, named by a string-table entry, and then read a
' second named property with an argument, which yields a string array. Element 0 of that array is
' passed to ResolveForm to get the form. Later elements name the container and the target control,
' reached through the first child of the container. Errors are swallowed silently except in
' ShowNotesPanel, which shows them in a message.
Imports System.IO
Imports System.Runtime.InteropServices
Namespace App
Partial Class FormEventHandlers
    '--------------------------------------------------------------------------------------------------------------------------------------------
    ' List-view file icons
    '--------------------------------------------------------------------------------------------------------------------------------------------

    Public Shared Sub BringPanelToFront(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This array is replaced by whatever array the CallByName read below returns, so its
        ' declared length of four only matters if that read is never reached.
        Dim tabParameters(3) As String

        Try
            ' Checks the sender, then up to four successive reads of the same named property, and
            ' stops at the first object whose type is frmElastic. If a level lacks the property,
            ' CallByName throws, the Catch below absorbs it, and the handler does nothing.
            Dim elasticObject As Object = Nothing

            If sender.GetType Is GetType(daltaDex.frmElastic) Then
                elasticObject = sender
            ElseIf CallByName(sender, StringTable.ReadString(114215), CallType.Get).GetType Is GetType(daltaDex.frmElastic) Then
                elasticObject = CallByName(sender, StringTable.ReadString(114215), CallType.Get)
            ElseIf CallByName(CallByName(sender, StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(114215), CallType.Get).GetType Is GetType(daltaDex.frmElastic) Then
                elasticObject = CallByName(CallByName(sender, StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(114215), CallType.Get)
            ElseIf CallByName(CallByName(CallByName(sender, StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(114215), CallType.Get).GetType Is GetType(daltaDex.frmElastic) Then
                elasticObject = CallByName(CallByName(CallByName(sender, StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(114215), CallType.Get)
            ElseIf CallByName(CallByName(CallByName(CallByName(sender, StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(114215), CallType.Get).GetType Is GetType(daltaDex.frmElastic) Then
                elasticObject = CallByName(CallByName(CallByName(CallByName(sender, StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(114215), CallType.Get)
            End If
            ' None of the five levels was a frmElastic, so there is no form to search.
            If elasticObject Is Nothing Then
                Exit Sub
            End If
            If elasticObject.GetType Is GetType(daltaDex.frmElastic) Then
                Dim elasticForm As daltaDex.frmElastic = elasticObject
                ' Unlike the other handlers, this one uses elements 2 and 3 of the array as the
                ' container and panel names.
                tabParameters = CallByName(CallByName(sender, StringTable.ReadString(814340), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986))
                Dim panel As System.Windows.Forms.Control
                ' The path is the form's control named by the string-table entry, then its child
                ' named tabParameters(2), then that child's first control, then the control named
                ' tabParameters(3). A missing name yields Nothing, and the resulting exception is
                ' caught below.
                panel = elasticForm.Controls(StringTable.ReadString(783426)).Controls(tabParameters(2)).Controls(0).Controls(tabParameters(3))
                ' BringToFront puts the panel on top of its siblings in the z-order, so filling
                ' the container then shows this panel over the others.
                panel.BringToFront()
                panel.Dock = Windows.Forms.DockStyle.Fill
                panel.Focus()
            End If
        Catch ex As Exception

        End Try
        Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new PictureEditorForm that shows the image of the PictureBox identified by the
    ''' sender's parameters. The preview is non-modal.
    ''' </summary>
    Public Shared Sub ShowPicturePreview(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim previewForm As New PictureEditorForm
            Dim sourcePicture As System.Windows.Forms.PictureBox
            Dim tabParameters(2) As String
            tabParameters = CallByName(CallByName(sender, StringTable.ReadString(814340), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986))
            Dim frm As daltaDex.frmElastic = ResolveForm(tabParameters(0))
            ' A topmost form would stay above the new non-topmost preview window, so the host form
            ' gives up that state first.
            frm.TopMost = False
            sourcePicture = frm.Controls(StringTable.ReadString(783426)).Controls(tabParameters(1)).Controls(0).Controls(tabParameters(2))
            previewForm.GPPicture.Image = sourcePicture.Image
            previewForm.Show()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Keeps a single notes form in DictionaryAddIn.CodeCustomerFormInstance and reuses it across
    ''' clicks. The form is recreated when it is Nothing or disposed. Element 3 of the parameters is
    ''' handed to it as _tableName before it is shown.
    ''' </summary>
    Public Shared Sub ShowNotesPanel(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim tabParameters(3) As String
            tabParameters = CallByName(CallByName(sender, StringTable.ReadString(814340), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986))
            '
            If DictionaryAddIn.CodeCustomerFormInstance Is Nothing Then
                DictionaryAddIn.CodeCustomerFormInstance = New CodeCustomerForm
            End If
            'the form has been disposed
            If DictionaryAddIn.CodeCustomerFormInstance.IsDisposed Then
                DictionaryAddIn.CodeCustomerFormInstance = Nothing
                DictionaryAddIn.CodeCustomerFormInstance = New CodeCustomerForm
            End If
            DictionaryAddIn.CodeCustomerFormInstance._tableName = tabParameters(3)
            DictionaryAddIn.CodeCustomerFormInstance.Show()
            DictionaryAddIn.CodeCustomerFormInstance.BringToFront()
        Catch ex As Exception
            ' Unlike the other handlers, this one reports failures to the user instead of ignoring
            ' them.
            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(818495), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' Removes the image from the PictureBox named by the sender's parameters.
    ''' </summary>
    Public Shared Sub ClearPicturePreview(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim previewForm As New PictureEditorForm
            Dim targetPicture As System.Windows.Forms.PictureBox
            '
            Dim tabParameters(2) As String
            tabParameters = CallByName(CallByName(sender, StringTable.ReadString(814340), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986))
            Dim frm As daltaDex.frmElastic = ResolveForm(tabParameters(0))

            ' The form is marked as changed before the control lookup, so the mark stays set even
            ' if the lookup then throws.
            DictionaryAddIn.MarkChangedByName(frm.Text)
            targetPicture = frm.Controls(StringTable.ReadString(783426)).Controls(tabParameters(1)).Controls(0).Controls(tabParameters(2))
            targetPicture.Image = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the rich text box's RTF into a modal EditorForm and, once the dialog closes, copies
    ''' the editor's RTF back, whatever the dialog result.
    ''' </summary>
    Public Shared Sub EditRichText(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim richText As daltaDex.advRichTextBox
        Dim tabParameters(2) As String
        '  
        Dim temppath As String = Path.GetTempPath()
        ' Created outside the Try so the Finally block can dispose it even when the parameter read
        ' or the control lookup fails.
        Dim fEditor As New EditorForm

        Try
            tabParameters = CallByName(CallByName(sender, StringTable.ReadString(814340), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986))
            Dim frm As daltaDex.frmElastic = ResolveForm(tabParameters(0))
            frm.TopMost = False
            richText = frm.Controls(StringTable.ReadString(783426)).Controls(tabParameters(1)).Controls(0).Controls(tabParameters(2))
            '
            Dim DlgBox As Boolean = Microsoft.Dexterity.Shell.DexGlobals.IsModalWindowOpen
            '
            fEditor.RichTextBox1.Rtf = richText.Rtf
            ' ShowDialog blocks until the editor closes, so the copy-back on the next line sees
            ' the user's final text.
            fEditor.ShowDialog()
            richText.Rtf = fEditor.RichTextBox1.Rtf
        Catch ec As Exception
        Finally
            fEditor.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Flips bold on the current selection and leaves the other style flags as they are. Both
    ''' Italic branches run the same code, so the outcome depends only on the bold state.
    ''' </summary>
    Public Shared Sub ToggleBold(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim richText As daltaDex.advRichTextBox
            Dim tabParameters(2) As String
            tabParameters = CallByName(CallByName(sender, StringTable.ReadString(814340), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986))
            Dim frm As daltaDex.frmElastic = ResolveForm(tabParameters(0))

            DictionaryAddIn.MarkChangedByName(frm.Text)
            '
            richText = frm.Controls(StringTable.ReadString(783426)).Controls(tabParameters(1)).Controls(0).Controls(tabParameters(2))
            '
            If richText.SelectionFont.Bold Then
                Select Case richText.SelectionFont.Italic
                    Case True
                        richText.SelectionFont = New Font(richText.SelectionFont, richText.SelectionFont.Style And Not FontStyle.Bold)
                    Case False
                        richText.SelectionFont = New Font(richText.SelectionFont, richText.SelectionFont.Style And Not FontStyle.Bold)
                End Select
            ElseIf Not richText.SelectionFont.Bold Then
                Select Case richText.SelectionFont.Italic
                    Case True
                        richText.SelectionFont = New Font(richText.SelectionFont, richText.SelectionFont.Style Or FontStyle.Bold)
                    Case False
                        richText.SelectionFont = New Font(richText.SelectionFont, richText.SelectionFont.Style Or FontStyle.Bold)
                End Select
            End If
            ' Returns keyboard focus to the text box after the menu or button click.
            richText.Focus()
        Catch ex As Exception
            ' Resets the VB Err object so no error state is left over from the swallowed
            ' exception.
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Toggles a yellow highlight on the selection. Yellow becomes Transparent, and any other
    ''' background color becomes Yellow.
    ''' </summary>
    Public Shared Sub ToggleHighlight(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim richText As daltaDex.advRichTextBox
            Dim tabParameters(2) As String
            tabParameters = CallByName(CallByName(sender, StringTable.ReadString(814340), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986))
            Dim frm As daltaDex.frmElastic = ResolveForm(tabParameters(0))

            ' As in ToggleBold, the form is marked changed before the edit is attempted.
            DictionaryAddIn.MarkChangedByName(frm.Text)
            '
            richText = frm.Controls(StringTable.ReadString(783426)).Controls(tabParameters(1)).Controls(0).Controls(tabParameters(2))
            '
            If richText.SelectionBackColor = Color.Yellow Then
                richText.SelectionBackColor = Color.Transparent
            Else
                richText.SelectionBackColor = Color.Yellow
            End If
            Dim focused As Boolean
            focused = richText.Focus()
        Catch ex As Exception
            Err.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a file, then appends it to the list view named by the sender's
    ''' parameters. The item shows the file's shell icon and name and stores the full path.
    ''' </summary>
    Public Shared Sub AddFileToList(ByVal sender As Object, ByVal e As System.EventArgs)
        '
        'List-view file icons
        '
        Try
            Dim tabParameters(2) As String
            Dim ImageList1 As New System.Windows.Forms.ImageList()

            tabParameters = CallByName(CallByName(sender, StringTable.ReadString(814340), CallType.Get), StringTable.ReadString(814316), CallType.Get, StringTable.ReadString(18986))
            Dim frm As daltaDex.frmElastic = ResolveForm(tabParameters(0))

            frm.TopMost = False
            '--------------------------------------------------------------------------------------------------------------------------------------------
            'List-view file icons
            FileList = DirectCast(frm.Controls(StringTable.ReadString(783426)).Controls(tabParameters(1)).Controls(0).Controls(tabParameters(2)), daltaDex.advListView)
            ' The shared FileIcons list is configured on every call and serves as both the small
            ' and the large image list, so all items draw from the same 25x25, 32-bit images.
            FileList.FileIcons.ImageSize = New System.Drawing.Size(25, 25)
            FileList.FileIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
            FileList.SmallImageList = FileList.FileIcons
            FileList.LargeImageList = FileList.FileIcons
            'file_icon
            Dim fileName As String
            Dim file_info As System.IO.FileInfo
            Dim shellInfo As New DictionaryAddIn.FileEntry
            Dim openfile As New System.Windows.Forms.OpenFileDialog()
            openfile.InitialDirectory = StringTable.ReadString(818566)
            openfile.Filter = StringTable.ReadString(11987)
            openfile.FilterIndex = 2
            openfile.RestoreDirectory = True

            ' The string fields are pre-filled with nulls to fixed lengths before the structure is
            ' passed to SHGetFileInfo.
            shellInfo.FullPath = New String(Chr(0), 260)
            shellInfo.ShortName = New String(Chr(0), 80)

            If openfile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                fileName = openfile.FileName
                file_info = New System.IO.FileInfo(fileName)
                ' The first call fills shellInfo.Handle, which is destroyed at once. The second
                ' call refills the same structure, and only that handle is wrapped as an Icon.
                Dim hICONS As IntPtr = DictionaryAddIn.SHGetFileInfo(fileName, 0, shellInfo, Marshal.SizeOf(shellInfo), 257)
                DictionaryAddIn.DestroyIcon(shellInfo.Handle)
                Dim hICONS32 As IntPtr = DictionaryAddIn.SHGetFileInfo(fileName, 0, shellInfo, Marshal.SizeOf(shellInfo), 256)

                ' The Icon is built from the handle and added to the image list before DestroyIcon
                ' runs, so the handle is still valid while it is used.
                Dim bmp As System.Drawing.Icon = Drawing.Icon.FromHandle(shellInfo.Handle)
                '
                FileList.FileIcons.Images.Add(bmp)
                DictionaryAddIn.DestroyIcon(shellInfo.Handle)
                ' The new icon is the last image. For example, with three images Count-1 gives
                ' index 2, which the new item uses. Its Tag holds the full path, while its text is
                ' just the file name.
                DictionaryAddIn.FileIconIndex = FileList.FileIcons.Images.Count() - 1
                FileList.Items.Add(file_info.Name(), DictionaryAddIn.FileIconIndex).Tag = fileName
                '
            End If
            openfile.Dispose()
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
