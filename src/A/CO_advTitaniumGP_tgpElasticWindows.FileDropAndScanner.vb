' Adds files dropped onto an extended window's list view to that list, and opens the scanner form
' for a picture box. DragEnter accepts either plain file paths or the FileGroupDescriptor format.
' DragDrop then adds one list item per dropped path, or for a descriptor it first writes the
' dropped contents to a file in the OS temp folder and lists that file. Each new item gets a shell
' icon appended to the list view's FileIcons image list, and its Tag holds the full path. Both
' handlers find their target control by walking the form's SCROLL container, using names taken
' from the sender, and keep it in the shared CO_TempListView or CO_TempPicBox.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ' Used for New File Upload

    Public Shared Sub CO_FileDrop_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs)

        Dim TempForm As Microsoft.Dexterity.Shell.DexUIForm
        Dim TempFile As System.IO.FileInfo
        Dim TempListViewItem As ListViewItem
        Dim TempIcon As System.Drawing.Icon
        Dim TempFileInfo As New CO_advTitaniumGP_TitaniumGP.CO_SHFILEINFO
        Dim FileArray As String() = Nothing
        Dim TempFileString As String
        Dim TempHndl As IntPtr
        Dim TempHndl2 As IntPtr
        Dim TempFileName As String
        Dim fArray() As String
        Dim CO_fileBuf() As Byte
        Dim ReadIon() As Byte
        Dim ret As StringBuilder
        Dim fs As FileStream
        Dim x As Integer
        Dim s As MemoryStream
        Dim basePath As String
        Dim IFile As FileInfo
        Dim fullname As String
        Dim st As System.IO.Stream

        Try

            fArray = sender.Text.Split("|")

            ' The sender's Tag names the owning form, and its AccessibleName and name (with "ctl"
            ' removed) lead to the list view inside the SCROLL container.
            TempForm = CO_GetExtForm(sender.Tag)
            TempForm.TopMost = False
            'Patch-Fix to get to the listview
            CO_TempListView = TempForm.Controls("SCROLL").Controls.Item(sender.AccessibleName).Controls(0).Controls(Replace(sender.name, "ctl", ""))

            ' Both views share FileIcons, so each icon index stored on an item refers to this one
            ' image list.
            CO_TempListView.FileIcons.ImageSize = New System.Drawing.Size(16, 16)
            CO_TempListView.FileIcons.ColorDepth = ColorDepth.Depth32Bit
            CO_TempListView.SmallImageList = CO_TempListView.FileIcons
            CO_TempListView.LargeImageList = CO_TempListView.FileIcons

            ' SHGetFileInfo writes into these fixed buffers of 256 and 80 null characters; the
            ' same structure is reused for every dropped file.
            TempFileInfo.CO_szDisplayName = New String(Chr(0), 256)
            TempFileInfo.CO_szTypeName = New String(Chr(0), 80)

            If e.Data.GetDataPresent(DataFormats.FileDrop, True) Then

                FileArray = CType(e.Data.GetData(DataFormats.FileDrop), String())

                For Each TempFileString In FileArray
                    ' Loop Through The Files And Create A New Listview Item

                    TempFileName = TempFileString
                    TempFile = New FileInfo(TempFileName)

                    ' The first call requests the display name; the second requests the icon,
                    ' whose handle comes back in CO_hIcon.
                    TempHndl = CO_advTitaniumGP_TitaniumGP.CO_SHGetFileInfo(TempFileName, 0, TempFileInfo, Marshal.SizeOf(TempFileInfo), CO_advTitaniumGP_TitaniumGP.CO_SHGFI.CO_SHGFI_DISPLAYNAME)
                    TempHndl2 = CO_advTitaniumGP_TitaniumGP.CO_SHGetFileInfo(TempFileName, 0, TempFileInfo, Marshal.SizeOf(TempFileInfo), CO_advTitaniumGP_TitaniumGP.CO_SHGFI.CO_SHGFI_ICON)

                    ' CO_DestroyIcon releases the native handle only after the image list has
                    ' taken the icon, so these lines must stay in this order.
                    TempIcon = System.Drawing.Icon.FromHandle(TempFileInfo.CO_hIcon)
                    CO_TempListView.FileIcons.Images.Add(TempIcon)
                    CO_DestroyIcon(TempFileInfo.CO_hIcon)
                    ' The new icon is always the last image, so with 3 images the item uses index
                    ' 2.
                    CO_advTitaniumGP_TitaniumGP.CO_IconIndex = (CO_TempListView.FileIcons.Images.Count - 1)
                    TempListViewItem = CO_TempListView.Items.Add(TempFile.Name, CO_advTitaniumGP_TitaniumGP.CO_IconIndex)

                    ' The Tag keeps the full source path, because the item text is only the file
                    ' name.
                    TempListViewItem.Tag = TempFileName

                Next

            Else

                ' Without plain paths, a FileGroupDescriptor drop carries a name block and a
                ' separate FileContents stream.
                If (e.Data.GetDataPresent("FileGroupDescriptor")) Then
                    'Get the stream 
                    st = e.Data.GetData("FileGroupDescriptor")
                    ReadIon = New Byte(511) {}

                    'Read the stream into array 
                    st.Read(ReadIon, 0, 512)

                    ret = New StringBuilder("")

                    ' Each byte from offset 76 is taken as one character until the first zero
                    ' byte, which gives the dropped file's name.
                    x = 76
                    While ReadIon(x) <> 0
                        ret.Append(Convert.ToChar(ReadIon(x)))
                        x = x + 1
                    End While

                    st.Close()

                    'Set the base path to OS temp folder 
                    basePath = Path.GetTempPath()

                    'Concatenate base path with file name 
                    fullname = Path.GetFullPath(Path.Combine(basePath, Path.GetFileName(ret.ToString())))

                    ' GetFileName has already dropped any folder part, so a name such as
                    ' "..\a.txt" becomes "a.txt"; this check also stops the handler unless the
                    ' resolved folder equals the temp folder.
                    If Not String.Equals(Path.GetDirectoryName(fullname).TrimEnd(Path.DirectorySeparatorChar), Path.GetFullPath(basePath).TrimEnd(Path.DirectorySeparatorChar), StringComparison.OrdinalIgnoreCase) Then
                        System.Diagnostics.Trace.WriteLine("Unable to extract file.")
                        Exit Sub
                    End If

                    'Get the file contents stream 
                    s = e.Data.GetData("FileContents", True)

                    'Size our array accordingly 
                    CO_fileBuf = New Byte(s.Length - 1) {}

                    ' The stream is rewound so the read starts at its first byte and fills the
                    ' whole buffer.
                    s.Position = 0

                    'Read the stream into array 
                    s.Read(CO_fileBuf, 0, s.Length)

                    'Create a new file stream using the full path 
                    fs = New FileStream(fullname, FileMode.Create)

                    'Write the contents to the file 
                    fs.Write(CO_fileBuf, 0, CO_fileBuf.Length)

                    'Close the file stream.  At this point the file is created 
                    fs.Close()

                    'Instantiate a new fileinfo object, so we can interogate the file 
                    IFile = New FileInfo(fullname)

                    'See if the file exists 
                    If IFile.Exists = True Then
                        ' This repeats the icon steps above for the temp-folder file, requesting
                        ' only the icon.
                        TempFileName = fullname
                        TempHndl = CO_advTitaniumGP_TitaniumGP.CO_SHGetFileInfo(TempFileName, 0, TempFileInfo, Marshal.SizeOf(TempFileInfo), CO_advTitaniumGP_TitaniumGP.CO_SHGFI.CO_SHGFI_ICON)
                        TempIcon = System.Drawing.Icon.FromHandle(TempFileInfo.CO_hIcon)
                        CO_TempListView.FileIcons.Images.Add(TempIcon)
                        CO_DestroyIcon(TempFileInfo.CO_hIcon)
                        CO_advTitaniumGP_TitaniumGP.CO_IconIndex = (CO_TempListView.FileIcons.Images.Count - 1)
                        TempListViewItem = CO_TempListView.Items.Add(IFile.Name, CO_advTitaniumGP_TitaniumGP.CO_IconIndex)
                        TempListViewItem.Tag = fullname
                    Else

                        System.Diagnostics.Trace.WriteLine("Unable to extract file.")

                    End If

                End If

            End If

        Catch oe As Exception

            ' Any failure is only traced; files added before the error stay in the list.
            Trace.WriteLine("CO_FileDrop_DragDrop :" & oe.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Both drop formats show a copy cursor, and anything else shows none, so DragDrop is only
    ''' offered data it can handle.
    ''' </summary>
    Public Shared Sub CO_FileDrop_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs)

        Dim oe As Exception

        Try

            If e.Data.GetDataPresent(DataFormats.FileDrop) Then

                e.Effect = DragDropEffects.Copy

            ElseIf (e.Data.GetDataPresent("FileGroupDescriptor")) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If

        Catch oe
        End Try

    End Sub

    ''' <summary>
    ''' The button's Text holds form, container, caller and picture box names separated by "|", used
    ''' as indices 0 to 3.
    ''' </summary>
    Public Shared Sub CO_btnPicScanner_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim CurrentOpenPicture As CO_advTitaniumGP_frmElastic
        Dim FrmScan As CO_advTitaniumGP_frmScan
        Dim FormArray() As String
        Dim oex As Exception

        Try
            'Check if a Scanner is available, we skip the rest of the call
            FrmScan = New CO_advTitaniumGP_frmScan

            ' With no scanner, the button is disabled and nothing else runs.
            If CO_advTitaniumGP_TitaniumGP.CO_ScannerAvailable = False Then
                sender.Enabled = False
                Exit Sub
            End If

            ReDim FormArray(3)
            FormArray = sender.Text.Split("|")

            FrmScan.CO_CalledFrom = FormArray(2)

            CurrentOpenPicture = CO_GetExtForm(FormArray(0))
            CurrentOpenPicture.TopMost = False
            ' The picture box found here is kept in CO_TempPicBox, so the scan form has a target
            ' to work with.
            CO_TempPicBox = CType(CurrentOpenPicture.Controls.Item("SCROLL").Controls.Item(FormArray(1)).Controls.Item(0).Controls.Item(FormArray(3)), PictureBox)

            CO_advTitaniumGP_TitaniumGP.CO_ChangeWindowStatus(CurrentOpenPicture.Text)
            CurrentOpenPicture.CO_lblChanged.Visible = True    'Set CO_lblChanged Visible as True
            FrmScan.Show()

        Catch oex
            ' A failure marks the scanner unavailable, so the next click disables the button.
            CO_advTitaniumGP_TitaniumGP.CO_ScannerAvailable = False
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Load Picture :" & oex.Message, "Error Load Picture", 1)

        End Try

    End Sub


End Class
End Namespace
