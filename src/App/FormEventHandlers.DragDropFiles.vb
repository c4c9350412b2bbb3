' Adds dropped files to a file list on a frmElastic form and opens a FileViewPanel for a files or
' photo control. HandleDragEnter offers Copy only for a file-drop list or "FileContents" data, the
' two kinds HandleDrop reads. Dropped paths are listed directly with their shell icons, while raw
' contents are first written to a temp file and that file is listed. Controls are located from the
' sender's Tag, form name and panel name, and are stored in the shared fields FileList,
' Attachments and Preview.
Imports daltaDex
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace App
Partial Friend Class FormEventHandlers

#Region "Drag Drop"
    ''' <summary>
    ''' The sender is late-bound and must expose Tag, FormName, PanelName and Header. Any exception
    ''' is only written to Trace, so a drop that fails partway leaves the items added before the
    ''' failure.
    ''' </summary>
    Public Shared Sub HandleDrop(sender As Object, e As System.Windows.Forms.DragEventArgs)
        Try
            Dim filePath As String
            Dim droppedFile As FileInfo

            Dim shellInfo As New DictionaryAddIn.FileEntry
            Dim tagParts As String()
            ReDim tagParts(2)

            tagParts = sender.Tag.Split("|")
            Dim elasticForm As frmElastic = ResolveForm(sender.FormName)
            elasticForm.TopMost = False

            ' The path is pnlBody, then the panel named PanelName, then its first child, then the
            ' control named Header with every "^" removed, so "Doc^s" looks up "Docs". A missing
            ' name gives Nothing, and the next access throws.
            FileList = elasticForm.Controls("pnlBody").Controls(sender.PanelName).Controls(0).Controls(Replace(sender.Header, "^", ""))
            FileList.FileIcons.ImageSize = New Size(25, 25)
            FileList.FileIcons.ColorDepth = ColorDepth.Depth32Bit
            FileList.SmallImageList = FileList.FileIcons
            FileList.LargeImageList = FileList.FileIcons
            ' FullPath and ShortName are filled to 260 and 80 null characters so the structure
            ' carries fixed-length strings before SHGetFileInfo writes into it.
            shellInfo.FullPath = New String(Chr(0), 260)
            shellInfo.ShortName = New String(Chr(0), 80)
            If (e.Data.GetDataPresent(DataFormats.FileDrop, False) = True) Then

                Dim fileNames As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
                For Each droppedPath As String In fileNames
                    filePath = droppedPath
                    droppedFile = New FileInfo(filePath)
                    Dim ret As IntPtr
                    ' Both calls write into shellInfo, and only the handle left by the second call
                    ' becomes the icon.
                    ret = DictionaryAddIn.SHGetFileInfo(filePath, 0, shellInfo, Marshal.SizeOf(shellInfo), 257)
                    DictionaryAddIn.DestroyIcon(shellInfo.Handle)
                    ret = DictionaryAddIn.SHGetFileInfo(filePath, 0, shellInfo, Marshal.SizeOf(shellInfo), 256)
                    Dim fileIcon As System.Drawing.Icon = System.Drawing.Icon.FromHandle(shellInfo.Handle)
                    FileList.FileIcons.Images.Add(fileIcon)
                    DictionaryAddIn.DestroyIcon(shellInfo.Handle)
                    ' The new icon is the last image. With three images already present, it gets
                    ' index 3, and the item below uses that index.
                    DictionaryAddIn.si = FileList.FileIcons.Images.Count - 1
                    Dim listItem As ListViewItem
                    listItem = FileList.Items.Add(droppedFile.Name, DictionaryAddIn.si)
                    listItem.Tag = filePath
                Next
            ElseIf (e.Data.GetDataPresent("FileContents")) Then
                ' Only the first 512 bytes of the descriptor are read. The name runs from offset
                ' 76 to the first zero byte, with one character per byte, so it has to end inside
                ' that buffer.
                Dim descriptorStream As Stream = e.Data.GetData("FileGroupDescriptor"), bt As Byte(), sb As New StringBuilder("")
                ReDim bt(511)

                Dim bytesRead As Integer = descriptorStream.Read(bt, 0, 512)
                Dim i As Integer = 76
                While bt(i) <> 0
                    sb.Append(Convert.ToChar(bt(i)))
                    i += 1
                End While
                descriptorStream.Close()
                ' GetFileName drops any folder part, so "a\b.txt" becomes "b.txt" in the temp
                ' folder. FileMode.Create overwrites an earlier file of the same name.
                Dim tempPath As String = System.IO.Path.GetTempPath() + System.IO.Path.GetFileName(sb.ToString)
                Dim contentStream As MemoryStream = e.Data.GetData("FileContents", True)
                ReDim bt(contentStream.Length - 1)
                ' Rewinding the stream makes the read start at byte 0, and the buffer is sized to
                ' exactly the stream length.
                contentStream.Position = 0
                bytesRead = contentStream.Read(bt, 0, contentStream.Length)
                Dim fstream As New System.IO.FileStream(tempPath, IO.FileMode.Create)
                fstream.Write(bt, 0, bt.Length)
                fstream.Close()
                Dim tempFile As New FileInfo(tempPath)
                If tempFile.Exists Then
                    filePath = tempPath
                    Dim ret As IntPtr
                    ret = DictionaryAddIn.SHGetFileInfo(filePath, 0, shellInfo, Marshal.SizeOf(shellInfo), 257)
                    Dim fileIcon As System.Drawing.Icon = System.Drawing.Icon.FromHandle(shellInfo.Handle)
                    FileList.FileIcons.Images.Add(fileIcon)
                    DictionaryAddIn.DestroyIcon(shellInfo.Handle)
                    DictionaryAddIn.si = FileList.FileIcons.Images.Count - 1
                    Dim listItem As ListViewItem
                    listItem = FileList.Items.Add(tempFile.Name, DictionaryAddIn.si)
                    listItem.Tag = tempPath
                    ' The item's Tag keeps the temp path, and the file stays in the temp folder.
                Else
                    Trace.WriteLine("file does not exist")
                End If
            End If
        Catch ex As Exception
            Trace.WriteLine("ERROR:" + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Setting the effect to None refuses the drop, so HandleDrop only receives the two formats it
    ''' handles. Errors are ignored here.
    ''' </summary>
    Public Shared Sub HandleDragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs)
        Try
            If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
                e.Effect = DragDropEffects.Copy
            ElseIf (e.Data.GetDataPresent("FileContents")) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Shared Sub OpenFileView(sender As Object, e As System.EventArgs)
        Try
            Dim fileViewer As New FileViewPanel
            ' When Gold is False, the sender is unfocused and no viewer opens.
            If Not (DictionaryAddIn.Gold) Then
                sender.focused = False
                Exit Sub
            End If
            Dim tagParts As String()
            ReDim tagParts(2)
            ' The Tag holds "form|panel|control". Only part 0 is needed for an advFiles sender.
            tagParts = sender.Tag.Split("|")
            fileViewer.ExtensionFormName = tagParts(0)
            Dim elasticForm As frmElastic = ResolveForm(tagParts(0))
            elasticForm.TopMost = False
            ' An advFiles sender is scanned as FILES and becomes Attachments itself. Any other
            ' sender is scanned as PHOTO, with Preview found at pnlBody, then the panel named
            ' tagParts(1), then its first child, then the control named tagParts(2).
            If sender.GetType Is GetType(advFiles) Then
                fileViewer.ScanTarget = "FILES"
                Attachments = sender
            Else
                fileViewer.ScanTarget = "PHOTO"
                Preview = elasticForm.Controls("pnlBody").Controls(tagParts(1)).Controls(0).Controls(tagParts(2))
            End If
            ' The form is flagged as changed before the viewer is shown.
            DictionaryAddIn.MarkChangedByName(elasticForm.Text)
            elasticForm.lblChanged.Visible = True
            elasticForm.pChanged.Visible = True
            fileViewer.Show()
        Catch ex As Exception
            ' Clearing Gold makes later calls stop at the Gold check.
            DictionaryAddIn.Gold = False
            DictionaryAddIn.ShowMessage("ERROR:" + ex.Message, "Open Files", 0, 16, "", Nothing, "Error")
        End Try
    End Sub

#End Region

End Class
End Namespace
