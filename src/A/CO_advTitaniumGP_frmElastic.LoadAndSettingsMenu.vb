' Builds this form's settings context menu from per-user configuration checks when the form loads.
' It also styles the toolbar buttons and switches to a borderless docked mode when that is
' configured. It then fills the specs list with one group per entry of parallel name, status and
' target collections. Any exception in that sequence is logged and appended to the accumulated
' error text, then handed to CO_ElasticMenu_Adjust. That routine reveals the compatibility menu
' entry, which load adds hidden, and turns the settings control dark red as a visible error flag.
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Class CO_advTitaniumGP_frmElastic
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Private Sub CO_frmElastic_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            CO_LinkVelveTia.Links.Add(0, CO_LinkVelveTia.Text.Length, CO_VELVETIACOMURL)
            ' Reset first so auto-load is on only when the "Elastic" check returns the checked
            ' value; the flag also picks the toggle caption added further down.
            CO_AutoLoad = False
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("Elastic", CO_pScreenTitle, Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_CHECKED_VALUE Then
                CO_AutoLoad = True
            End If
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("ElasticData", CO_pScreenTitle, Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_CHECKED_VALUE Then
                CO_ElasticMenu.Items.Add("Elastic Data View", CO_advTitaniumGP_My_Resources_Resources.Field_Lookup, New EventHandler(AddressOf CO_ElasticMenu_Details))
            End If
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("ElasticSQL", CO_pScreenTitle, Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_CHECKED_VALUE Then
                CO_ElasticMenu.Items.Add("Elastic SQL Query", CO_advTitaniumGP_My_Resources_Resources.tab_action_paste, New EventHandler(AddressOf CO_ElasticMenu_ElasticData))
            End If
            ' The position and auto-load items are offered only to power users or SQL sa users;
            ' `Or` evaluates both globals before testing.
            If Dynamics.Globals.PowerUser.Value = True Or Dynamics.Globals.SqlSaUser.Value = True Then
                CO_ElasticMenu.Items.Add("Set Elastic Position", CO_advTitaniumGP_My_Resources_Resources.tab_box, New EventHandler(AddressOf CO_ElasticMenu_ElasticPosition))
                ' The caption shows the action, not the state: with auto-load on, the item reads
                ' "Disable Auto Load".
                CO_ElasticMenu.Items.Add(IIf(CO_AutoLoad = True, "Disable Auto Load", "Enable Auto Load"), CO_advTitaniumGP_My_Resources_Resources.tab_page_right, New EventHandler(AddressOf CO_ElasticMenu_AutoLoad))
            End If
            ' Each of the five toolbar buttons gets the same centred 24 by 24 layout and its own
            ' tooltip before being made visible.
            CO_btnDetails.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
            CO_btnDetails.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            CO_btnDetails.Size = New System.Drawing.Point(24, 24)
            toolTip.SetToolTip(CO_btnDetails, "Elastic + Data View")
            CO_btnGrid.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
            CO_btnGrid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            CO_btnGrid.Size = New System.Drawing.Point(24, 24)
            toolTip.SetToolTip(CO_btnGrid, "Elastic + SQL Database Query")
            CO_btnConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
            CO_btnConfig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            CO_btnConfig.Size = New System.Drawing.Point(24, 24)
            toolTip.SetToolTip(CO_btnConfig, "Elastic + Location")
            CO_btnEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
            CO_btnEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            CO_btnEdit.Size = New System.Drawing.Point(24, 24)
            toolTip.SetToolTip(CO_btnEdit, "Elastic (Edit)")
            CO_btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
            CO_btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            CO_btnDelete.Size = New System.Drawing.Point(24, 24)
            toolTip.SetToolTip(CO_btnDelete, "Elastic (Delete)")
            CO_btnConfig.Visible = True
            CO_btnDetails.Visible = True
            CO_btnGrid.Visible = True
            CO_btnEdit.Visible = True
            CO_btnDelete.Visible = True
            CO_lstSpecs.Visible = True
            ' The tab control sits 26 pixels down, below the button row, and takes the rest of the
            ' form's height; a 400 pixel form gives a 374 pixel tab area.
            CO_advTabControl.Top = 26
            CO_advTabControl.Height = Me.Height - 26
            ' Keeps the specs list no taller than a toolbar button.
            If CO_lstSpecs.Height > CO_btnConfig.Height Then CO_lstSpecs.Height = CO_btnConfig.Height
            CO_ElasticMenu.Items.Add("Elastic Settings", CO_advTitaniumGP_My_Resources_Resources.tab_icon_settings, AddressOf CO_advTitaniumGP_TitaniumGP.CO_NotificationIcon1_Config)
            CO_ElasticMenu.Items.Add("Elastic Compatibility", CO_advTitaniumGP_My_Resources_Resources.tab_icon_extension, AddressOf CO_ElasticMessages_Show)
            CO_ElasticMenu.Items.Add("Elastic Links", CO_advTitaniumGP_My_Resources_Resources.tab_icon_package_get, AddressOf CO_advTitaniumGP_TitaniumGP.CO_NotificationIcon1_About)
            Dim ctlMenuItem As ToolStripItem
            ' The compatibility entry is found by its caption and hidden here;
            ' CO_ElasticMenu_Adjust finds it by the same caption to show it, so both literals must
            ' stay identical.
            For Each ctlMenuItem In CO_ElasticMenu.Items
                If ctlMenuItem.Text = "Elastic Compatibility" Then ctlMenuItem.Visible = False
            Next
            ' Attaching the menu to the settings control makes it open on right-click.
            CO_pSettings.ContextMenuStrip = CO_ElasticMenu
            If (CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("ElasticDock", CO_pScreenTitle, Dynamics.Globals.UserId.Value.ToString, "", False, False) = CO_CHECKED_VALUE) = True Then
                CO_InDockmode = True
            Else
                CO_InDockmode = False
            End If
            ' Dock mode hides the form from the taskbar, removes its border, starts the window
            ' timer and swaps the disconnect picture to the reconnect image.
            If CO_InDockmode = True Then
                CO_ElasticDisconnected = False
                Me.ShowInTaskbar = False
                CO_tmrWindows.Enabled = True
                Me.FormBorderStyle = FormBorderStyle.None
                Me.Visible = True
                CO_pDisconnect.Image = CO_advTitaniumGP_My_Resources_Resources.Field_Reconnect
            End If
            ' Guarded because TabPages(0) would throw on an empty tab collection.
            If CO_advTabControl.TabCount > 0 Then CO_elasticMessage.BackColor = CO_advTabControl.TabPages(0).BackColor
            If CO_advTitaniumGP_TitaniumGP.CO_GlassIsEnabled = True Then
                CO_advTabControl.Appearance = TabAppearance.Normal
            Else
                CO_advTabControl.Appearance = TabAppearance.FlatButtons
            End If
            ' Clear removes existing items and columns, so the two columns are re-added here
            ' rather than duplicated on a repeat load.
            CO_lstSpecs.Clear()
            Dim itmListView As New System.Windows.Forms.ListViewItem
            CO_lstSpecs.Columns.Add("Name")
            CO_lstSpecs.Columns.Add("Value")
            CO_lstSpecs.Columns(0).Width = 120
            CO_lstSpecs.Columns(1).Width = 160
            CO_lstSpecs.HeaderStyle = ColumnHeaderStyle.Nonclickable
            Dim Criteria As Integer = 0
            Dim LVG As ListViewGroup
            ' CO_SQLObjectName sets the count, while CO_ElasticName and CO_SQLObjectType are read
            ' at the same index. If either holds fewer entries, the loop throws into the Catch
            ' below. With two objects, the list gets groups "Elastic0 : name" and "Elastic1 :
            ' name", each holding a Status row and a Target row.
            For iCount As Integer = Criteria To CO_SQLObjectName.Count - 1
                LVG = Nothing
                LVG = New System.Windows.Forms.ListViewGroup
                LVG.Header = "Elastic" + iCount.ToString.Trim + " : " + CO_ElasticName(iCount)
                Dim iLG As Integer = CO_lstSpecs.Groups.Add(LVG)
                itmListView = Nothing
                itmListView = New System.Windows.Forms.ListViewItem
                itmListView.Text = "Elastic Status"
                itmListView.Group = LVG
                itmListView.SubItems.Add(CO_SQLObjectName(iCount))
                Dim itmAccounts = CO_lstSpecs.Items.Add(itmListView)
                itmListView = Nothing
                itmListView = New System.Windows.Forms.ListViewItem
                itmListView.Text = "Elastic Target"
                itmListView.Group = LVG
                itmListView.SubItems.Add(CO_SQLObjectType(iCount))
                Dim itmLicences = CO_lstSpecs.Items.Add(itmListView)
            Next
        Catch ex As Exception
            ' Errors are logged and also accumulated, so several load failures can appear together
            ' in the shown messages.
            CO_advTitaniumGP_TitaniumGP.CO_advLogging("Control Elastic", "", "", ex.Message)
            CO_ElasticErrorMessages += "Elastic Error : " & ex.Message & vbNewLine
            CO_ElasticMenu_Adjust()
            Err.Clear()
        End Try
    End Sub

    Private Sub CO_pSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_pSettings.Click
    End Sub

    ''' <summary>
    ''' Marks the form as having errors. It reveals the hidden compatibility entry, through which
    ''' the accumulated messages can be reached, and colours the settings control dark red. Its own
    ''' failures are logged but not added to the error text.
    ''' </summary>
    Private Sub CO_ElasticMenu_Adjust()
        Try
            ' Declared as Object, so Text and Visible are resolved late, at run time, for each
            ' menu item.
            Dim ctlMenuItem As Object
            For Each ctlMenuItem In CO_ElasticMenu.Items
                If ctlMenuItem.Text = "Elastic Compatibility" Then
                    ctlMenuItem.Visible = True
                End If
            Next
            CO_pSettings.BackColor = System.Drawing.Color.DarkRed
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advLogging("Control Elastic", "", "", ex.Message)
            Err.Clear()
        End Try
    End Sub

End Class
End Namespace
