Namespace daltaDex
Public Class frmElastic
    Public ParentHwnd As IntPtr
    Public pCounter As Integer
    Public pScreenTitle As String
    Public pInquiryTitle As String
    Public SystemWindow As String
    Public GPLinkText As String = ""
    Public ElasticWidth As Integer
    Public ElasticDisconnected As Boolean = False
    Public WindowOffset As Integer = 0
    Public ilFileIcons As New ImageList()
    Public ElasticStatus As String = ""
    Public InDockmode As Boolean
    Public ElasticMenu As New ContextMenuStrip
    Public HasUnsavedChanges As Boolean = False
    Public ElasticName As New ArrayList
    Public SQLObjectName As New ArrayList
    Public SQLObjectType As New ArrayList
    Public SQLObjectKeys As New ArrayList
    Public GPTable1 As String = ""
    Public GPTable2 As String = ""
    Public InSystemDB As Boolean = False
    Public ErrorLoading As Boolean = True
    Public ActivationMode As Boolean = False
    Public AutoLoad As Boolean = False
    Public ElasticErrorMessages As String = ""
    Public KeyName1 As String = ""
    Public KeyName2 As String = ""
    Public KeyName3 As String = ""
    Public KeyName4 As String = ""
    Public KeyName5 As String = ""
    Public KeyName6 As String = ""
    Public KeyName7 As String = ""
    Public KeyName8 As String = ""
    Public Key1 As String = ""
    Public Key2 As String = ""
    Public Key3 As String = ""
    Public Key4 As String = ""
    Public Key5 As String = ""
    Public Key6 As String = ""
    Public Key7 As String = ""
    Public Key8 As String = ""
    Public CurrentKey1 As String = ""
    Public CurrentKey2 As String = ""
    Public CurrentKey3 As String = ""
    Public CurrentKey4 As String = ""
    Public CurrentKey5 As String = ""
    Public CurrentKey6 As String = ""
    Public CurrentKey7 As String = ""
    Public CurrentKey8 As String = ""

    Public CurPosLeft As Integer = 0
    Public CurPosTop As Integer = 0
    Public CurPosWidth As Integer = 0
    Public CurPosHeight As Integer = 0
    Public AdjLeft As Integer = 0
    Public AdjTop As Integer = 0
    Public AdjWidth As Integer = 0
    Public AdjHeight As Integer = 0

    Private pClipboard As App.ClipboardHelper
    Private pJmpWinInfo As App.DictionaryAddIn.WindowBounds
    Private pMyWinInfo As App.DictionaryAddIn.WindowBounds
    Private pParentWinInfo As App.DictionaryAddIn.WindowBounds

    Private Delta_X As Integer = 8
    Private Delta_Y As Integer = 31

    Public Declare Function SetWindowPos Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As UInteger) As Long

    Public Sub New()
        InitializeComponent()
        Dim VelveTiaIcons As New ImageList()
        VelveTiaIcons.Images.Add(App.StringTable.ReadString(3926571), App.ImageResources.AlertIconRedSml)

        ' Enumerate all the images in the resource file:
        Dim images As Object = App.ImageResources.ResourceManager.GetResourceSet(Globalization.CultureInfo.CurrentCulture, False, True)
        Dim entry As DictionaryEntry

        For Each entry In images
            If (entry.Value.GetType() Is GetType(System.Drawing.Image) _
            Or entry.Value.GetType() Is GetType(System.Drawing.Bitmap)) AndAlso _
            entry.Key.ToString().Contains("TenTecIcon") Then
                VelveTiaIcons.Images.Add(entry.Key.ToString().Trim(), entry.Value)
            End If
        Next
        advTabControl.ImageList = VelveTiaIcons

        tmrBlink.Interval = 500
        On Error Resume Next
        tmrBlink.Enabled = False
        On Error GoTo 0

        ilFileIcons.ImageSize = New Size(25, 25)
        ilFileIcons.ColorDepth = ColorDepth.Depth32Bit

    End Sub

    Public Sub ReleaseFocus()
        pCounter = 101
        tmrWindows.Interval = 1500
    End Sub
    Public Function OrganizeWindows() As Object
        If ElasticDisconnected = True Then
            Return True
        End If
        Try
            Dim windowName As New System.Text.StringBuilder(256)
            Dim foregroundHwnd As IntPtr = App.DictionaryAddIn.GetForegroundWindow()
            Dim result As Integer = 0
            If foregroundHwnd = ParentHwnd Or foregroundHwnd = MyBase.Handle Then
                If Not (MyBase.TopMost) Then
                    result = 1 ' Not Topmost
                End If
            Else
                result = 1
            End If

            Return result
        Catch ex As Exception
            ElasticErrorMessages = ElasticErrorMessages & App.StringTable.ReadString(3924495) & ex.Message & ControlChars.NewLine
            Return False
        End Try

    End Function

    Private Sub tmrWindows_Tick(sender As Object, e As EventArgs) Handles tmrWindows.Tick
        Dim stopping = App.DictionaryAddIn.IsStopping
    End Sub

    Private Sub frmElastic_ResizeBegin(sender As Object, e As EventArgs) Handles advTabControl.DragLeave
        Try

            tmrWindows.Enabled = False
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.Visible = True

        Catch ex As Exception
            ElasticErrorMessages = ElasticErrorMessages & "frmElastic-ResizeBegin: " & ex.Message & ControlChars.NewLine
            CollapseAllMenus()
        End Try
    End Sub

    Private Sub frmElastic_DragEnter(sender As Object, e As DragEventArgs) Handles advTabControl.DragOver
        Try

            tmrWindows.Enabled = False
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.Visible = True

        Catch ex As Exception
            ElasticErrorMessages = ElasticErrorMessages & App.StringTable.ReadString(3924549) & ex.Message & ControlChars.NewLine
            CollapseAllMenus()
        End Try
    End Sub

    Private Sub pDisconnect_Click(sender As Object, e As EventArgs) Handles pDisconnect.Click
        Try
            App.DictionaryAddIn.IsReloading = False
            If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then

                Me.lElasticStatus.Text = ""
                Me.btnConfig.Visible = False
                Me.btnDetails.Visible = False
                Me.btnGrid.Visible = False
                Me.btnEdit.Visible = False
                Me.btnDelete.Visible = False
                Me.lstSpecs.Visible = False
                Me.advTabControl.Top = 0
                App.FormEventHandlers.ShowDockedWindow(Replace(Me.Text, App.StringTable.ReadString(110276), ""), Me)
                ElasticDisconnected = False
                Me.ShowInTaskbar = False
                tmrWindows.Interval = 1500

                tmrWindows.Enabled = True
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

                Me.advTabControl.Height = Me.Height - 22

                Me.Visible = True

                Me.pDisconnect.Image = App.ImageResources.Field_Expansion
            Else
                lElasticStatus.Text = "Version " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()

                App.FormEventHandlers.RefreshElasticWindow(Replace(Me.Text, App.StringTable.ReadString(110276), ""), Me)
                Me.btnConfig.Visible = True
                Me.btnDetails.Visible = True
                Me.btnGrid.Visible = True
                Me.btnEdit.Visible = True
                Me.btnDelete.Visible = True
                Me.lstSpecs.Visible = False

                Me.Height = Me.Height + 20
                Me.advTabControl.Top = 80
                Me.advTabControl.Height = Me.Height - 100

                ElasticDisconnected = True
                Me.ShowInTaskbar = True

                tmrWindows.Enabled = False
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                Me.Icon = App.ImageResources.TGP24x24
                Me.Width = 450
                Me.Visible = True

                Me.pDisconnect.Image = App.ImageResources.Field_Reconnect
            End If
            App.DictionaryAddIn.IsReloading = True
            Me.pDisconnect.Visible = False
            Exit Sub
        Catch ex As Exception
            ElasticErrorMessages = ElasticErrorMessages & App.StringTable.ReadString(3924495) & ex.Message & ControlChars.NewLine
            CollapseAllMenus()
        End Try
    End Sub
    Private Sub frmElastic_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
        Try

            App.DictionaryAddIn.IsReloading = False
            If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then

                Me.lElasticStatus.Text = ""
                Me.btnConfig.Visible = False
                Me.btnDetails.Visible = False
                Me.btnGrid.Visible = False
                Me.btnEdit.Visible = False
                Me.btnDelete.Visible = False
                Me.lstSpecs.Visible = False
                Me.advTabControl.Top = 0
                App.FormEventHandlers.ShowDockedWindow(Replace(Me.Text, App.StringTable.ReadString(110276), ""), Me)
                ElasticDisconnected = False
                Me.ShowInTaskbar = False
                tmrWindows.Interval = 1500

                tmrWindows.Enabled = True
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

                Me.advTabControl.Height = Me.Height - 22

                Me.Visible = True

                Me.pDisconnect.Image = App.ImageResources.Field_Expansion
            Else
                lElasticStatus.Text = "Version " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()

                App.FormEventHandlers.RefreshElasticWindow(Replace(Me.Text, App.StringTable.ReadString(110276), ""), Me)
                Me.btnConfig.Visible = True
                Me.btnDetails.Visible = True
                Me.btnGrid.Visible = True
                Me.btnEdit.Visible = True
                Me.btnDelete.Visible = True
                Me.lstSpecs.Visible = False

                Me.Height = Me.Height + 20
                Me.advTabControl.Top = 80
                Me.advTabControl.Height = Me.Height - 100

                ElasticDisconnected = True
                Me.ShowInTaskbar = True

                tmrWindows.Enabled = False
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                Me.Visible = True

                Me.pDisconnect.Image = App.ImageResources.Field_Reconnect
            End If
            App.DictionaryAddIn.IsReloading = True
            Exit Sub
        Catch ex As Exception
            ElasticErrorMessages = ElasticErrorMessages & App.StringTable.ReadString(3924495) & ex.Message & ControlChars.NewLine
            CollapseAllMenus()
        End Try


    End Sub

    Private Sub LinkVelveTia_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkVelveTia.LinkClicked
        Dim browserProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start("https://www.vendor.example")
    End Sub

    Private Function CheckIfUsingParent(ByVal hWndParent As IntPtr) As Boolean
        Dim windowHwnd As IntPtr = App.DictionaryAddIn.GetTopWindow(IntPtr.Zero)
        Dim DesktopCount As Integer = 1

        While (True)
            windowHwnd = App.DictionaryAddIn.GetWindow(windowHwnd, 2)

            If (windowHwnd = hWndParent) Then
                Exit While
            End If

            If (windowHwnd = IntPtr.Zero) Then
                Return False
            End If

            If (App.DictionaryAddIn.IsWindowVisible(windowHwnd)) Then
                Dim lptrText As New System.Text.StringBuilder(App.DictionaryAddIn.GetWindowTextLength(windowHwnd) + 1)
                Dim rslt As Integer = App.DictionaryAddIn.GetWindowText(windowHwnd, lptrText, lptrText.Capacity)
                If rslt <> 0 Then
                    DesktopCount += 1
                End If
            End If
        End While

        If DesktopCount = 1 Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub frmElastic_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        tmrWindows.Enabled = False
        App.FormEventHandlers.ResetScreenOpenFlag(pScreenTitle)
        On Error GoTo 0
    End Sub

    Private Sub frmElastic_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ThisItem As ToolStripItem
        Dim lstItem As ListViewItem
        Dim lstGrp As ListViewGroup
        Dim MenuName As String

        Try

            LinkVelveTia.Links.Clear()
            Dim siteLink As System.Windows.Forms.LinkLabel.Link = LinkVelveTia.Links.Add(0, Me.LinkVelveTia.Text.Length, "https://www.vendor.example")

            'AutoLoad matches how elastic was set up on startup
            AutoLoad = False
            MenuName = "AutoLoad"
            If App.LookupHandlers.LookupValue2(MenuName, pScreenTitle, App.DictionaryAddIn.ClientName, "", False, False) = App.StringTable.ReadString(39355) Then
                AutoLoad = True
            End If

            MenuName = "Find Record"
            If App.LookupHandlers.LookupValue2(MenuName, pScreenTitle, App.DictionaryAddIn.ClientName, "", False, False) = App.StringTable.ReadString(39355) Then
                ElasticMenu.Items.Add("Search Record", App.ImageResources.Field_Lookup, AddressOf btnDetails_Click)
            End If
            MenuName = "Auto Open"
            If App.LookupHandlers.LookupValue2(MenuName, pScreenTitle, App.DictionaryAddIn.ClientName, "", False, False) = App.StringTable.ReadString(39355) Then
                ElasticMenu.Items.Add("Paste Last Search Creteria", App.ImageResources.tab_action_paste, AddressOf btnGrid_Click)
            End If

            If App.DictionaryAddIn.IsDebugMode Or Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSaUser.Value Then
                ElasticMenu.Items.Add("Update Names/KeyValues", App.ImageResources.tab_box, AddressOf populateFieldNameLists)
            End If

            ElasticMenu.Items.Add("Position Elastic", App.ImageResources.tab_box, AddressOf cmPosition)
            ElasticMenu.Items.Add(IIf(AutoLoad = True, "Disable Launch at Startup", "Enable Launch at Startup"), App.ImageResources.tab_page_right, AddressOf AddToLauncher)

            btnDetails.ImageAlign = ContentAlignment.TopCenter
            btnDetails.TextAlign = ContentAlignment.BottomCenter
            btnDetails.Size = New Point(58, 74)
            toolTip.SetToolTip(btnDetails, "Display Form in GP Window")

            btnGrid.ImageAlign = ContentAlignment.TopCenter
            btnGrid.TextAlign = ContentAlignment.BottomCenter
            btnGrid.Size = New Point(58, 74)
            toolTip.SetToolTip(btnGrid, "Display Selected Elastic in GP Window")

            btnConfig.ImageAlign = ContentAlignment.TopCenter
            btnConfig.TextAlign = ContentAlignment.BottomCenter
            btnConfig.Size = New Point(58, 74)
            toolTip.SetToolTip(btnConfig, "Display Dialogue for Cofiguration and Elastic Setup")

            btnEdit.ImageAlign = ContentAlignment.TopCenter
            btnEdit.TextAlign = ContentAlignment.BottomCenter
            btnEdit.Size = New Point(58, 74)
            toolTip.SetToolTip(btnEdit, "Edit Selected Elastic Setup")


            btnDelete.ImageAlign = ContentAlignment.TopCenter
            btnDelete.TextAlign = ContentAlignment.BottomCenter
            btnDelete.Size = New Point(58, 74)
            toolTip.SetToolTip(btnDelete, "Remove Selected Elastic Setup")

            btnConfig.Visible = False
            btnDetails.Visible = False
            btnGrid.Visible = False
            btnEdit.Visible = False
            btnDelete.Visible = False
            lstSpecs.Visible = False

            advTabControl.Top = 0
            advTabControl.Height = Me.Height - 22

            If lstSpecs.Height > btnConfig.Height Then
                lstSpecs.Height = btnConfig.Height
            End If

            Me.ElasticMenu.Items.Add("Form Settings", App.ImageResources.tab_icon_settings, AddressOf FormSettings)
            Me.ElasticMenu.Items.Add("Easy Content", App.ImageResources.tab_icon_settings, AddressOf App.DictionaryAddIn.ShowMainForm)
            Me.ElasticMenu.Items.Add("Content Workflow", App.ImageResources.tab_icon_extension, AddressOf OpenWorkflow)

            Dim SPForms As ToolStripItem
            SPForms = Me.ElasticMenu.Items.Add("Sharepoint Content", App.ImageResources.tab_icon_package_get, AddressOf App.DictionaryAddIn.ShowOptionsForm)

            For Each ThisItem In Me.ElasticMenu.Items
                If ThisItem.Text = "Content Workflow" Then
                    ThisItem.Visible = False
                End If
            Next

            pSettings.ContextMenuStrip = ElasticMenu

            MenuName = "Custom Windows"
            If App.LookupHandlers.LookupValue2(MenuName, pScreenTitle, App.DictionaryAddIn.ClientName, "", False, False) <> App.StringTable.ReadString(89498) Then
                InDockmode = True
            Else
                InDockmode = False
            End If

            If InDockmode = False Then
                ElasticDisconnected = True
                Me.ShowInTaskbar = True
                tmrWindows.Enabled = False
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                Me.Visible = True
                Me.pDisconnect.Image = App.ImageResources.Field_Reconnect

            End If

            If advTabControl.TabCount > 0 Then
                elasticMessage.BackColor = advTabControl.TabPages(0).BackColor
            End If

            If App.DictionaryAddIn.UseFlatTabs = True Then
                advTabControl.Appearance = TabAppearance.Normal
            Else
                advTabControl.Appearance = TabAppearance.Normal
            End If

            lstSpecs.Clear()
            lstItem = New ListViewItem()

            Dim lstCol As ColumnHeader = lstSpecs.Columns.Add("Name")
            lstCol = lstSpecs.Columns.Add("Value")
            lstSpecs.Columns.Item(0).Width = 80
            lstSpecs.Columns.Item(1).Width = 200
            lstSpecs.HeaderStyle = ColumnHeaderStyle.None

            For c As Integer = 0 To SQLObjectName.Count - 1
                lstGrp = Nothing
                lstGrp = New ListViewGroup
                lstGrp.Header = "Group " + c.ToString.Trim + "-" + ElasticName.Item(c)

                Dim grpidx As Integer = lstSpecs.Groups.Add(lstGrp)

                lstItem = Nothing
                lstItem = New ListViewItem

                lstItem.Text = "CUSTNMBR"
                lstItem.Group = lstGrp
                lstItem.SubItems.Add(SQLObjectName.Item(c))

                Dim addedItem As ListViewItem = lstSpecs.Items.Add(lstItem)
                lstItem = Nothing
                lstItem = New ListViewItem

                lstItem.Text = "Type"
                lstItem.Group = lstGrp
                lstItem.SubItems.Add(SQLObjectType.Item(c))
                addedItem = lstSpecs.Items.Add(lstItem)

            Next

        Catch ex As Exception
            App.DictionaryAddIn.WriteSessionLog("Elastic-Load", "", "", ex.Message)
            ElasticErrorMessages = ElasticErrorMessages & "frmElastic-Load: " & ex.Message & ControlChars.NewLine
            CollapseAllMenus()
            Err.Clear()
        End Try

    End Sub

    Private Sub pSettings_Click(sender As Object, e As EventArgs) Handles pSettings.Click

    End Sub

    Private Sub pSettings_MouseDown(sender As Object, e As MouseEventArgs) Handles pSettings.MouseDown
        Try
            Me.ElasticMenu.Show(CType(sender, Control), e.Location)
        Catch ex As Exception
            Err.Clear()
        End Try
    End Sub

    Private Sub CollapseAllMenus()

        For Each itm As Object In ElasticMenu.Items
            If itm.Text = "Content Workflow" Then
                itm.Visible = True
            End If
        Next

        pSettings.BackColor = Color.DarkRed

    End Sub

    Private Sub frmElastic_Leave(sender As Object, e As EventArgs) Handles MyBase.Leave
        Dim myKey As Object = App.FormEventHandlers.SaveFormData(Me, Key1, Key2, Key3, Key4, Key5, Key6)

    End Sub

    Private Sub frmElastic_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Dim myKey As Object = App.FormEventHandlers.SaveFormData(Me, Key1, Key2, Key3, Key4, Key5, Key6)

    End Sub

    Private Sub frmElastic_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
        Dim myKey As Object = App.FormEventHandlers.SaveFormData(Me, Key1, Key2, Key3, Key4, Key5, Key6)

    End Sub

    Private Sub frmElastic_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        Try
            If ElasticDisconnected = False Then
                If Me.WindowState = FormWindowState.Maximized Or Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                End If
            Else
                lstSpecs.Width = Me.Width - lstSpecs.Left - 15
                If lstSpecs.Width > 85 Then

                    If lstSpecs.Columns.Count > 0 Then
                        lstSpecs.Columns.Item(1).Width = lstSpecs.Width - 105
                    End If
                End If
            End If

        Catch ex As Exception
            ElasticErrorMessages = ElasticErrorMessages & "frmElastic-Resize: " & ex.Message & ControlChars.NewLine
            CollapseAllMenus()
        End Try
    End Sub
    Private Sub btnDetails_Click(sender As Object, e As EventArgs) Handles btnDetails.Click
        Dim frmProperties As New App.PropertiesForm
        Try
            frmProperties._specNames = SQLObjectName
            frmProperties._specOptions = SQLObjectKeys
            frmProperties._specValues = SQLObjectType
            frmProperties._ewValuesText = Key1 & App.StringTable.ReadString(798982) & Key2 & App.StringTable.ReadString(798982) & Key3 & App.StringTable.ReadString(798982) & Key4 & App.StringTable.ReadString(798982) & Key5 & App.StringTable.ReadString(798982) & Key6
            frmProperties._groupHeaders = ElasticName
            frmProperties._dictionaryForm = App.LookupHandlers.OpenFormByKey(pScreenTitle)
            frmProperties._window = App.LookupHandlers.SelectWindow(pScreenTitle)
            frmProperties._ewKeys = pScreenTitle
            frmProperties.txtPropFormName.Text = pScreenTitle
            frmProperties.Show()
        Catch ex As Exception
            App.DictionaryAddIn.ShowMessage(App.StringTable.ReadString(3925399) & ex.Message, App.StringTable.ReadString(3925472), 0, 0, "", Nothing, "Dynamics")
        End Try
    End Sub

    Private Sub btnGrid_Click(sender As Object, e As EventArgs) Handles btnGrid.Click
        Try
            Dim frmRecords As New App.GridLauncher
            If InSystemDB = True Then
                frmRecords.GPTable1 = App.DictionaryAddIn.ServerName2 & App.StringTable.ReadString(789266) & GPTable1
            Else
                frmRecords.GPTable1 = GPTable1
            End If
            frmRecords.InSystemDB = InSystemDB
            If advTabControl.SelectedTab.Controls("key1").Text IsNot Nothing Then
                frmRecords.MainKeyValue = advTabControl.SelectedTab.Controls("key1").Text
                frmRecords.Show()
            End If


        Catch ex As Exception
            Err.Clear()
        End Try
    End Sub

    Private Sub populateFieldNameLists(sender As Object, e As EventArgs)
        Try

            MyBase.KeyPreview = Not MyBase.KeyPreview
            If MyBase.KeyPreview = False Then
                Dim SettingName As String
                If App.DictionaryAddIn.UseLocalSettings Then
                    SettingName = App.StringTable.ReadString(783093)
                    App.LookupHandlers.ExecuteWrite(SettingName, pScreenTitle, App.DictionaryAddIn.ClientName, AdjLeft.ToString() & App.StringTable.ReadString(96368) & AdjTop.ToString() & App.StringTable.ReadString(96368) & AdjWidth.ToString() & App.StringTable.ReadString(96368) & AdjHeight.ToString(), False)
                Else
                    SettingName = App.StringTable.ReadString(783164)
                    Dim rslt As String = App.LookupHandlers.ExecuteWrite(SettingName, pScreenTitle, App.DictionaryAddIn.ClientName, AdjLeft.ToString() & App.StringTable.ReadString(96368) & AdjTop.ToString() & App.StringTable.ReadString(96368) & AdjWidth.ToString() & App.StringTable.ReadString(96368) & AdjHeight.ToString(), False)
                End If
            End If

        Catch ex As Exception
            Err.Clear()
        End Try

    End Sub

    Private Sub cmPosition(sender As Object, e As EventArgs)
        Try
            App.FormEventHandlers.OpenSpecs(Me, True, Key1, Key2, Key3, Key4, Key5, Key6, "")
        Catch ex As Exception
            Err.Clear()
        End Try
    End Sub

    Private Sub btnConfig_Click(sender As Object, e As EventArgs) Handles btnConfig.Click

        Try

            If App.DictionaryAddIn.MainWindow Is Nothing Then
                App.DictionaryAddIn.MainWindow = New App.ConfigForm
            End If

            If App.DictionaryAddIn.MainWindow.IsDisposed = True Then
                App.DictionaryAddIn.MainWindow = New App.ConfigForm
            End If

            App.DictionaryAddIn.MainWindow.Show()
            App.DictionaryAddIn.MainWindow.BringToFront()
            App.DictionaryAddIn.MainWindow.Focus()
            App.DictionaryAddIn.MainWindow.SelectFormNode(pScreenTitle)

        Catch ex As Exception
            Err.Clear()
        End Try
    End Sub

    Private Sub OpenWorkflow(sender As Object, e As EventArgs)
        App.DictionaryAddIn.ShowMessage(If(ElasticErrorMessages.Trim = "", "No Message", ElasticErrorMessages), App.StringTable.ReadString(3925543), 0, 0, "", If(ElasticErrorMessages.Trim = "", Color.LimeGreen, Color.Red), "Dynamics")
        App.DictionaryAddIn.WriteSessionLog(App.StringTable.ReadString(779764), App.StringTable.ReadString(3925586), "", ElasticErrorMessages)
        pSettings.BackColor = SystemColors.ButtonFace
    End Sub

    Private Sub FormSettings(sender As Object, e As EventArgs)

        App.ClickHandlers.ImportSheet(App.StringTable.ReadString(786182) & pScreenTitle.Replace(" (Button)", "") & _
                      "]", Me.KeyName1)

    End Sub
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim DeleteCommand As String = App.StringTable.ReadString(820951) & KeyName1 & App.StringTable.ReadString(820972) & Key1 & _
            IIf(RTrim(KeyName2) = "", "", App.StringTable.ReadString(820987) & KeyName2 & App.StringTable.ReadString(820972) & Key2) & _
            IIf(RTrim(KeyName3) = "", "", App.StringTable.ReadString(821008) & KeyName3 & App.StringTable.ReadString(820972) & Key3) & _
            IIf(RTrim(KeyName4) = "", "", App.StringTable.ReadString(821029) & KeyName4 & App.StringTable.ReadString(820972) & Key4) & _
            IIf(RTrim(KeyName5) = "", "", App.StringTable.ReadString(821050) & KeyName5 & App.StringTable.ReadString(820972) & Key5) & _
            IIf(RTrim(KeyName6) = "", "", App.StringTable.ReadString(821071) & KeyName6 & App.StringTable.ReadString(820972) & Key6)

        Try
            If Not Me.advTabControl.SelectedTab Is Nothing Then

                If App.DictionaryAddIn.PromptLogin("Delete record in Elastic " & Me.advTabControl.SelectedTab.Name & App.StringTable.ReadString(3925692) & DeleteCommand & ControlChars.NewLine, "Elastic Question", "", 4, 16, "", Color.Gold, "Dynamics", "", "", "") = 6 Then
                    Dim rslt As Object = App.FormEventHandlers.SaveForm(Me, False, App.StringTable.ReadString(786182) & pScreenTitle.Replace(" (Button)", "") & "]" & Me.advTabControl.SelectedTab.Name, Key1, Key2, Key3, Key4, Key5, Key6)
                End If
            End If
        Catch ex As Exception
        End Try


    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Dim selectedTabName As String = ""

        Try
            Dim NewEditScreen As New App.ControlDesignerForm
            NewEditScreen._selectedWindowName = ""

            If Not Me.advTabControl.SelectedTab Is Nothing Then
                If Not Me.advTabControl.SelectedTab.Name Is Nothing Then
                    selectedTabName = Me.advTabControl.SelectedTab.Name
                End If
                NewEditScreen._selectedWindowName = App.StringTable.ReadString(786182) & pScreenTitle.Replace(" (Button)", "") & _
                               "]" & Me.advTabControl.SelectedTab.Name
            End If

            NewEditScreen.Show()
        Catch ex As Exception
            App.DictionaryAddIn.WriteSessionLog(App.StringTable.ReadString(3925697), App.StringTable.ReadString(779764), pScreenTitle & selectedTabName, ex.Message)
        End Try

    End Sub

    Private Sub AddToLauncher(ByVal sender As Object, ByVal e As EventArgs)
        Dim menuItem As ToolStripMenuItem
        Dim SettingName As String

        Try
            AutoLoad = Not AutoLoad
            SettingName = "AutoLoad"
            Dim rslt As String = App.LookupHandlers.ExecuteWrite(SettingName, pScreenTitle, App.DictionaryAddIn.ClientName, IIf(AutoLoad, App.StringTable.ReadString(39355), App.StringTable.ReadString(89498)), False)

            For Each itm As Object In ElasticMenu.Items
                If itm.GetType() Is GetType(ToolStripMenuItem) Then
                    menuItem = CType(itm, ToolStripMenuItem)
                    If menuItem.Text.Contains(App.StringTable.ReadString(3925503)) Then
                        If AutoLoad Then
                            menuItem.Text = "Disable Launch at Startup"
                        Else
                            menuItem.Text = "Enable Launch at Startup"
                        End If
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception
            Err.Clear()
        End Try
    End Sub

    Private Sub btnDebug_Click(sender As Object, e As EventArgs)
        Dim rslt As Object = App.LookupHandlers.StartProcess(App.StringTable.ReadString(110161), App.StringTable.ReadString(3926244))
    End Sub

    Private Sub picHelp_Elastic_Click(sender As Object, e As EventArgs) Handles picHelp_Elastic.Click
        Select Case advTabControl.SelectedTab.Text
            Case App.StringTable.ReadString(4309)
                App.LookupHandlers.StartProcess(App.StringTable.ReadString(3926265), "")
            Case App.StringTable.ReadString(91956)
                App.LookupHandlers.StartProcess(App.StringTable.ReadString(3926342), "")
            Case App.StringTable.ReadString(786632)
                App.LookupHandlers.StartProcess(App.StringTable.ReadString(3926433), "")
            Case Else
                App.LookupHandlers.StartProcess(App.StringTable.ReadString(3926522), "")
        End Select
    End Sub

    Public Sub SetImages()

    End Sub

    Private Sub lblChanged_Click(sender As Object, e As EventArgs) Handles lblChanged.Click
        If lblChanged.Visible = True Then
            Dim myKey As Object = App.FormEventHandlers.SaveFormData(Me, Key1, Key2, Key3, Key4, Key5, Key6)
        End If
    End Sub

    Private Sub pChanged_Click(sender As Object, e As EventArgs) Handles pChanged.Click
        If pChanged.Visible = True Then
            Dim myKey As Object = App.FormEventHandlers.SaveFormData(Me, Key1, Key2, Key3, Key4, Key5, Key6)
        End If
    End Sub

    Private Sub frmElastic_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Dim iLeftAdj As Integer = Me.Delta_X
        Dim iTopAdj As Integer = Me.Delta_Y

        Try

            'Here - We are adjusting the screen position
            If e.KeyCode = Keys.E AndAlso e.Modifiers = Keys.Control Then
                App.FormEventHandlers.ShowElasticWindow(pScreenTitle, Me)

                Exit Sub

            End If

            Dim rslt As Integer
            Dim moved As Boolean

            rslt = App.DictionaryAddIn.GetWindowRect(Me.Handle, pMyWinInfo)
            rslt = App.DictionaryAddIn.GetWindowRect(Me.ParentHwnd, pParentWinInfo)

            iLeftAdj = iLeftAdj + pParentWinInfo.Left
            iTopAdj = iTopAdj + pParentWinInfo.Top

            Dim Msg As String = ""

            Msg = App.StringTable.ReadString(3925765) & Me.Top.ToString() & App.StringTable.ReadString(3925776) & Me.Left.ToString() & App.StringTable.ReadString(3925789) & Me.Width.ToString() & App.StringTable.ReadString(3925804) & Me.Height.ToString() & _
                App.StringTable.ReadString(3925821) & pMyWinInfo.Top.ToString() & App.StringTable.ReadString(3925842) & pMyWinInfo.Left.ToString() & App.StringTable.ReadString(3925863) & pMyWinInfo.GetWidth().ToString() & App.StringTable.ReadString(3925888) & pMyWinInfo.GetHeight().ToString() & _
                App.StringTable.ReadString(3925913) & AdjTop.ToString() & App.StringTable.ReadString(3925930) & AdjLeft.ToString() & App.StringTable.ReadString(3925949) & AdjWidth.ToString() & App.StringTable.ReadString(3925970) & AdjHeight.ToString() & _
                App.StringTable.ReadString(3925993) & pParentWinInfo.Top.ToString() & App.StringTable.ReadString(3926020) & pParentWinInfo.Left.ToString() & App.StringTable.ReadString(3926049) & pParentWinInfo.GetWidth().ToString() & App.StringTable.ReadString(3926080) & pParentWinInfo.GetHeight().ToString()
            App.DictionaryAddIn.WriteTrace(App.StringTable.ReadString(3925724), Msg, App.StringTable.ReadString(109851))


            If e.KeyCode = Keys.Home AndAlso e.Modifiers = Keys.Control Then
                App.DictionaryAddIn.MoveWindow(Me.Handle, pParentWinInfo.Left + Me.CurPosLeft, pParentWinInfo.Top + Me.CurPosTop, Me.CurPosWidth, Me.CurPosHeight, True)
                AdjWidth = 0
                AdjHeight = 0
            End If


            If e.KeyCode = Keys.Left And Keys.KeyCode Then
                moved = App.DictionaryAddIn.MoveWindow(Me.Handle, pMyWinInfo.Left - 1 - iLeftAdj, pMyWinInfo.Top - iTopAdj, pMyWinInfo.GetWidth(), pMyWinInfo.GetHeight(), True)
                AdjLeft = AdjLeft - 1
            End If

            If e.KeyCode = Keys.Right And Keys.KeyCode Then
                moved = App.DictionaryAddIn.MoveWindow(Me.Handle, pMyWinInfo.Left + 1 - iLeftAdj, pMyWinInfo.Top - iTopAdj, pMyWinInfo.GetWidth(), pMyWinInfo.GetHeight(), True)
                AdjLeft = AdjLeft + 1
            End If

            If e.KeyCode = Keys.Up And Keys.KeyCode Then
                moved = App.DictionaryAddIn.MoveWindow(Me.Handle, pMyWinInfo.Left - iLeftAdj, pMyWinInfo.Top - 1 - iTopAdj, pMyWinInfo.GetWidth(), pMyWinInfo.GetHeight(), True)
                AdjTop = AdjTop - 1
            End If
            If e.KeyCode = Keys.Down And Keys.KeyCode Then
                moved = App.DictionaryAddIn.MoveWindow(Me.Handle, pMyWinInfo.Left - iLeftAdj, pMyWinInfo.Top + 1 - iTopAdj, pMyWinInfo.GetWidth(), pMyWinInfo.GetHeight(), True)
                AdjTop = AdjTop + 1
            End If

            '**************Here's the adjustment of Width and Height

            If e.KeyCode = Keys.Left Then
                If e.Modifiers = Keys.Shift Then
                    moved = App.DictionaryAddIn.MoveWindow(Me.Handle, pMyWinInfo.Left - iLeftAdj - 1, pMyWinInfo.Top - iTopAdj, pMyWinInfo.GetWidth() + 1, pMyWinInfo.GetHeight(), True)
                    AdjWidth = AdjWidth + 1
                End If
            End If

            If e.KeyCode = Keys.Right Then
                If e.Modifiers = Keys.Shift Then
                    moved = App.DictionaryAddIn.MoveWindow(Me.Handle, pMyWinInfo.Left - iLeftAdj + 1, pMyWinInfo.Top - iTopAdj, pMyWinInfo.GetWidth() - 1, pMyWinInfo.GetHeight(), True)
                    AdjWidth = AdjWidth - 1
                End If
            End If

            If e.KeyCode = Keys.Up Then
                If e.Modifiers = Keys.Shift Then
                    App.DictionaryAddIn.MoveWindow(Me.Handle, pMyWinInfo.Left - iLeftAdj, pMyWinInfo.Top - iTopAdj - 1, pMyWinInfo.GetWidth(), pMyWinInfo.GetHeight() + 1, True)
                    AdjHeight = AdjHeight + 1
                End If
            End If

            If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Shift Then
                App.DictionaryAddIn.MoveWindow(Me.Handle, pMyWinInfo.Left - iLeftAdj, pMyWinInfo.Top - iTopAdj + 1, pMyWinInfo.GetWidth(), pMyWinInfo.GetHeight() - 1, True)
                AdjHeight = AdjHeight - 1
            End If

            '**************Here's the adjustment above


            If e.KeyCode = Keys.Left Then
                If e.Modifiers = Keys.Control Then
                    moved = App.DictionaryAddIn.MoveWindow(Me.Handle, pMyWinInfo.Left - iLeftAdj, pMyWinInfo.Top - iTopAdj, pMyWinInfo.GetWidth() - 1, pMyWinInfo.GetHeight(), True)
                    AdjLeft = AdjLeft + 1
                    AdjWidth = AdjWidth - 1
                End If
            End If

            If e.KeyCode = Keys.Right Then
                If e.Modifiers = Keys.Control Then
                    moved = App.DictionaryAddIn.MoveWindow(Me.Handle, pMyWinInfo.Left - iLeftAdj, pMyWinInfo.Top - iTopAdj, pMyWinInfo.GetWidth() + 1, pMyWinInfo.GetHeight(), True)
                    AdjLeft = AdjLeft - 1
                    AdjWidth = AdjWidth + 1
                End If
            End If

            If e.KeyCode = Keys.Up Then
                If e.Modifiers = Keys.Control Then
                    moved = App.DictionaryAddIn.MoveWindow(Me.Handle, pMyWinInfo.Left - iLeftAdj, pMyWinInfo.Top - iTopAdj, pMyWinInfo.GetWidth(), pMyWinInfo.GetHeight() - 1, True)
                    AdjTop = AdjTop + 1
                    AdjHeight = AdjHeight - 1
                End If
            End If

            If e.KeyCode = Keys.Down Then
                If e.Modifiers = Keys.Control Then
                    moved = App.DictionaryAddIn.MoveWindow(Me.Handle, pMyWinInfo.Left - iLeftAdj, pMyWinInfo.Top - iTopAdj, pMyWinInfo.GetWidth(), pMyWinInfo.GetHeight() + 1, True)
                    AdjTop = AdjTop - 1
                    AdjHeight = AdjHeight + 1
                End If
            End If

            Dim Msg2 As String = App.StringTable.ReadString(3925765) & Me.Top.ToString() & App.StringTable.ReadString(3925776) & Me.Left.ToString() & App.StringTable.ReadString(3925789) & Me.Width.ToString() & App.StringTable.ReadString(3925804) & Me.Height.ToString() & _
                App.StringTable.ReadString(3925821) & pMyWinInfo.Top.ToString() & App.StringTable.ReadString(3925842) & pMyWinInfo.Left.ToString() & App.StringTable.ReadString(3925863) & pMyWinInfo.GetWidth().ToString() & App.StringTable.ReadString(3925888) & pMyWinInfo.GetHeight().ToString() & _
                App.StringTable.ReadString(3925913) & AdjTop.ToString() & App.StringTable.ReadString(3925930) & AdjLeft.ToString() & App.StringTable.ReadString(3925949) & AdjWidth.ToString() & App.StringTable.ReadString(3925970) & AdjHeight.ToString() & _
                App.StringTable.ReadString(3925993) & pParentWinInfo.Top.ToString() & App.StringTable.ReadString(3926020) & pParentWinInfo.Left.ToString() & App.StringTable.ReadString(3926049) & pParentWinInfo.GetWidth().ToString() & App.StringTable.ReadString(3926080) & pParentWinInfo.GetHeight().ToString()
            App.DictionaryAddIn.WriteTrace(App.StringTable.ReadString(3926113), Msg2, App.StringTable.ReadString(109851))


        Catch ex As Exception
            MessageBox.Show("Adjustment Error - " & ex.Message.ToString(), "Adjustment Error")
        End Try

    End Sub

End Class
End Namespace
