Namespace daltaDex
''' <summary>
''' The files tab of an extension window: a list (nListView) of the files attached to the host
''' record, with a tool bar. The control keeps no files itself: each button raises an event that
''' the add-in handles (save the file to the database, open it, delete it ...). The Key1..Key6,
''' GPWindowName/GPWindowKey and GPTarget values name the host record the files belong to.
''' </summary>
Public Class advFiles
    Inherits System.Windows.Forms.UserControl

    ''' <summary>Raised for each file added; sender is its ListViewItem (Tag = the file's path).</summary>
    Public Event advAddFile As EventHandler
    ''' <summary>The next events pass the selected items (a SelectedListViewItemCollection) as sender.</summary>
    Public Event advOpenFile As EventHandler
    Public Event advSaveAs As EventHandler
    Public Event advRenameFile As EventHandler
    Public Event advDeleteFile As EventHandler
    Public Event advCategory As EventHandler
    Public Event advFileInfo As EventHandler
    ''' <summary>These pass the control itself.</summary>
    Public Event advFillWindow As EventHandler
    Public Event advDontFillWindow As EventHandler
    Public Event advScanner As EventHandler

    Public WithEvents nListView As New advListView()
    Private ReadOnly _toolBar As New System.Windows.Forms.ToolStrip()
    Public ReadOnly btnScanner As New System.Windows.Forms.ToolStripButton("Scan")
    Private _filled As Boolean

    Public Property Key1 As String = ""
    Public Property Key2 As String = ""
    Public Property Key3 As String = ""
    Public Property Key4 As String = ""
    Public Property Key5 As String = ""
    Public Property Key6 As String = ""
    Public Property GPWindowName As String = ""
    Public Property GPWindowKey As String = ""
    Public Property GPTarget As String = ""
    Public Property SQLScript As String = ""
    Public Property HasExtraFields As Boolean
    Public Property MainForm As Boolean

    Public Sub New()
        MyBase.New()
        nListView.View = System.Windows.Forms.View.Details
        nListView.FullRowSelect = True
        nListView.AllowDrop = True
        nListView.Dock = System.Windows.Forms.DockStyle.Fill
        ' The record id comes first; the add-in finds the id and description columns by their keys.
        For Each caption As String In New String() {"ID", "Name", "Type", "User", "Date", "Size", "Description", "Category", "Modified"}
            Dim key As String = caption
            If caption = "ID" Then key = App.StringTable.ReadString(11207)
            If caption = "Description" Then key = App.StringTable.ReadString(11060)
            nListView.Columns.Add(key, caption, If(caption = "ID", 0, 100))
        Next
        _toolBar.Dock = System.Windows.Forms.DockStyle.Top
        AddButton("Add", AddressOf OnAddClick)
        AddButton("Open", Sub() RaiseEvent advOpenFile(nListView.SelectedItems, EventArgs.Empty))
        AddButton("Save as", Sub() RaiseEvent advSaveAs(nListView.SelectedItems, EventArgs.Empty))
        AddButton("Rename", Sub() RaiseEvent advRenameFile(nListView.SelectedItems, EventArgs.Empty))
        AddButton("Delete", Sub() RaiseEvent advDeleteFile(nListView.SelectedItems, EventArgs.Empty))
        AddButton("Category", Sub() RaiseEvent advCategory(nListView.SelectedItems, EventArgs.Empty))
        AddButton("Info", Sub() RaiseEvent advFileInfo(nListView.SelectedItems, EventArgs.Empty))
        AddButton("Fill", AddressOf OnFillClick)
        AddHandler btnScanner.Click, Sub() RaiseEvent advScanner(btnScanner, EventArgs.Empty)
        _toolBar.Items.Add(btnScanner)
        Me.Controls.Add(nListView)
        Me.Controls.Add(_toolBar)
    End Sub

    Private Sub AddButton(ByVal caption As String, ByVal handler As EventHandler)
        Dim button As New System.Windows.Forms.ToolStripButton(caption)
        AddHandler button.Click, handler
        _toolBar.Items.Add(button)
    End Sub

    Private Sub OnAddClick(ByVal sender As Object, ByVal e As EventArgs)
        Using dialog As New System.Windows.Forms.OpenFileDialog()
            dialog.Multiselect = True
            If dialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                For Each path As String In dialog.FileNames
                    AddFile(path, Nothing)
                Next
            End If
        End Using
    End Sub

    Private Sub OnFillClick(ByVal sender As Object, ByVal e As EventArgs)
        _filled = Not _filled
        If _filled Then
            RaiseEvent advFillWindow(Me, EventArgs.Empty)
        Else
            RaiseEvent advDontFillWindow(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub nListView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles nListView.DragEnter
        If e.Data.GetDataPresent(System.Windows.Forms.DataFormats.FileDrop) Then e.Effect = System.Windows.Forms.DragDropEffects.Copy
    End Sub

    Private Sub nListView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles nListView.DragDrop
        Dim paths() As String = TryCast(e.Data.GetData(System.Windows.Forms.DataFormats.FileDrop), String())
        If paths Is Nothing Then Exit Sub
        For Each path As String In paths
            AddFile(path, Nothing)
        Next
    End Sub

    Private Sub nListView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles nListView.DoubleClick
        If nListView.SelectedItems.Count > 0 Then RaiseEvent advOpenFile(nListView.SelectedItems, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Lists a file from disk (name, type, user, date, size) and raises advAddFile with its item,
    ''' whose Tag is the path, so the add-in can store it. A path that doesn't exist adds nothing.
    ''' </summary>
    Public Function AddFile(ByVal path As String, ByVal icon As Image) As System.Windows.Forms.ListViewItem
        If Not System.IO.File.Exists(path) Then Return Nothing
        Dim info As New System.IO.FileInfo(path)
        Dim item As System.Windows.Forms.ListViewItem = NewItem("", info.Name, "", CInt(Math.Min(info.Length, Integer.MaxValue)), "", info.CreationTime, info.LastWriteTime, Environment.UserName, icon)
        item.Tag = path
        RaiseEvent advAddFile(item, EventArgs.Empty)
        Return item
    End Function

    ''' <summary>
    ''' Lists a file stored in the database under record id; data is its thumbnail or content and
    ''' iconData its icon, as image bytes (either may be Nothing). The item's Tag is storedAs.
    ''' </summary>
    Public Function LoadFile(ByVal fileName As String, ByVal description As String, ByVal fileSize As Integer, ByVal category As String, ByVal created As Date, ByVal modified As Date, ByVal userId As String, ByVal storedAs As String, ByVal data As Byte(), ByVal iconData As Byte(), ByVal id As Integer) As System.Windows.Forms.ListViewItem
        Dim icon As Image = Nothing
        For Each bytes As Byte() In New Byte()() {iconData, data}
            If icon Is Nothing AndAlso bytes IsNot Nothing AndAlso bytes.Length > 0 Then
                Try
                    icon = Image.FromStream(New System.IO.MemoryStream(bytes))
                Catch ex As ArgumentException
                End Try
            End If
        Next
        Dim item As System.Windows.Forms.ListViewItem = NewItem(id.ToString(), fileName, description, fileSize, category, created, modified, userId, icon)
        item.Tag = storedAs
        Return item
    End Function

    ''' <summary>
    ''' The item's columns: record id (its text), name, type (the name's extension), user, date,
    ''' size, description, category, modified.
    ''' </summary>
    Private Function NewItem(ByVal id As String, ByVal fileName As String, ByVal description As String, ByVal fileSize As Integer, ByVal category As String, ByVal created As Date, ByVal modified As Date, ByVal userId As String, ByVal icon As Image) As System.Windows.Forms.ListViewItem
        Dim item As New System.Windows.Forms.ListViewItem(id)
        item.Name = fileName
        Dim fileType As String = System.IO.Path.GetExtension(fileName).TrimStart("."c).ToUpperInvariant()
        If fileType = "" Then fileType = "FILE"
        Dim values() As String = {fileName, fileType, userId, created.ToShortDateString(), fileSize.ToString(), description, category, modified.ToString()}
        For i As Integer = 0 To values.Length - 1
            item.SubItems.Add(values(i)).Name = nListView.Columns(i + 1).Name
        Next
        If icon IsNot Nothing Then
            nListView.FileIcons.Images.Add(icon)
            item.ImageIndex = nListView.FileIcons.Images.Count - 1
        End If
        nListView.Items.Add(item)
        Return item
    End Function

    Public Sub Clear()
        nListView.Items.Clear()
        nListView.FileIcons.Images.Clear()
    End Sub

End Class
End Namespace
