Imports daltaDex
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace App
Partial Friend Class FormEventHandlers

#Region "Drag Drop"
    Public Shared Sub HandleDrop(sender As Object, e As System.Windows.Forms.DragEventArgs)
        Try
            Dim ch As String
            Dim fi As FileInfo

            Dim sh As New DictionaryAddIn.FileEntry
            Dim fn As String()
            ReDim fn(2)

            ' The drop handler reads only the form name, panel name and header from the sender's
            ' own members, not from this split.
            fn = sender.Tag.Split("|")
            Dim mdi As frmElastic = ResolveForm(sender.FormName)
            mdi.TopMost = False

            ' The list is found by path: the body panel, then the named panel, then its first
            ' child, then the control named by the header with every "^" removed.
            FileList = mdi.Controls("pnlBody").Controls(sender.PanelName).Controls(0).Controls(Replace(sender.Header, "^", ""))
            FileList.FileIcons.ImageSize = New Size(25, 25)
            FileList.FileIcons.ColorDepth = ColorDepth.Depth32Bit
            FileList.SmallImageList = FileList.FileIcons
            FileList.LargeImageList = FileList.FileIcons
            ' The path and name fields are filled to 260 and 80 characters before the shell calls
            ' write into the structure.
            sh.FullPath = New String(Chr(0), 260)
            sh.ShortName = New String(Chr(0), 80)
            If (e.Data.GetDataPresent(DataFormats.FileDrop, False) = True) Then

                Dim fileNames As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
                For Each Path As String In fileNames
                    ch = Path
                    fi = New FileInfo(ch)
                    Dim ret As IntPtr
                    ' Both calls write into sh, and only the handle left by the second call
                    ' becomes the icon.
                    ret = DictionaryAddIn.SHGetFileInfo(ch, 0, sh, Marshal.SizeOf(sh), 257)
                    DictionaryAddIn.DestroyIcon(sh.Handle)
                    ret = DictionaryAddIn.SHGetFileInfo(ch, 0, sh, Marshal.SizeOf(sh), 256)
                    Dim ic As System.Drawing.Icon = System.Drawing.Icon.FromHandle(sh.Handle)
                    FileList.FileIcons.Images.Add(ic)
                    DictionaryAddIn.DestroyIcon(sh.Handle)
                    ' si is the index of the icon just added (2 when three icons are loaded), and
                    ' the new item shows that image.
                    DictionaryAddIn.si = FileList.FileIcons.Images.Count - 1
                    Dim li As ListViewItem
                    li = FileList.Items.Add(fi.Name, DictionaryAddIn.si)
                    li.Tag = ch
                Next
            ElseIf (e.Data.GetDataPresent("FileContents")) Then
                Dim ms As Stream = e.Data.GetData("FileGroupDescriptor"), bt As Byte(), sb As New StringBuilder("")
                ReDim bt(511)

                ' The name is read as one character per byte, from offset 76 up to the first zero
                ' byte. With no zero byte before byte 512, the index runs past the buffer and the
                ' drop ends in the Catch.
                Dim l As Integer = ms.Read(bt, 0, 512)
                Dim i As Integer = 76
                While bt(i) <> 0
                    sb.Append(Convert.ToChar(bt(i)))
                    i += 1
                End While
                ms.Close()
                ' GetFileName drops any folder parts, so the file is written straight into the
                ' temp folder.
                Dim tp As String = System.IO.Path.GetTempPath() + System.IO.Path.GetFileName(sb.ToString)
                Dim mstream As MemoryStream = e.Data.GetData("FileContents", True)
                ReDim bt(mstream.Length - 1)
                mstream.Position = 0
                l = mstream.Read(bt, 0, mstream.Length)
                ' Create replaces an earlier temp file with the same name.
                Dim fstream As New System.IO.FileStream(tp, IO.FileMode.Create)
                fstream.Write(bt, 0, bt.Length)
                fstream.Close()
                Dim fil As New FileInfo(tp)
                If fil.Exists Then
                    ch = tp
                    Dim ret As IntPtr
                    ret = DictionaryAddIn.SHGetFileInfo(ch, 0, sh, Marshal.SizeOf(sh), 257)
                    Dim ic As System.Drawing.Icon = System.Drawing.Icon.FromHandle(sh.Handle)
                    FileList.FileIcons.Images.Add(ic)
                    DictionaryAddIn.DestroyIcon(sh.Handle)
                    DictionaryAddIn.si = FileList.FileIcons.Images.Count - 1
                    Dim li As ListViewItem
                    li = FileList.Items.Add(fil.Name, DictionaryAddIn.si)
                    li.Tag = tp
                    ' The item's Tag keeps the temp path, and the file stays in the temp folder.
                Else
                    Trace.WriteLine("file does not exist")
                End If
            End If
        Catch ex As Exception
            ' Files listed before a failure stay in the list, and the error is only traced.
            Trace.WriteLine("ERROR:" + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Copy is offered only for the two formats HandleDrop reads.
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
            Dim pd As New FileViewPanel
            If Not (DictionaryAddIn.Gold) Then
                sender.focused = False
                Exit Sub
            End If
            Dim fn As String()
            ReDim fn(2)
            ' Tag holds the form name, panel name and control name, in that order.
            fn = sender.Tag.Split("|")
            pd.changed = fn(0)
            Dim mdi As frmElastic = ResolveForm(fn(0))
            mdi.TopMost = False
            ' Only the exact advFiles type counts, so any other sender is treated as the photo.
            If sender.GetType Is GetType(advFiles) Then
                pd.fld = "FILES"
                Attachments = sender
            Else
                pd.fld = "PHOTO"
                Preview = mdi.Controls("pnlBody").Controls(fn(1)).Controls(0).Controls(fn(2))
            End If
            ' The record is marked changed as soon as the viewer opens, before anything is edited.
            DictionaryAddIn.MarkChangedByName(mdi.Text)
            mdi.lblChanged.Visible = True
            mdi.pChanged.Visible = True
            pd.Show()
        Catch ex As Exception
            ' Clearing Gold makes later calls return at the check above.
            DictionaryAddIn.Gold = False
            DictionaryAddIn.ShowMessage("ERROR:" + ex.Message, "Open Files", 0, 16, "", Nothing, "Error")
        End Try
    End Sub

#End Region

End Class
End Namespace
