' Pushes the values edited in the property grid back onto the designer control they describe.
' SaveProperties resolves the target by name, either the first tab page or an advPanel found
' through FindPanelByName. For a panel, it branches on advType, converts propGrid.SelectedObject
' to the matching settings class and copies its fields onto the panel and its child controls
' lblName, txtValue, lblRequired and the buttons. Size and position go on last, and the settings
' object is handed back to the grid so any values adjusted here show up. Control names,
' auto-arrangement and a repaint of panelDesigner follow, and any exception goes to the session
' log instead of being raised.
Imports daltaDex

Namespace App
Partial Friend Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the property grid's current settings object to the designer control named advName,
    ''' where "advTab" means the first tab page. It expects propGrid.SelectedObject to already hold
    ''' the settings class that fits that control's type.
    ''' </summary>
    Private Sub SaveProperties(advName As String)
        ' Only the Text Box branch sets these two, when its field name was edited, so
        ' RefreshControlNames at the end runs only for a renamed text box.
        Dim changeField As Boolean = False
        Dim prevField As String = ""
        Try

            Dim zoom As Int32 = Int(tabControlDemo.TabPages.Item(0).Width * 0.3)
            ' A missing name ends the method quietly, before any lookup or change is made.
            If advName Is Nothing Then Exit Sub
            ' Declared as Object so the same variable can hold either a TabPage or an advPanel;
            ' members such as advType are then resolved late, at run time.
            Dim advControl As Object
            If advName = "advTab" Then
                advControl = tabControlDemo.TabPages(0)
            Else
                advControl = FindPanelByName(advName)
            End If

            ' Receives whichever settings object a branch below applies, and is given back to the
            ' grid once the branches are done. An advType that matches none of the branches leaves
            ' it as this bare Object.
            Dim data As Object = New Object

            ' The type test is exact, so only an advPanel itself enters this block. Each branch
            ' below compares advType on its own, so exactly one of them does the work for a given
            ' panel.
            If advControl.GetType Is GetType(daltaDex.advPanel) AndAlso Not advControl Is Nothing Then
                If advControl.advType = "Text Box" Then 'Lets set all  controls on textbox
                    Dim settings As AppSettings_Textbox = New AppSettings_Textbox
                    ' The instance created on the line above is replaced at once by the grid's
                    ' object. If the grid holds some other settings class, the conversion throws
                    ' and the catch at the end logs it.
                    settings = propGrid.SelectedObject
                    Dim panel As advPanel = advControl

                    ' Compares the panel's current name with the edited one before overwriting it,
                    ' so the old name can be passed to RefreshControlNames after all changes are
                    ' in place.
                    If panel.FieldName <> settings.FieldName Then
                        changeField = True
                        prevField = settings.FieldName
                    End If

                    panel.DataType = settings.DataType
                    panel.DisplayOnly = settings.DisplayOnly
                    panel.DefaultValue = settings.DefaultValue
                    panel.SQLScript = settings.SQLScript
                    panel.FieldName = settings.FieldName
                    panel.Location = settings.Location
                    panel.Required = settings.Required
                    panel.Size = settings.Size
                    panel.MiddlePoint = settings.MiddlePoint
                    panel.ToolTip = settings.ToolTip

                    panel.Casing = settings.Casing
                    panel.MaxLength = settings.MaxLength

                    ' Only Nothing falls back to the type caption; an empty field name leaves the
                    ' label blank.
                    If settings.FieldName Is Nothing Then
                        panel.Controls("lblName").Text = advControl.advType
                    Else
                        panel.Controls("lblName").Text = settings.FieldName
                    End If
                    ' Writing "" back into settings means the grid shows an empty default once the
                    ' object is handed back at the end, and the comparison on the next line never
                    ' meets Nothing.
                    If settings.DefaultValue Is Nothing Then settings.DefaultValue = ""
                    ' An empty default shows placeholder text in the designer so the field is not
                    ' drawn blank.
                    If settings.DefaultValue = "" Then
                        panel.Controls("txtValue").Text = "Something"
                    Else
                        panel.Controls("txtValue").Text = settings.DefaultValue
                    End If

                    ' Required-field styling for the text box is handed to ApplyRequiredStyle,
                    ' while most other branches below do the same styling inline.
                    ApplyRequiredStyle(panel)

                    ' Size and location were already copied into the panel's own properties above;
                    ' setting Width, Height, Left and Top here moves and sizes the control on the
                    ' designer surface.
                    panel.Width = settings.Size.Width
                    panel.Height = settings.Size.Height
                    panel.Left = settings.Location.X
                    panel.Top = settings.Location.Y

                    ' MiddlePoint moves the split between caption and input. With MiddlePoint 20
                    ' and a 300 wide panel, txtValue starts at 100 and is 300 - 100 - 2 = 198
                    ' wide, and lblName is 91 wide, leaving a gap of 9 before the input.
                    panel.Controls("txtValue").Left = 80 + settings.MiddlePoint
                    panel.Controls("txtValue").Width = panel.Width - panel.Controls("txtValue").Left - 2
                    panel.Controls("lblName").Width = 71 + settings.MiddlePoint
                    panel.Update()

                    ' The settings object, including the normalized default value, becomes what is
                    ' handed back to the grid.
                    data = settings

                End If

                If advControl.advType = "Numeric Box" Then 'lets set all controls On numberic box
                    Dim settings As AppSettings_NumericBox = New AppSettings_NumericBox
                    ' As in the other branches, the object the user edited in the grid replaces
                    ' the new instance.
                    settings = propGrid.SelectedObject

                    Dim panel As advPanel = advControl
                    panel.DataType = settings.DataType
                    panel.DisplayOnly = settings.DisplayOnly
                    panel.FieldName = settings.FieldName
                    panel.Location = settings.Location
                    panel.MiddlePoint = settings.MiddlePoint
                    panel.Size = settings.Size
                    panel.Required = settings.Required
                    panel.ToolTip = settings.ToolTip
                    panel.DefaultValue = settings.DefaultValue
                    panel.SQLScript = settings.SQLScript
                    If settings.FieldName Is Nothing Then
                        panel.Controls("lblName").Text = advControl.advType
                    Else
                        panel.Controls("lblName").Text = settings.FieldName
                    End If

                    ' Same normalization as the text box, so the grid later shows "" rather than
                    ' nothing.
                    If settings.DefaultValue Is Nothing Then settings.DefaultValue = ""
                    If settings.DefaultValue = "" Then
                        panel.Controls("txtValue").Text = "Somehting"
                    Else
                        panel.Controls("txtValue").Text = settings.DefaultValue
                    End If

                    ' Required fields get a bold caption and the lblRequired marker brought in
                    ' front; optional ones get a regular caption with the marker hidden and sent
                    ' behind.
                    If panel.Required Then
                        ' A new Font is built from the current one with only the style changed, so
                        ' family and size stay as they were.
                        panel.Controls("lblName").Font = New Font(panel.Controls("lblName").Font, FontStyle.Bold)
                        panel.Controls("lblRequired").Visible = True
                        panel.Controls("lblRequired").BringToFront()
                    Else
                        panel.Controls("lblName").Font = New Font(panel.Controls("lblName").Font, FontStyle.Regular)
                        panel.Controls("lblRequired").Visible = False
                        panel.Controls("lblRequired").SendToBack()
                    End If

                    panel.Width = settings.Size.Width
                    panel.Height = settings.Size.Height
                    panel.Left = settings.Location.X
                    panel.Top = settings.Location.Y

                    panel.Controls("txtValue").Left = 80 + settings.MiddlePoint 'place label over text box.
                    panel.Controls("txtValue").Width = panel.Width - panel.Controls("txtValue").Left - 2 'place label over text box.
                    panel.Controls("lblName").Width = 71 + settings.MiddlePoint 'place label over text box.
                    panel.Update()

                    data = settings
                End If

                ' The check box branch copies no default value or Required flag and sets no
                ' placeholder; it only sets the caption, size, position and the MiddlePoint split.
                If advControl.advType = "Check Box" Then
                    Dim settings As AppSettings_CheckBox = New AppSettings_CheckBox
                    settings = propGrid.SelectedObject

                    Dim panel As advPanel = advControl
                    panel.DataType = settings.DataType
                    panel.DisplayOnly = settings.DisplayOnly
                    panel.FieldName = settings.FieldName
                    panel.Location = settings.Location
                    panel.MiddlePoint = settings.MiddlePoint
                    panel.Size = settings.Size
                    panel.ToolTip = settings.ToolTip

                    If settings.FieldName Is Nothing Then
                        panel.Controls("lblName").Text = advControl.advType
                    Else
                        panel.Controls("lblName").Text = settings.FieldName
                    End If

                    panel.Width = settings.Size.Width
                    panel.Height = settings.Size.Height
                    panel.Left = settings.Location.X
                    panel.Top = settings.Location.Y

                    panel.Controls("txtValue").Left = 80 + settings.MiddlePoint
                    panel.Controls("txtValue").Width = panel.Width - panel.Controls("txtValue").Left - 2
                    panel.Controls("lblName").Width = 71 + settings.MiddlePoint
                    panel.Update()

                    data = settings
                End If

                If advControl.advType = "Picture Box" Then
                    Dim settings As AppSettings_PictureBox = New AppSettings_PictureBox
                    settings = propGrid.SelectedObject

                    Dim panel As advPanel = advControl
                    panel.DataType = settings.DataType
                    panel.DisplayOnly = settings.DisplayOnly
                    panel.FieldName = settings.FieldName
                    panel.Location = settings.Location
                    panel.Required = settings.Required
                    panel.Format = settings.Format
                    panel.Size = settings.Size
                    ' The ShowScanner setting is stored on the panel under the name Scanner.
                    panel.Scanner = settings.ShowScanner
                    panel.ToolTip = settings.ToolTip

                    ' The child layout is rebuilt only when Format differs from the one last
                    ' applied, so saving again without changing Format leaves any manual
                    ' adjustments to the children in place.
                    If panel.PreviousFormat <> settings.Format Then
                        ' "Column" stacks the buttons on the left at x = 1, 25 apart (tops 15, 40,
                        ' 65, 90), under a 16 high caption, with a 200 high value area beside
                        ' them. Any other value gets the row layout in the Else part.
                        If settings.Format = "Column" Then
                            ' Writing the forced size back into settings matters because the Width
                            ' and Height lines further down read settings.Size. Without it, they
                            ' would undo this resize. With a designer 600 wide, the panel becomes
                            ' 580 by 205.
                            settings.Size = New Size(panelDesigner.Width - 20, 205)
                            panel.Size = New Size(panelDesigner.Width - 20, 205)
                            panel.Controls("txtValue").Top = 16
                            panel.Controls("txtValue").Height = 200
                            panel.Controls("txtValue").Left = 25
                            panel.Controls("txtValue").Width = panel.Width - 20

                            panel.Controls("btnScan").Left = 1
                            panel.Controls("btnFiles").Left = 1
                            panel.Controls("btnCamera").Left = 1
                            panel.Controls("btnPaste").Left = 1

                            panel.Controls("btnScan").Top = 15
                            panel.Controls("btnFiles").Top = 40
                            panel.Controls("btnCamera").Top = 65
                            panel.Controls("btnPaste").Top = 90

                            panel.Controls("lblName").Width = panelDesigner.Width - 20
                            panel.Controls("lblName").Height = 16

                        Else 'Row
                            ' The row layout is 90 high. The caption sits at the left, 45 wide;
                            ' three buttons share x = 55 and btnPaste sits at x = 30, with the
                            ' value area starting at 80 and filling the remaining width.
                            settings.Size = New Size(panelDesigner.Width - 20, 90)
                            panel.Size = New Size(panelDesigner.Width - 20, 90)
                            panel.Controls("txtValue").Top = 0
                            panel.Controls("txtValue").Height = 85
                            panel.Controls("txtValue").Left = 80
                            panel.Controls("txtValue").Width = panel.Width - 80

                            panel.Controls("btnScan").Top = 0
                            panel.Controls("btnFiles").Top = 25
                            panel.Controls("btnCamera").Top = 50
                            panel.Controls("btnPaste").Top = 25

                            panel.Controls("btnScan").Left = 55
                            panel.Controls("btnFiles").Left = 55
                            panel.Controls("btnCamera").Left = 55
                            panel.Controls("btnPaste").Left = 30

                            panel.Controls("lblName").Width = 45
                            panel.Controls("lblName").Height = 25
                        End If
                    End If
                    ' Recording the applied format is what lets the check above skip the rebuild
                    ' on the next save when nothing changed.
                    panel.PreviousFormat = settings.Format

                    ' The ShowScanner setting drives the visibility of btnPaste.
                    If settings.ShowScanner Then
                        panel.Controls("btnPaste").Visible = True
                    Else
                        panel.Controls("btnPaste").Visible = False
                    End If

                    ApplyRequiredStyle(panel)

                    If settings.FieldName Is Nothing Then
                        panel.Controls("lblName").Text = "Picture Box"
                    Else
                        panel.Controls("lblName").Text = settings.FieldName
                    End If

                    ' settings.Size here already includes any size forced by a format change
                    ' above.
                    panel.Width = settings.Size.Width
                    panel.Height = settings.Size.Height
                    panel.Left = settings.Location.X
                    panel.Top = settings.Location.Y

                    data = settings
                End If

                If advControl.advType = "Combo Box" Then
                    Dim settings As AppSettings_ComboBox = New AppSettings_ComboBox
                    settings = propGrid.SelectedObject

                    Dim panel As advPanel = advControl
                    panel.DataType = settings.DataType
                    panel.DisplayOnly = settings.DisplayOnly
                    panel.FieldName = settings.FieldName
                    panel.Location = settings.Location
                    panel.Size = settings.Size
                    panel.DefaultValue = settings.DefaultValue
                    panel.Required = settings.Required

                    ' The comma-and-quote separator in ComboValues is swapped for a pipe here.
                    panel.ToolTip = settings.ComboValues.Replace((Chr(34) & "," & Chr(34)), "|")
                    panel.ToolTip = settings.ToolTip
                    panel.SQLScript = settings.SQLScript

                    ' Like PreviousFormat for pictures, PreviousExtend makes the btnScan toggle
                    ' and width change run only when Extend actually changes between saves.
                    If panel.PreviousExtend <> settings.Extend Then
                        If settings.Extend Then
                            panel.Controls("txtValue").Width = panel.Controls("txtValue").Left - 10
                            panel.Controls("btnScan").Visible = True
                        Else
                            panel.Controls("txtValue").Width = panel.Controls("txtValue").Left + 10
                            panel.Controls("btnScan").Visible = False
                        End If
                    End If
                    panel.PreviousExtend = settings.Extend

                    If settings.FieldName Is Nothing Then
                        panel.Controls("lblName").Text = advControl.advType
                    Else
                        panel.Controls("lblName").Text = settings.FieldName
                    End If

                    ' The value control of a combo panel is a ComboBox, so the item list can be
                    ' rebuilt from the settings on every save.
                    Dim cmb As ComboBox = panel.Controls("txtValue")
                    cmb.Items.Clear()
                    ' ComboValues is split on a double quote, comma, double quote sequence. For
                    ' example Red","Green","Blue gives Red, Green and Blue, and RemoveEmptyEntries
                    ' drops empty pieces such as one left by a trailing separator.
                    cmb.Items.AddRange(settings.ComboValues.Split({Chr(34) & "," & Chr(34)}, StringSplitOptions.RemoveEmptyEntries))

                    If settings.DefaultValue Is Nothing Then settings.DefaultValue = ""
                    If settings.DefaultValue = "" Then
                        ' Text is set after the items are loaded; an empty default shows "Choose"
                        ' in the designer.
                        panel.Controls("txtValue").Text = "Choose"
                    Else
                        panel.Controls("txtValue").Text = settings.DefaultValue
                    End If

                    If panel.Required Then
                        panel.Controls("lblName").Font = New Font(panel.Controls("lblName").Font, FontStyle.Bold)
                        panel.Controls("lblRequired").Visible = True
                        panel.Controls("lblRequired").BringToFront()
                    Else
                        panel.Controls("lblName").Font = New Font(panel.Controls("lblName").Font, FontStyle.Regular)
                        panel.Controls("lblRequired").Visible = False
                        panel.Controls("lblRequired").SendToBack()
                    End If

                    ' Written again after normalization, so the panel stores "" instead of Nothing
                    ' when no default was given.
                    panel.DefaultValue = settings.DefaultValue
                    panel.ComboValues = settings.ComboValues

                    panel.Width = settings.Size.Width
                    panel.Height = settings.Size.Height
                    panel.Left = settings.Location.X
                    panel.Top = settings.Location.Y

                    ' Same MiddlePoint split as the text box, but the input stops 20 short of the
                    ' panel's right edge instead of 2.
                    panel.Controls("txtValue").Left = 80 + settings.MiddlePoint
                    panel.Controls("txtValue").Width = panel.Width - panel.Controls("txtValue").Left - 20
                    panel.Controls("lblName").Width = 71 + settings.MiddlePoint
                    panel.Update()

                    data = settings
                End If

                If advControl.advType = "Comment Box" Then
                    Dim settings As AppSettings_CommentsBox = New AppSettings_CommentsBox
                    settings = propGrid.SelectedObject

                    Dim panel As advPanel = advControl
                    panel.DataType = settings.DataType
                    panel.DisplayOnly = settings.DisplayOnly
                    panel.FieldName = settings.FieldName
                    panel.Format = settings.Format
                    panel.Required = settings.Required
                    panel.Location = settings.Location
                    panel.Size = settings.Size
                    panel.ToolTip = settings.ToolTip

                    panel.Casing = settings.Casing
                    panel.MaxLength = settings.MaxLength

                    If settings.FieldName Is Nothing Then
                        panel.Controls("lblName").Text = "Comment Box"
                    Else
                        panel.Controls("lblName").Text = settings.FieldName
                    End If

                    If panel.Required Then
                        panel.Controls("lblName").Font = New Font(panel.Controls("lblName").Font, FontStyle.Bold)
                        panel.Controls("lblRequired").Visible = True
                        panel.Controls("lblRequired").BringToFront()
                    Else
                        panel.Controls("lblName").Font = New Font(panel.Controls("lblName").Font, FontStyle.Regular)
                        panel.Controls("lblRequired").Visible = False
                        panel.Controls("lblRequired").SendToBack()
                    End If

                    ' LocationForce is raised only when the width or height actually changes; a
                    ' save that moves the panel without resizing it leaves the flag alone.
                    If Not panel.Width = settings.Size.Width Then panel.Width = settings.Size.Width : panel.LocationForce = True
                    If Not panel.Height = settings.Size.Height Then panel.Height = settings.Size.Height : panel.LocationForce = True
                    panel.Left = settings.Location.X
                    panel.Top = settings.Location.Y

                    data = settings
                End If

                If advControl.advType = "Date Box" Then
                    ' A date box with no default shows a sample date formatted in the short date
                    ' pattern, so the designer displays the date format in use.
                    Dim settings As AppSettings_DateBox = New AppSettings_DateBox()
                    settings = propGrid.SelectedObject

                    Dim panel As advPanel = advControl
                    panel.DataType = settings.DataType
                    panel.DisplayOnly = settings.DisplayOnly
                    panel.DefaultValue = settings.DefaultValue
                    panel.SQLScript = settings.SQLScript
                    panel.FieldName = settings.FieldName
                    panel.Required = settings.Required
                    panel.Location = settings.Location
                    panel.Size = settings.Size
                    panel.ToolTip = settings.ToolTip

                    If settings.FieldName Is Nothing Then
                        panel.Controls("lblName").Text = advControl.advType
                    Else
                        panel.Controls("lblName").Text = settings.FieldName
                    End If

                    If settings.DefaultValue Is Nothing Then settings.DefaultValue = ""
                    If settings.DefaultValue = "" Then
                        panel.Controls("txtValue").Text = FormatDateTime(New Date(2017, 3, 21), DateFormat.ShortDate)
                    Else
                        panel.Controls("txtValue").Text = settings.DefaultValue
                    End If

                    If panel.Required Then
                        panel.Controls("lblName").Font = New Font(panel.Controls("lblName").Font, FontStyle.Bold)
                        panel.Controls("lblRequired").Visible = True
                        panel.Controls("lblRequired").BringToFront()
                    Else
                        panel.Controls("lblName").Font = New Font(panel.Controls("lblName").Font, FontStyle.Regular)
                        panel.Controls("lblRequired").Visible = False
                        panel.Controls("lblRequired").SendToBack()
                    End If

                    panel.Width = settings.Size.Width
                    panel.Height = settings.Size.Height
                    panel.Left = settings.Location.X
                    panel.Top = settings.Location.Y

                    panel.Controls("txtValue").Left = 80 + settings.MiddlePoint
                    panel.Controls("txtValue").Width = panel.Width - panel.Controls("txtValue").Left - 2
                    ' Same caption and input split as the text box, with the input ending 2 short
                    ' of the panel's right edge.
                    panel.Controls("lblName").Width = 71 + settings.MiddlePoint
                    panel.Update()

                    data = settings
                End If

                ' A label panel takes only its type, name, size, position and tooltip; it has no
                ' Required styling and no input layout.
                If advControl.advType = "Label" Then
                    Dim settings As AppSettings_Label = New AppSettings_Label
                    settings = propGrid.SelectedObject

                    Dim panel As advPanel = advControl
                    panel.DataType = settings.DataType
                    panel.FieldName = settings.FieldName
                    panel.Location = settings.Location
                    panel.Size = settings.Size
                    panel.ToolTip = settings.ToolTip

                    If settings.FieldName Is Nothing Then
                        panel.Controls("lblName").Text = "Label"
                    Else
                        panel.Controls("lblName").Text = settings.FieldName
                    End If

                    panel.Width = settings.Size.Width
                    panel.Height = settings.Size.Height
                    panel.Left = settings.Location.X
                    panel.Top = settings.Location.Y

                    data = settings
                End If

                If advControl.advType = "Lookup" Then
                    Dim settings As AppSettings_Lookup = New AppSettings_Lookup
                    settings = propGrid.SelectedObject

                    Dim panel As advPanel = advControl
                    panel.DataType = settings.DataType
                    ' GPLink names the lookup source. The Select below derives the maximum length
                    ' from it.
                    panel.GPLink = settings.GPLink 'get link, and get maxlength
                    panel.Required = settings.Required
                    panel.FieldName = settings.FieldName

                    Select settings.GPLink
                        Case "IC_Item_Master"
                            settings.MaxLength = 65
                        Case "Bank_Codes_Setup"
                            settings.MaxLength = 15
                        Case "Bank_Codes_Header"
                            settings.MaxLength = 15
                        Case "Department_Codes"
                            settings.MaxLength = 30
                        Case "Cash_Acct_Codes"
                            settings.MaxLength = 11
                        Case "Customer_Cards_Setup"
                            settings.MaxLength = 17
                        Case "Customer_Classes_Setup"
                            settings.MaxLength = 10
                        Case "Customer_Maintenance_Setup"
                            settings.MaxLength = 15
                        Case "Customer_Sites_Setup"
                            settings.MaxLength = 15
                        Case "Cash_Drawer_Locations_Setup"
                            settings.MaxLength = 15
                        Case "Other_Lookup_Setup"
                            settings.MaxLength = 15
                        Case "Employee_Code_Setup"
                            settings.MaxLength = 17
                        Case "Resource_Setup"
                            settings.MaxLength = 17
                        Case "GL_Accounts_Setup"
                            settings.MaxLength = 20
                    End Select
                    ' Copied only after the Select, so the panel receives the derived length and
                    ' not the value the user typed.
                    panel.MaxLength = settings.MaxLength

                    panel.Location = settings.Location
                    panel.Size = settings.Size
                    panel.ToolTip = settings.ToolTip

                    If settings.FieldName Is Nothing Then
                        panel.Controls("lblName").Text = advControl.advType
                    Else
                        panel.Controls("lblName").Text = settings.FieldName
                    End If

                    If panel.Required Then
                        panel.Controls("lblName").Font = New Font(panel.Controls("lblName").Font, FontStyle.Bold)
                        panel.Controls("lblRequired").Visible = True
                        panel.Controls("lblRequired").BringToFront()
                    Else
                        panel.Controls("lblName").Font = New Font(panel.Controls("lblName").Font, FontStyle.Regular)
                        panel.Controls("lblRequired").Visible = False
                        panel.Controls("lblRequired").SendToBack()
                    End If

                    panel.Width = settings.Size.Width
                    panel.Height = settings.Size.Height
                    panel.Left = settings.Location.X
                    panel.Top = settings.Location.Y

                    ' Lookup layout uses an offset of 81 and leaves 17 at the right. With
                    ' MiddlePoint 0 and a 300 wide panel, the input starts at 81 and is 300 - 81 -
                    ' 17 = 202 wide.
                    panel.Controls("txtValue").Left = 81 + settings.MiddlePoint
                    panel.Controls("txtValue").Width = panel.Width - panel.Controls("txtValue").Left - 17
                    panel.Controls("lblName").Width = 71 + settings.MiddlePoint
                    panel.Update()

                    data = settings

                End If

                ' A files panel copies no DataType. Like the grid and tree view branches below, it
                ' sets no child layout, only the caption, size and position.
                If advControl.advType = "Files" Then
                    Dim settings As AppSettings_Files = New AppSettings_Files
                    settings = propGrid.SelectedObject

                    Dim panel As advPanel = advControl
                    panel.DisplayOnly = settings.DisplayOnly
                    panel.Required = settings.Required
                    panel.FieldName = settings.FieldName
                    panel.Location = settings.Location
                    panel.Size = settings.Size
                    panel.ToolTip = settings.ToolTip

                    If settings.FieldName Is Nothing Then
                        panel.Controls("lblName").Text = "Files"
                    Else
                        panel.Controls("lblName").Text = settings.FieldName
                    End If

                    If panel.Required Then
                        panel.Controls("lblName").Font = New Font(panel.Controls("lblName").Font, FontStyle.Bold)
                        panel.Controls("lblRequired").Visible = True
                        panel.Controls("lblRequired").BringToFront()
                    Else
                        panel.Controls("lblName").Font = New Font(panel.Controls("lblName").Font, FontStyle.Regular)
                        panel.Controls("lblRequired").Visible = False
                        panel.Controls("lblRequired").SendToBack()
                    End If

                    panel.Width = settings.Size.Width
                    panel.Height = settings.Size.Height
                    panel.Left = settings.Location.X
                    panel.Top = settings.Location.Y
                    data = settings
                End If

                If advControl.advType = "Grid" Then
                    Dim settings As AppSettings_Grid = New AppSettings_Grid
                    settings = propGrid.SelectedObject

                    Dim panel As advPanel = advControl
                    panel.DataType = settings.DataType
                    ' Grid and tree view panels carry MaxLength and SQLScript but have no Required
                    ' flag or styling.
                    panel.MaxLength = settings.MaxLength
                    panel.DisplayOnly = settings.DisplayOnly
                    panel.SQLScript = settings.SQLScript
                    panel.FieldName = settings.FieldName
                    panel.Location = settings.Location
                    panel.Size = settings.Size
                    panel.ToolTip = settings.ToolTip

                    If settings.FieldName Is Nothing Then
                        panel.Controls("lblName").Text = "Grid"
                    Else
                        panel.Controls("lblName").Text = settings.FieldName
                    End If

                    panel.Width = settings.Size.Width
                    panel.Height = settings.Size.Height
                    panel.Left = settings.Location.X
                    panel.Top = settings.Location.Y

                    data = settings

                End If

                If advControl.advType = "TreeView" Then
                    Dim settings As AppSettings_TreeView = New AppSettings_TreeView
                    settings = propGrid.SelectedObject

                    Dim panel As advPanel = advControl
                    panel.DataType = settings.DataType
                    panel.MaxLength = settings.MaxLength
                    panel.DisplayOnly = settings.DisplayOnly
                    panel.FieldName = settings.FieldName
                    panel.SQLScript = settings.SQLScript
                    panel.Location = settings.Location
                    panel.Size = settings.Size
                    panel.ToolTip = settings.ToolTip

                    If settings.FieldName Is Nothing Then
                        panel.Controls("lblName").Text = "TreeView"
                    Else
                        panel.Controls("lblName").Text = settings.FieldName
                    End If

                    panel.Width = settings.Size.Width
                    panel.Height = settings.Size.Height
                    panel.Left = settings.Location.X
                    panel.Top = settings.Location.Y

                    data = settings

                End If

                ' Handing the settings object back to the grid refreshes what it shows, including
                ' values this method changed, such as a normalized default, a forced picture size
                ' or a derived lookup length.
                propGrid.SelectedObject = data
                If data.GetType Is GetType(advPanel) Then ShowControlName(data)
            End If

            ' The tab page branch runs only when advName was "advTab", since that is the only path
            ' that assigns a TabPage.
            If advControl.GetType Is GetType(System.Windows.Forms.TabPage) AndAlso Not advControl Is Nothing Then
                Dim settings As AppSettings_ElasticWindow = New AppSettings_ElasticWindow
                settings = propGrid.SelectedObject

                Dim page As TabPage = advControl
                ' The table name is rebuilt on every save from the edited window's name with
                ' spaces removed and the tab name, so renaming the tab changes the table name as
                ' well.
                settings.TableName = "AT_ElasticWindows_" & _editedWindowName.Replace(" ", "") & Chr(39) & "_" & settings.TabName
                ' Backcolor is read through .Value, so it must hold a value when this runs. If it
                ' is empty, the exception is caught and logged.
                page.BackColor = settings.Backcolor.Value
                page.Name = settings.TabName
                page.AccessibleDescription = settings.Description
                page.ToolTipText = settings.ToolTip
                ' The window width comes from the first three characters of the size combo's text.
                ' For example, "800 x 600" gives Val("800") = 800, and the same number goes to
                ' ApplyWindowSize.
                page.Width = Val(Strings.Left(cmbElasticWindowSize.Text, 3))
                ApplyWindowSize(CInt(Val(Strings.Left(cmbElasticWindowSize.Text, 3))))

                'set tab
                page.Text = settings.TabName
                ' Called after TableName is set, so LoadWindowState receives the name just built.
                LoadWindowState(settings.TableName)
                ' Handing settings back lets the grid show the regenerated TableName.
                propGrid.SelectedObject = settings
            End If

            ' Passed the name the text box had before this save, and runs only after all the
            ' panel's properties already hold the new name.
            If changeField Then RefreshControlNames(prevField)
            ' Auto-arrangement runs last, after every size and position was applied, so it can
            ' move panels away from the locations just saved.
            If chkAutoPosition.Checked Then ArrangePanels()
            panelDesigner.Refresh()

        Catch ex As Exception
            ' Any failure, including a settings object of the wrong type in the grid or a missing
            ' child control, is logged here and not raised. Changes applied before the failure
            ' stay on the control.
            DictionaryAddIn.WriteSessionLog("Create/Save Control", "Control", "", ex.Message)
        End Try
    End Sub

End Class
End Namespace
