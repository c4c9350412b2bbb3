' Sets up the designer form and moves it between its stages. The Load handler flattens the toolbar
' buttons, fills an owner-drawn combo box with window icons from the image resources, sets up
' scrolling on the designer panel and then enters the "Start" stage. SetDesignerState first hides
' every stage panel and designer button and clears both window lists, then shows only what the
' requested stage needs, using the _defaultWindowName and _editedWindowName fields that the stages
' share. LoadElasticWindows queries SQLName rows for the edited window title over the add-in's
' connection and adds one clickable entry per row. The draw and measure handlers render the combo
' entries from ilTabImages, and they depend on one blank entry sitting ahead of the image keys.
Imports System.ComponentModel
Imports System.Data.SqlClient
Namespace App
Partial Friend Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every exception is caught and discarded, so a failure at any step silently skips the rest of
    ''' the setup, including the move to the Start stage.
    ''' </summary>
    Private Sub frmElasticDesigner_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try

            'Form Properties
            Me.Size = New Point(1500, 950)

            'Window Settings
            btn_P_Feedback.FlatAppearance.BorderSize = 0
            ' A border size of zero removes the outline that flat-style buttons draw around
            ' themselves.
            btn_P_SystemConfig.FlatAppearance.BorderSize = 0
            btn_P_Home.FlatAppearance.BorderSize = 0
            btn_P_Blank.FlatAppearance.BorderSize = 0
            btn_P_Edit.FlatAppearance.BorderSize = 0
            btn_P_Spacing.FlatAppearance.BorderSize = 0

            btn_D_Label.FlatAppearance.BorderSize = 0
            btn_D_TextBox.FlatAppearance.BorderSize = 0
            btn_D_NumericBox.FlatAppearance.BorderSize = 0
            btn_D_CheckBox.FlatAppearance.BorderSize = 0
            btn_D_Date.FlatAppearance.BorderSize = 0
            btn_D_Comments.FlatAppearance.BorderSize = 0
            btn_D_Files.FlatAppearance.BorderSize = 0
            btn_D_Picture.FlatAppearance.BorderSize = 0
            btn_D_Grid.FlatAppearance.BorderSize = 0
            btn_D_Lookup.FlatAppearance.BorderSize = 0
            btn_D_TreeView.FlatAppearance.BorderSize = 0
            btn_D_ComboBox.FlatAppearance.BorderSize = 0
            btn_D_Space1.FlatAppearance.BorderSize = 0
            btn_D_Space2.FlatAppearance.BorderSize = 0

            ' Without AllowDrop the designer panel refuses drops and never raises its
            ' drag-and-drop events.
            Me.panelDesigner.AllowDrop = True

            'Icons
            Dim oimglist As Object =
      ImageResources.ResourceManager.GetResourceSet(Globalization.CultureInfo.CurrentCulture, False, True)
            ' Only image or bitmap resources whose key contains "WindowIcon" are kept, stored
            ' under their trimmed resource names, so ilTabImages holds just the window icons.
            For Each Item As DictionaryEntry In oimglist
                ' The GetType comparisons test for the exact types, so a value whose type derives
                ' from either one does not match.
                If (Item.Value.GetType() Is GetType(System.Drawing.Image)) Or (Item.Value.GetType() Is GetType(System.Drawing.Bitmap)) Then
                    If Item.Key.ToString.Contains("WindowIcon") = True Then
                        ilTabImages.Images.Add(Item.Key.ToString.Trim, Item.Value)
                    End If
                End If
            Next

            Dim ImageNames As String()
            ' With no icons loaded this gives an upper bound of -1, an empty array, so the combo
            ' ends up with only its blank entry.
            ReDim ImageNames(Me.ilTabImages.Images.Count - 1)
            For I As Integer = 0 To Me.ilTabImages.Images.Count - 1
                ImageNames(I) = Me.ilTabImages.Images.Keys(I).ToString
            Next
            ' The blank entry at index 0 shifts every image name up by one, and DrawTabImageItem
            ' subtracts one to map back: combo index 3 draws ilTabImages image 2.
            cmbTabImage.Items.Add(String.Empty)
            cmbTabImage.Items.AddRange(ImageNames)

            ' These handlers fire only because DrawMode is set to an owner-draw mode below.
            AddHandler cmbTabImage.DrawItem, AddressOf DrawTabImageItem
            AddHandler cmbTabImage.MeasureItem, AddressOf MeasureTabImageItem

            cmbTabImage.DropDownStyle = ComboBoxStyle.DropDownList
            ' OwnerDrawVariable makes the combo raise MeasureItem for each item as well as
            ' DrawItem.
            cmbTabImage.DrawMode = DrawMode.OwnerDrawVariable
            cmbTabImage.ItemHeight = ilTabImages.ImageSize.Height
            ' The combo is 30 pixels wider than one icon, so a 16-pixel icon gives a combo 46
            ' pixels wide.
            cmbTabImage.Width = ilTabImages.ImageSize.Width + 30
            cmbTabImage.MaxDropDownItems = 10

            ' Clearing the selection and then selecting the empty string leaves the blank entry at
            ' index 0 selected.
            cmbTabImage.SelectedItem = Nothing
            cmbTabImage.SelectedItem = ""
            ' The tab control shares this image list, so an image key chosen in cmbTabImage names
            ' an image the tabs can show.
            tabControlDemo.ImageList = ilTabImages

            ApplyWindowSize(330)

            panelDesigner.AutoScroll = True
            ' The vertical scrollbar is shown but disabled, and the horizontal one is hidden and
            ' disabled.
            panelDesigner.VerticalScroll.Visible = True
            panelDesigner.VerticalScroll.Enabled = False
            panelDesigner.HorizontalScroll.Visible = False
            panelDesigner.HorizontalScroll.Enabled = False

            propGrid.SelectedObject = Nothing

            flpGPModules.Left = 60
            flpWindowNames.Left = 400
            flpElasticWindows.Left = 900

            SetDesignerState("Start")

            tsStatusBar.Text = "Thank Your For using our Interactive Window Designer, got fun!"

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Known stages are "Start", "GPModules", "WindowNames", "Controls" and "Designer". Any other
    ''' string leaves every stage panel hidden. Each call clears flpWindowNames and
    ''' flpElasticWindows and calls SetChanged(False), so the lists must be filled again after every
    ''' change of stage. Exceptions are swallowed.
    ''' </summary>
    Private Sub SetDesignerState(sWhere As String)

        Try
            btn_P_Home.Visible = True
            btn_P_Blank.Visible = True
            btn_P_Edit.Visible = True
            btn_P_Feedback.Visible = True
            btn_P_SystemConfig.Visible = True
            FlowLayoutPanel4.Visible = True

            Me.Text = "Interactive UI Designer"

            btn_D_Label.Visible = False
            btn_D_TextBox.Visible = False
            btn_D_NumericBox.Visible = False
            btn_D_CheckBox.Visible = False
            btn_D_Date.Visible = False
            btn_D_Comments.Visible = False
            btn_D_Files.Visible = False
            btn_D_Picture.Visible = False
            btn_D_Grid.Visible = False
            btn_D_Lookup.Visible = False
            btn_D_TreeView.Visible = False
            btn_D_ComboBox.Visible = False


            pnl_ED_Library.Visible = False
            pnl_ED_Designer.Visible = False
            pnl_ED_SelectNew.Visible = False
            pnl_ED_Start.Visible = False

            lbl_Instructions.Visible = True
            ' This overrides the True set above, so FlowLayoutPanel4 stays hidden unless the
            ' Designer branch shows it again.
            Me.FlowLayoutPanel4.Visible = False

            flpWindowNames.Controls.Clear()
            flpElasticWindows.Controls.Clear()

            Me.Text = "Interactive UI Designer"
            SetChanged(False)

            lblMenuIndicator.Text = ""
            lblFields.Text = ""

            ' Start clears all three name fields, so the next Designer title starts empty.
            If sWhere = "Start" Then

                pnl_ED_Start.Visible = True
                pnl_ED_Start.Location = New Point(174, 55)
                pnl_ED_Start.Size = New Point(Me.Width - 200, Me.Height - 100)
                pnl_ED_Start.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right
                flpGPModules.Visible = False

                _defaultWindowName = ""
                _editedWindowName = ""
                _currentObjectName = ""

            End If

            lblCurrentObject.Text = ""
            _instructionCaption = ""

            ' GPModules also clears the names, but WindowNames keeps them, so the module chosen
            ' earlier survives into window selection.
            If sWhere = "GPModules" Then

                pnl_Instruction.BackColor = Color.FromArgb(157, 165, 212)

                Me.Text = "Select a GP Module"
                lbl_Instructions.Text = "To Start, select a GP Module from the below selection"
                _instructionCaption = "flpGPModules"
                flpGPModules.Visible = True

                _defaultWindowName = ""
                _editedWindowName = ""
                _currentObjectName = ""

            End If


            ' WindowNames reuses the module instruction text and keeps flpGPModules visible.
            If sWhere = "WindowNames" Then

                pnl_Instruction.BackColor = Color.FromArgb(74, 76, 150)

                Me.Text = "Select a GP Window"
                lbl_Instructions.Text = "To Start, select a GP Module from the below selection"
                _instructionCaption = "flpWindowNames"
                flpGPModules.Visible = True

            End If

            ' Both selection stages share the ten module tiles and the select panel, and the tile
            ' captions and images are reassigned on each entry.
            If sWhere = "GPModules" Or sWhere = "WindowNames" Then

                btn_P_Home.Visible = True
                btn_P_Blank.Visible = True
                btn_P_Edit.Visible = True
                btn_P_Feedback.Visible = True
                btn_P_SystemConfig.Visible = True

                GpModules1.ModuleName.Text = "Inventory"
                GpModules2.ModuleName.Text = "Payroll"
                GpModules3.ModuleName.Text = "Tables"
                GpModules4.ModuleName.Text = "Transaction Entry"
                GpModules5.ModuleName.Text = "Reports"
                GpModules6.ModuleName.Text = "Cards"
                GpModules7.ModuleName.Text = "Grid"
                GpModules8.ModuleName.Text = "Lists"
                GpModules9.ModuleName.Text = "SmartList"
                GPModules10.ModuleName.Text = "Add-ons"

                ' Images are looked up by key, so a key that is not in imgListModules leaves that
                ' tile with no image.
                GpModules1.Image.Image = imgListModules.Images("Payroll")
                GpModules2.Image.Image = imgListModules.Images("Purchasing")
                GpModules3.Image.Image = imgListModules.Images("Sales")
                GpModules4.Image.Image = imgListModules.Images("Inventory")
                GpModules5.Image.Image = imgListModules.Images("FinancialManagement")
                GpModules6.Image.Image = imgListModules.Images("Cards")
                GpModules7.Image.Image = imgListModules.Images("Fixed_Assets")
                GpModules8.Image.Image = imgListModules.Images("ProjectAccounting")
                GpModules9.Image.Image = imgListModules.Images("ProjectAccounting")
                GPModules10.Image.Image = imgListModules.Images("ProjectAccounting")

                pnl_ED_SelectNew.Visible = True
                pnl_ED_SelectNew.Location = New Point(174, 55)
                pnl_ED_SelectNew.Size = New Point(Me.Width - 200, Me.Height - 100)
                pnl_ED_SelectNew.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right

            End If
            If sWhere = "WindowNames" Then
                pnl_ED_SelectNew.Visible = True
                pnl_ED_SelectNew.Location = New Point(174, 55)
                pnl_ED_SelectNew.Size = New Point(Me.Width - 200, Me.Height - 100)
                pnl_ED_SelectNew.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right

            End If

            If sWhere = "Controls" Then

                pnl_Instruction.BackColor = Color.FromArgb(111, 121, 179)

                pnl_ED_Library.Visible = True
                pnl_ED_Library.Location = New Point(174, 55)
                pnl_ED_Library.Size = New Point(Me.Width - 200, Me.Height - 100)
                pnl_ED_Library.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right

            End If
            ' The Designer panel starts 70 pixels lower and is 75 pixels shorter than the other
            ' stages. At 1500×950 it is 1300×775, where the others are 1300×850.
            If sWhere = "Designer" Then

                pnl_ED_Designer.Visible = True
                pnl_ED_Designer.Location = New Point(174, 125)
                pnl_ED_Designer.Size = New Point(Me.Width - 200, Me.Height - 175)
                pnl_ED_Designer.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right

                lblMenuIndicator.Text = "Transaction Entry"
                lblFields.Text = "Key Values"
                grpGPWindowFields.Text = "Key Values"
                ' The title is built from both name fields, so they must be set before this stage
                ' is entered.
                Me.Text = "Designer Module " & _defaultWindowName & " Window " & _editedWindowName

                cmbTabImage.SelectedItem = Nothing
                cmbTabImage.SelectedItem = ""

                ' In this stage the page buttons are hidden and the control buttons are shown and
                ' enabled in their place.
                btn_P_Home.Visible = False
                btn_P_Blank.Visible = False
                btn_P_Edit.Visible = False
                btn_P_Feedback.Visible = False
                btn_P_SystemConfig.Visible = False
                Me.FlowLayoutPanel4.Visible = True

                btn_D_Label.Visible = True
                btn_D_TextBox.Visible = True
                btn_D_NumericBox.Visible = True
                btn_D_CheckBox.Visible = True
                btn_D_Date.Visible = True
                btn_D_Comments.Visible = True
                btn_D_Files.Visible = True
                btn_D_Picture.Visible = True
                btn_D_Grid.Visible = True
                btn_D_Lookup.Visible = True
                btn_D_TreeView.Visible = True
                btn_D_ComboBox.Visible = True

                btn_D_Label.Enabled = True
                btn_D_TextBox.Enabled = True
                btn_D_NumericBox.Enabled = True
                btn_D_CheckBox.Enabled = True
                btn_D_Date.Enabled = True
                btn_D_Comments.Enabled = True
                btn_D_Files.Enabled = True
                btn_D_Picture.Enabled = True
                btn_D_Grid.Enabled = True
                btn_D_Lookup.Enabled = True
                btn_D_TreeView.Enabled = True
                btn_D_ComboBox.Enabled = True

            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Finds the property named sMessage among the form's type descriptor properties and writes t
    ''' into the private isReadOnly field of its ReadOnlyAttribute through reflection. Nothing here
    ''' catches exceptions, so an unknown property name throws to the caller.
    ''' </summary>
    Private Sub SetPropertyReadOnly(sMessage As String, t As Boolean)

        Dim pd As System.ComponentModel.MemberDescriptor = TypeDescriptor.GetProperties(Me.[GetType]())(sMessage)
        Dim attrib As ReadOnlyAttribute = DirectCast(pd.Attributes(GetType(ReadOnlyAttribute)), ReadOnlyAttribute)
        Dim fld As System.Reflection.FieldInfo = attrib.[GetType]().GetField("isReadOnly", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
        fld.SetValue(attrib, t)

    End Sub

    ''' <summary>
    ''' Swallows every exception, so a failed query leaves flpElasticWindows visible but empty, or
    ''' partly filled.
    ''' </summary>
    Private Sub LoadElasticWindows()

        Dim cmd As New SqlCommand()
        Dim sqlConn As New SqlConnection
        Dim reader As SqlDataReader
        Dim sSQLStatement As String
        sSQLStatement = ""

        Try


            flpElasticWindows.Visible = True

            flpElasticWindows.Controls.Clear()

            ' This label is set before the query runs, so it shows the current window even when no
            ' rows come back.
            lblCurrentObject.Text = "GP Window " & _defaultWindowName & " Window " & _editedWindowName

            'SQL Statement
            sSQLStatement = "SELECT SQLName from _TTGPWindow Where GPWindowTitle= @GPWindowTitle"

            'Open connection.
            DictionaryAddIn.EnsureConnected(False)
            'Create object 
            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandType = System.Data.CommandType.Text
            cmd.CommandText = sSQLStatement
            ' Spaces are removed from the title before matching, so "Sales Order" is looked up as
            ' "SalesOrder".
            cmd.Parameters.AddWithValue("@GPWindowTitle", _editedWindowName.Replace(" ", ""))
            reader = cmd.ExecuteReader()

            ' An empty result shows a single explanatory label instead of any window entries.
            If reader.HasRows = False Then
                Dim EW_lbl As New Label
                EW_lbl.Width = 350
                EW_lbl.Text = "No Elastic Window Found for this GP Window."
                EW_lbl.TextAlign = ContentAlignment.TopRight
                flpElasticWindows.Controls.Add(EW_lbl)

            Else
                While reader.Read()

                    Dim ewCmd As New daltaDex.advElasticWindowTitle
                    ewCmd.SQLName = reader.Item("SQLName")
                    ewCmd.GPModule = _defaultWindowName
                    ' The displayed name is SQLName with one substring removed: "#", then the
                    ' space-free window title, then a string read from StringTable.
                    ewCmd.WindowName.Text = reader.Item("SQLName").Replace("#" & _editedWindowName.Replace(" ", "") & StringTable.ReadString(113195), "")
                    ewCmd.GPWindowTitle = _editedWindowName

                    ' Clicking an entry raises WindowClick, which runs HandleWindowSelected for
                    ' that window.
                    AddHandler ewCmd.WindowClick, AddressOf HandleWindowSelected
                    flpElasticWindows.Controls.Add(ewCmd)

                End While

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Index 0 is the blank entry and draws nothing. Every other index draws ilTabImages at index
    ''' minus one, at the item's top-left corner.
    ''' </summary>
    Private Sub DrawTabImageItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)

        Try

            If e.Index > 0 Then
                e.Graphics.DrawImage(ilTabImages.Images(e.Index - 1), e.Bounds.Left, e.Bounds.Top)
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Every item is sized to exactly one icon, matching the ItemHeight set during Load.
    ''' </summary>
    Private Sub MeasureTabImageItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)

        Try
            e.ItemHeight = Me.ilTabImages.ImageSize.Height
            e.ItemWidth = Me.ilTabImages.ImageSize.Width
        Catch ex As Exception
        End Try

    End Sub

End Class
End Namespace
