' A borderless popup list shows search hits and passes the chosen code back to the notifier's
' search box. The constructor wires double-click to the key handler, and Load builds a
' three-column details view and a keyed icon list. Enter copies the selected row's second column
' into txtSearchCode, then reruns the notifier's key-up handler.
Namespace App
Friend Class SearchResultsForm

    Public Sub New()
        InitializeComponent()
        ' Double-click has no Handles clause, so it is attached here and reuses the Enter path.
        AddHandler lstSearchList.DoubleClick, AddressOf lstSearchList_DoubleClick
    End Sub

    Private Sub lstSearchList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstSearchList.KeyUp
        ' With no row selected, SelectedItems(0) raises an error that is skipped, so the search
        ' text stays unchanged but the forward and Hide still run.
        On Error Resume Next

        ' Escape has KeyValue 27, so after hiding it also takes the below-32 branch further down.
        If e.KeyCode = Keys.Escape Then
            DictionaryAddIn.Notifier.txtSearchCode.Focus()
            DictionaryAddIn.Notifier.Focus()
            Me.Hide()
        End If
        If e.KeyCode = Keys.Return Then
            DictionaryAddIn.Notifier.txtSearchCode.Text = lstSearchList.SelectedItems(0).SubItems(1).Text
            DictionaryAddIn.Notifier.OnSearchCodeKeyUp(sender, e)
            Me.Hide()
        ElseIf e.KeyValue < 32 And Not (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right) Then
            DictionaryAddIn.Notifier.OnSearchCodeKeyUp(sender, e)
            DictionaryAddIn.Notifier.Focus()
            DictionaryAddIn.Notifier.txtSearchCode.Focus()
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>A double-click opens the code under the mouse, as Enter does for the selected row.</summary>
    Private Sub lstSearchList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        ' The click has already selected the row under the mouse, so the synthetic Enter acts on
        ' it.
        lstSearchList_KeyUp(sender, New KeyEventArgs(Keys.Return))
    End Sub

    Private Sub SearchResultsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = FormBorderStyle.None

        lstSearchList.View = View.Details
        lstSearchList.GridLines = True
        lstSearchList.FullRowSelect = True
        lstSearchList.HideSelection = False
        lstSearchList.MultiSelect = False
        lstSearchList.HeaderStyle = ColumnHeaderStyle.Nonclickable
        lstSearchList.BorderStyle = BorderStyle.FixedSingle
        ' Widths are 120, 210 and 60 pixels; the 210 column is index 1, which Enter copies.
        Dim ColA As ColumnHeader = lstSearchList.Columns.Add(StringTable.ReadString(4092104), 120)
        Dim ColB As ColumnHeader = lstSearchList.Columns.Add(StringTable.ReadString(4132005), 210)
        lstSearchList.Columns.Add(StringTable.ReadString(4132028), 60)
        ' Each image is stored under a string key taken from StringTable.
        SmallIconList.Images.Add(StringTable.ReadString(4132047), ImageResources.invoice_32)
        SmallIconList.Images.Add(StringTable.ReadString(4132062), ImageResources.MenuCodeSml)
        SmallIconList.Images.Add(StringTable.ReadString(4027267), ImageResources.stockage_48)
        SmallIconList.Images.Add(StringTable.ReadString(3656182), ImageResources.shopping_basket_32)
        SmallIconList.Images.Add(StringTable.ReadString(127665), ImageResources.woman_256)
        SmallIconList.Images.Add(StringTable.ReadString(127581), ImageResources.client_male_light_32)
        SmallIconList.Images.Add(StringTable.ReadString(2794618), ImageResources.card_file_32)
        SmallIconList.Images.Add(StringTable.ReadString(4132079), ImageResources.MasterSml)
        SmallIconList.Images.Add(StringTable.ReadString(2983281), ImageResources.folder_vectors_32)
        SmallIconList.Images.Add(StringTable.ReadString(127695), ImageResources.database_2_48)
        SmallIconList.Images.Add(StringTable.ReadString(4132092), ImageResources.iconTesting)

    End Sub

End Class
End Namespace
