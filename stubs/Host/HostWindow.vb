' Part of the host start stand-in: the host's one window. It lists the menu items the add-ins registered
' (HostRegistry.MenuItems; running one calls its handler) and the host forms they hooked or gave a menu item
' (HostRegistry.Forms; opening one shows its windows' fields in a HostFormView), and a log of the start.
Imports Microsoft.Dexterity.Bridge

Namespace Host

    Public Class HostWindow
        Inherits Form

        Private ReadOnly lstMenu As New ListBox()
        Private ReadOnly lstForms As New ListBox()
        Private ReadOnly txtLog As New TextBox()

        Public Sub New()
            Text = "Host - " & HostSettings.Value("CompanyName") & " (" & HostSettings.Value("IntercompanyId") & "), user " & HostSettings.Value("UserId")
            Size = New Size(900, 600)
            StartPosition = FormStartPosition.CenterScreen

            Dim btnRun As New Button() With {.Text = "Run", .Dock = DockStyle.Bottom}
            Dim btnOpen As New Button() With {.Text = "Open", .Dock = DockStyle.Bottom}
            Dim btnRefresh As New Button() With {.Text = "Refresh lists", .Dock = DockStyle.Bottom}
            For Each lst In {lstMenu, lstForms}
                lst.Dock = DockStyle.Fill
                lst.IntegralHeight = False
            Next
            AddHandler btnRun.Click, Sub() RunMenuItem()
            AddHandler lstMenu.DoubleClick, Sub() RunMenuItem()
            AddHandler btnOpen.Click, Sub() OpenHostForm()
            AddHandler lstForms.DoubleClick, Sub() OpenHostForm()
            AddHandler btnRefresh.Click, Sub() RefreshLists()

            Dim grpMenu As New GroupBox() With {.Text = "Menu items", .Dock = DockStyle.Fill}
            grpMenu.Controls.Add(lstMenu)
            grpMenu.Controls.Add(btnRun)
            Dim grpForms As New GroupBox() With {.Text = "Host forms (hooked, or with a menu item)", .Dock = DockStyle.Fill}
            grpForms.Controls.Add(lstForms)
            grpForms.Controls.Add(btnOpen)

            Dim split As New SplitContainer() With {.Dock = DockStyle.Fill}
            split.Panel1.Controls.Add(grpMenu)
            split.Panel2.Controls.Add(grpForms)

            txtLog.Multiline = True
            txtLog.ReadOnly = True
            txtLog.ScrollBars = ScrollBars.Both
            txtLog.WordWrap = False
            txtLog.Dock = DockStyle.Bottom
            txtLog.Height = 160

            Controls.Add(split)
            Controls.Add(btnRefresh)
            Controls.Add(txtLog)
        End Sub

        Public Sub Log(ByVal line As String)
            Console.Error.WriteLine("[host] " & line)
            txtLog.AppendText(line.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf) & vbCrLf)
        End Sub

        Public Sub RefreshLists()
            lstMenu.Items.Clear()
            For Each item In HostRegistry.MenuItems.ToList()
                lstMenu.Items.Add(New Entry(Of HostMenuItem)(item, item.FormName & "  >  " & item.Caption))
            Next
            lstForms.Items.Clear()
            For Each f In HostRegistry.Forms.ToList()
                If HostRegistry.IsHooked(f) OrElse HostRegistry.MenuItems.Any(Function(m) m.Form Is f) Then lstForms.Items.Add(New Entry(Of DictionaryForm)(f, f.Name))
            Next
        End Sub

        Private Sub RunMenuItem()
            Dim entry = TryCast(lstMenu.SelectedItem, Entry(Of HostMenuItem))
            If entry Is Nothing Then Return
            Log("Menu: " & entry.Text)
            entry.Item.Run()
            RefreshLists()
        End Sub

        Private Sub OpenHostForm()
            Dim entry = TryCast(lstForms.SelectedItem, Entry(Of DictionaryForm))
            If entry Is Nothing Then Return
            Log("Open form: " & entry.Text)
            Dim view As New HostFormView(entry.Item)
            AddHandler view.FormClosed, Sub() RefreshLists()
            view.Show(Me)
        End Sub

        ''' <summary>A list entry: the object and the text shown for it.</summary>
        Private Class Entry(Of T)
            Public ReadOnly Item As T
            Public ReadOnly Text As String
            Public Sub New(ByVal item As T, ByVal text As String)
                Me.Item = item
                Me.Text = text
            End Sub
            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

    End Class

End Namespace
