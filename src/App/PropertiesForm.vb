' Builds a read-only inspection window for a Dexterity form, one of its windows, or a single
' selected object. On load, a selected object goes straight into the property grid. Otherwise the
' form is shown there, and cmdRefresh_Data uses reflection to walk every window and sub-window.
' For each visible element it reads the name, the type and a value property whose name comes from
' the string table, and from these it builds a grid table, a padded text listing and a
' brace-wrapped JSON text. If a window is also set, cmdRefresh_DataLine does the same for that
' window's fields, and the load handler then fills the window list, a looked-up value and grouped
' spec entries from lists the caller fills beforehand. The remaining handlers search the grid,
' copy the listings, re-run the scan and write the text box value back.
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Class PropertiesForm
    ''' <summary>
    ''' Form scanned by cmdRefresh_Data and shown in the property grid on load; when it is Nothing
    ''' and no _selectedObject is set, the load handler exits before filling anything.
    ''' </summary>
    Public _dictionaryForm As Microsoft.Dexterity.Bridge.DictionaryForm
    ''' <summary>
    ''' Single window whose Fields feed cmdRefresh_DataLine; it is only read on load when the form
    ''' is also set, because the load handler has already exited otherwise.
    ''' </summary>
    Public _window As Microsoft.Dexterity.Bridge.Window
    ''' <summary>
    ''' When set before the form loads, only this object is shown in the property grid, and every
    ''' other setup step on load is skipped.
    ''' </summary>
    Public _selectedObject As Object
    ''' <summary>
    ''' Compared on load with "SharePoint" and "StartupPath" to pick the first tab shown; any other
    ''' value leaves the default tab.
    ''' </summary>
    Public _initialTab As String = ""
    ''' <summary>
    ''' Passed through FormEventHandlers.GetDescription for a label, and used as the key prefix when
    ''' Button5 writes the text box value.
    ''' </summary>
    Public _ewKeys As String = ""
    ''' <summary>
    ''' Placed between the first window's list name and a string-table suffix to build the key whose
    ''' looked-up value fills txtURL on load.
    ''' </summary>
    Public _windowSuffix As String = ""
    Private xstrStartupPath As String = ""

    ''' <summary>
    ''' Parallel lists read by the same index on load: every index of _specNames also needs an entry
    ''' in _groupHeaders, _specValues and _specOptions, or the lookup throws and the load handler's
    ''' catch shows its message.
    ''' </summary>
    Public _groupHeaders As ArrayList = New ArrayList
    Public _specNames As ArrayList = New ArrayList
    Public _specValues As ArrayList = New ArrayList
    Public _specOptions As ArrayList = New ArrayList

    ''' <summary>
    ''' Shown, trimmed, after a string-table prefix in the values label on load.
    ''' </summary>
    Public _ewValuesText As String = ""

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid table, the text listing and the JSON text from scratch on each call, so
    ''' nothing from an earlier run survives. An element qualifies only with a non-empty name, a
    ''' FieldID property and a readable value property. Every qualifying element adds a grid row,
    ''' while the text and JSON outputs depend on the all-windows box, the element's design and
    ''' whether a table name matches.
    ''' </summary>
    Private Sub cmdRefresh_Data()

        Dim dt As DataTable = New DataTable()
        Dim allText As String = ""
        Dim strAllText_WithDefault As String = ""
        Dim design As String = ""
        Dim tableName As String = ""
        Dim firstLoop As Boolean = False
        Dim WindowName As String = ""
        Dim firstWindowName As String = ""
        ' These three are shared by every element of every window and sub-window and are
        ' cleared at the start of each element, so no element keeps the previous element's value.
        Dim xfieldName As String = ""
        Dim fieldTypeName As String = ""
        Dim xDefValue As String = ""
        Dim errorShown As Boolean = False
        Dim formHeader As String = ""
        Dim allText_JSON As String = ""

        ' The fourth column's header comes from the same string-table entry as the value
        ' property's name, so row values can be assigned by that name below.
        Dim coln = dt.Columns.Add("Property", GetType(System.String))
        dt.Columns.Add("AllProperty", GetType(System.String))
        dt.Columns.Add("FieldName", GetType(System.String))
        dt.Columns.Add(StringTable.ReadString(111736), GetType(System.String))

        ' Exits before the Try, leaving the text boxes and grid as an earlier call left them.
        If _dictionaryForm Is Nothing Then Exit Sub
        Try
            ' firstLoop and formHeader are local and freshly empty here, so this block runs on
            ' every call; WindowName is still empty too, so the header and the opening text hold
            ' the form name with no window name.
            If firstLoop = False Then
                If formHeader = "" Then
                    formHeader = "Window : " & WindowName.Replace(vbTab, "") & _dictionaryForm.Name.ToString & "Window"
                End If

                ' Opening text of the listing: the user name and today's short date between
                ' string-table fragments, then the form name. Field lines are appended after it
                ' and a footer at the end.
                allText = StringTable.ReadString(4098302) & Dynamics.Globals.UserName.Value.ToString & StringTable.ReadString(4098520) & Today.ToShortDateString & StringTable.ReadString(4098559) & WindowName & StringTable.ReadString(4098717) & WindowName.Replace(vbTab, "") & _dictionaryForm.Name.ToString & StringTable.ReadString(4099007)
                firstLoop = True
            End If

            If _dictionaryForm Is Nothing Then Exit Sub

            ' Elements are read through late binding and reflection, so the loop accepts whatever
            ' element types the windows return rather than one declared class.
            For Each w As Object In _dictionaryForm.Windows
                'get all visual elements first
                For Each vis As Object In w.VisibleFocusOrder
                    xfieldName = ""
                    fieldTypeName = ""
                    xDefValue = ""
                    Try
                        ' Scans every public property; only the presence of the three names
                        ' matters, in whatever order GetProperties returns them. A FieldID
                        ' property only marks the element as a field and records its runtime type
                        ' name for the design lookup.
                        For Each proper As Object In vis.GetType.GetProperties
                            Dim pName = proper.Name
                            If pName = "Name" Then
                                xfieldName = proper.GetValue(vis, Nothing).ToString
                            ElseIf pName = "FieldID" Then
                                fieldTypeName = vis.GetType.ToString
                            ElseIf pName = StringTable.ReadString(111736) Then
                                xDefValue = ""
                                Try
                                    ' Two element types named in the string table never get a
                                    ' value. For the rest the value gets a trailing tab, so an
                                    ' empty value still becomes a one-character string and passes
                                    ' the non-empty test below; a failed read is swallowed and
                                    ' leaves the value empty, which skips the element.
                                    If (vis.GetType.ToString <> StringTable.ReadString(111965)) And (vis.GetType.ToString <> StringTable.ReadString(112038)) Then
                                        xDefValue = proper.GetValue(vis, Nothing).ToString & vbTab
                                    End If
                                Catch ex As Exception

                                End Try

                            End If

                        Next
                    Catch ex As Exception
                        ' errorShown limits the message to one showing per call however many
                        ' elements fail; an element whose property scan fails may still qualify
                        ' below with whatever was read before the failure.
                        If errorShown = False Then
                            DictionaryAddIn.ShowMessage(StringTable.ReadString(112121) & ex.Message, StringTable.ReadString(112204), 0, 0, "", Nothing, StringTable.ReadString(12546))
                        End If
                        errorShown = True
                    End Try

                    If xfieldName <> "" Then

                        If Not String.IsNullOrEmpty(fieldTypeName) Then
                            If Not String.IsNullOrEmpty(xDefValue) Then

                                Dim dr As DataRow = dt.NewRow()
                                ' Keeps the text starting one character after the start of the
                                ' first "populations" match, up to the next match. With fewer than
                                ' two matches the second InStr yields 0, Substring gets a length
                                ' of -1 and throws to the outer handler.
                                WindowName = w.FullName
                                WindowName = WindowName.Substring(InStr(WindowName, "populations"))
                                WindowName = WindowName.Substring(0, InStr(WindowName, "populations") - 1)
                                dr("Property") = WindowName
                                dr("AllProperty") = xfieldName
                                ' Design key: starts eight characters after the start of the first
                                ' "Navigation" in the type name (1-based InStr plus 7), then drops
                                ' "Window". With no match InStr returns 0 and only the first seven
                                ' characters are dropped.
                                dr("FieldName") = fieldTypeName.Substring((InStr(fieldTypeName, "Navigation") + 7)).Replace("Window", "")
                                dr(StringTable.ReadString(111736)) = xDefValue

                                ' With the box checked, the label joins the window name and field
                                ' name with " Window" between them, so like-named fields of
                                ' different windows stay apart; unchecked, it is the bare field
                                ' name.
                                If chkIncludeAllWindows.Checked = True Then
                                    strAllText_WithDefault = WindowName.Replace(" Window", "") & " Window" & xfieldName
                                Else
                                    strAllText_WithDefault = xfieldName
                                End If

                                design = fieldTypeName.Substring((InStr(fieldTypeName, "Navigation") + 7)).Replace("Window", "")

                                ' Reset for each element, so a design with no matching case leaves
                                ' the table name empty; such an element still gets its grid row
                                ' and JSON entry but no line in the text listing.
                                tableName = ""
                                Select Case design
                                    Case StringTable.ReadString(112255)
                                        tableName = StringTable.ReadString(792922)
                                    Case StringTable.ReadString(112270), StringTable.ReadString(112281)
                                        tableName = StringTable.ReadString(792922)
                                    Case StringTable.ReadString(112303)
                                        tableName = StringTable.ReadString(4099934)
                                    Case StringTable.ReadString(112318)
                                        tableName = StringTable.ReadString(113250)
                                    Case StringTable.ReadString(112335)
                                        tableName = StringTable.ReadString(4099963)
                                End Select

                                dt.Rows.Add(dr)

                                ' firstWindowName is set only after the first window's loop
                                ' ends. With the box unchecked, only the first window feeds the
                                ' text and JSON, while grid rows come from every window.
                                If chkIncludeAllWindows.Checked = True Or firstWindowName = "" Then
                                    strAllText_WithDefault = strAllText_WithDefault.Replace(StringTable.ReadString(113198), "").Replace("Window", "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(vbTab, "")
                                    If Not design.Contains(StringTable.ReadString(4099988)) Then
                                        ' Key part of a JSON entry: the cleaned label plus a
                                        ' string-table fragment, padded or cut to exactly 45
                                        ' characters by Left. Designs that contain a certain
                                        ' string-table fragment are left out of the JSON only.
                                        allText_JSON = allText_JSON & StringTable.ReadString(4100009) & Strings.Left(strAllText_WithDefault.Trim() & StringTable.ReadString(795731) & Space(45), 45) & StringTable.ReadString(4100022)

                                        ' Three designs and blank values get the trimmed value
                                        ' between string-table fragments; other values go in raw,
                                        ' trailing tab included. Because every value ends in a
                                        ' tab, a stored empty value trims to blank and takes the
                                        ' first branch.
                                        If design = StringTable.ReadString(112318) Or design = StringTable.ReadString(112255) Or design = StringTable.ReadString(112335) Or xDefValue.Trim = "" Then
                                            allText_JSON = allText_JSON & StringTable.ReadString(795731) & xDefValue.Trim & StringTable.ReadString(4100031)
                                        Else
                                            allText_JSON = allText_JSON & xDefValue & StringTable.ReadString(4100040)
                                        End If
                                    End If
                                    ' Aligns the table column: a 10-character label gets 35 spaces
                                    ' to reach 45; a label longer than 45 once trimmed is kept
                                    ' whole with one space, so its line runs past the column.
                                    If strAllText_WithDefault.Trim.Length > 45 Then
                                        strAllText_WithDefault = strAllText_WithDefault & Space(1)
                                    Else
                                        strAllText_WithDefault = Strings.Left(strAllText_WithDefault & Space(45), 45)
                                    End If


                                    If Not tableName.Trim = "" Then
                                        allText = allText & vbCrLf & strAllText_WithDefault & vbTab & tableName.Trim & vbLf
                                    End If

                                End If
                            End If
                        End If
                    End If
                Next

                ' Sub-windows are fetched through a late-bound member whose name is held in the
                ' string table; when that member returns Nothing, only the window's own elements
                ' count.
                If CallByName(w, StringTable.ReadString(111932), CallType.Get) IsNot Nothing Then
                    For Each subWindow As Object In CallByName(w, StringTable.ReadString(111932), CallType.Get)
                        For Each vis As Object In subWindow.VisibleFocusOrder
                            xfieldName = ""
                            fieldTypeName = ""
                            xDefValue = ""
                            Try
                                For Each proper As Object In vis.GetType.GetProperties
                                    Dim pName = proper.Name
                                    If pName = "Name" Then
                                        xfieldName = proper.GetValue(vis, Nothing).ToString
                                    ElseIf pName = "FieldID" Then
                                        fieldTypeName = vis.GetType.ToString
                                    ElseIf pName = StringTable.ReadString(111736) Then
                                        xDefValue = ""
                                        Try
                                            If (vis.GetType.ToString <> StringTable.ReadString(111965)) And (vis.GetType.ToString <> StringTable.ReadString(112038)) Then
                                                xDefValue = proper.GetValue(vis, Nothing).ToString & vbTab
                                            End If
                                        Catch ex As Exception

                                        End Try
                                    End If
                                Next
                            Catch ex As Exception
                                If errorShown = False Then
                                    DictionaryAddIn.ShowMessage(StringTable.ReadString(112121) & ex.Message, StringTable.ReadString(112204), 0, 0, "", Nothing, StringTable.ReadString(12546))
                                End If
                                errorShown = True
                            End Try

                            ' Unlike the main loop, a failure while building this element's
                            ' outputs is swallowed and only sets errorShown, so no message appears
                            ' and later scan failures in this call stay silent too.
                            Try
                                If xfieldName <> "" Then
                                    If Not String.IsNullOrEmpty(fieldTypeName) Then
                                        If Not String.IsNullOrEmpty(xDefValue) Then

                                            Dim dr As DataRow = dt.NewRow()
                                            WindowName = subWindow.FullName
                                            WindowName = WindowName.Substring(InStr(WindowName, "populations"))
                                            WindowName = WindowName.Substring(0, InStr(WindowName, "populations") - 1)
                                            dr("Property") = WindowName
                                            dr("AllProperty") = xfieldName
                                            dr("FieldName") = fieldTypeName.Substring((InStr(fieldTypeName, "Navigation") + 7)).Replace("Window", "")
                                            dr(StringTable.ReadString(111736)) = xDefValue

                                            If chkIncludeAllWindows.Checked = True Then
                                                strAllText_WithDefault = WindowName.Replace(" Window", "") & " Window" & xfieldName
                                            Else
                                                strAllText_WithDefault = xfieldName
                                            End If

                                            design = fieldTypeName.Substring((InStr(fieldTypeName, "Navigation") + 7)).Replace("Window", "")

                                            tableName = ""
                                            Select Case design
                                                Case StringTable.ReadString(112255)
                                                    tableName = StringTable.ReadString(792922)
                                                Case StringTable.ReadString(112270), StringTable.ReadString(112281)
                                                    tableName = StringTable.ReadString(792922)
                                                Case StringTable.ReadString(112303)
                                                    tableName = StringTable.ReadString(4099934)
                                                Case StringTable.ReadString(112318)
                                                    tableName = StringTable.ReadString(113250)
                                                Case StringTable.ReadString(112335)
                                                    tableName = StringTable.ReadString(4099963)
                                            End Select

                                            dt.Rows.Add(dr)

                                            ' Sub-window fields reach the text and JSON only when
                                            ' the box is checked; unchecked, they go to the grid
                                            ' only, whatever firstWindowName holds.
                                            If chkIncludeAllWindows.Checked = True Then
                                                strAllText_WithDefault = strAllText_WithDefault.Replace(StringTable.ReadString(113198), "").Replace("Window", "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(vbTab, "")
                                                If Not design.Contains(StringTable.ReadString(4099988)) Then
                                                    allText_JSON = allText_JSON & StringTable.ReadString(4100009) & Strings.Left(strAllText_WithDefault.Trim() & StringTable.ReadString(795731) & Space(45), 45) & StringTable.ReadString(4100022)

                                                    If design = StringTable.ReadString(112318) Or design = StringTable.ReadString(112255) Or design = StringTable.ReadString(112335) Or xDefValue.Trim = "" Then
                                                        allText_JSON = allText_JSON & StringTable.ReadString(795731) & xDefValue.Trim & StringTable.ReadString(4100031)
                                                    Else
                                                        allText_JSON = allText_JSON & xDefValue & StringTable.ReadString(4100040)
                                                    End If
                                                End If
                                                If strAllText_WithDefault.Trim.Length > 45 Then
                                                    strAllText_WithDefault = strAllText_WithDefault & Space(1)
                                                Else
                                                    strAllText_WithDefault = Strings.Left(strAllText_WithDefault & Space(45), 45)
                                                End If

                                                If Not tableName.Trim = "" Then
                                                    allText = allText & vbCrLf & strAllText_WithDefault & vbTab & tableName.Trim & vbLf
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Catch ex As Exception
                                errorShown = True
                            End Try
                        Next
                    Next
                End If

                ' Set only after the first window's elements and sub-windows are all processed, so
                ' that window counts as the first one throughout its own loop.
                If firstWindowName = "" Then
                    firstWindowName = w.FullName
                End If
            Next

            ' Trimming first removes surrounding white space, so the character dropped next is the
            ' last non-blank one.
            allText_JSON = allText_JSON.Trim
            ' Drops the last character and wraps the rest in braces. If no field produced a JSON
            ' entry the string is empty and the result is just the braces.
            allText_JSON = "{" & If(allText_JSON = "", "", allText_JSON.Substring(0, allText_JSON.Length - 1)) & "}"
            ' Footer after all field lines: a string-table fragment, the header built at the
            ' start, two blank lines and a rule.
            allText = allText & StringTable.ReadString(4100111) & formHeader & vbLf & vbLf & "____________________________________________________"
            rtfTGPValidate.Text = allText
            rtbJSONforFlow.Text = allText_JSON

            ' Binding replaces any earlier table; the settings after it make the grid read-only
            ' with no added or deleted rows, let users resize and reorder columns, and copy cells
            ' with automatic header text.
            dgvFormData.DataSource = dt
            dgvFormData.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            dgvFormData.AllowUserToResizeColumns = True
            dgvFormData.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
            dgvFormData.EnableHeadersVisualStyles = False
            dgvFormData.AllowUserToAddRows = False
            dgvFormData.AllowUserToDeleteRows = False
            dgvFormData.AllowUserToOrderColumns = True
            dgvFormData.ReadOnly = True
            dgvFormData.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
            dgvFormData.AutoResizeColumns()
            dgvFormData.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Catch ex As Exception
            ' Any failure outside the per-element handlers, such as a window name without two
            ' "populations" matches, ends the whole refresh here, before the outputs above are
            ' assigned.
            DictionaryAddIn.ShowMessage("Error opening Form." & vbCrLf & ex.Message, StringTable.ReadString(4104509), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try
    End Sub


    ''' <summary>
    ''' Builds a one-window listing from _window's Fields into rtfTGPValidateLine. Unlike
    ''' cmdRefresh_Data, every qualifying field gets a text line: its design is translated through
    ''' three cases and otherwise kept as is, and the all-windows box only changes each field's
    ''' label. There is no outer handler, so exceptions such as a bad window name reach the caller.
    ''' </summary>
    Private Sub cmdRefresh_DataLine()

        Dim dt As DataTable = New DataTable()
        Dim allTextLine As String = ""
        Dim strAllText_WithDefault As String = ""
        Dim design As String = ""
        Dim firstLoop As Boolean = False
        Dim WindowName As String = ""

        Dim coln = dt.Columns.Add("Property", GetType(System.String))
        dt.Columns.Add("AllProperty", GetType(System.String))
        dt.Columns.Add("FieldName", GetType(System.String))
        dt.Columns.Add(StringTable.ReadString(111736), GetType(System.String))


        If _window Is Nothing Then Exit Sub

        For Each f In _window.Fields
            ' Declared inside the loop, so each field starts with empty values; a scan failure
            ' shows a message for every failing field, with no once-only guard.
            Dim xfieldName As String = ""
            Dim fieldTypeName As String = ""
            Dim xDefValue As String = ""
            Try
                For Each proper As Object In f.GetType.GetProperties

                    Dim pName = proper.Name

                    If pName = "Name" Then
                        xfieldName = proper.GetValue(f, Nothing).ToString
                    ElseIf pName = "FieldID" Then
                        fieldTypeName = f.GetType.ToString

                    ElseIf pName = StringTable.ReadString(111736) Then
                        xDefValue = ""
                        Try
                            If (f.GetType.ToString <> StringTable.ReadString(111965)) And (f.GetType.ToString <> StringTable.ReadString(112038)) Then
                                xDefValue = proper.GetValue(f, Nothing).ToString & vbTab
                            End If
                        Catch ex As Exception

                        End Try

                    End If
                Next
            Catch ex As Exception
                DictionaryAddIn.ShowMessage(StringTable.ReadString(112121) & ex.Message, StringTable.ReadString(112204), 0, 0, "", Nothing, StringTable.ReadString(12546))
            End Try

            If xfieldName <> "" Then

                If Not String.IsNullOrEmpty(fieldTypeName) Then
                    If Not String.IsNullOrEmpty(xDefValue) Then

                        Dim dr As DataRow = dt.NewRow()
                        WindowName = _window.FullName
                        WindowName = WindowName.Substring(InStr(WindowName, "populations"))
                        WindowName = WindowName.Substring(0, InStr(WindowName, "populations") - 1)
                        dr("Property") = WindowName
                        dr("AllProperty") = xfieldName
                        dr("FieldName") = fieldTypeName.Substring((InStr(fieldTypeName, "Navigation") + 7)).Replace("Window", "")
                        dr(StringTable.ReadString(111736)) = xDefValue

                        ' The header is written on the first qualifying field so it can include
                        ' that field's window name; with no qualifying field the listing holds
                        ' only the footer.
                        If firstLoop = False Then
                            allTextLine = StringTable.ReadString(4104556) & Dynamics.Globals.UserName.Value.ToString & StringTable.ReadString(4098520) & Today.ToShortDateString & StringTable.ReadString(4104734) & WindowName & StringTable.ReadString(4104835) & WindowName.Replace(vbTab, "") & StringTable.ReadString(4105049)
                            firstLoop = True
                        End If

                        If chkIncludeAllWindows.Checked = True Then
                            strAllText_WithDefault = WindowName.Replace(" Window", "") & " Window" & xfieldName
                        Else
                            strAllText_WithDefault = xfieldName
                        End If

                        design = fieldTypeName.Substring((InStr(fieldTypeName, "Navigation") + 7)).Replace("Window", "")

                        ' Three groups of designs are mapped to display text; any other design
                        ' passes through unchanged, so no qualifying field is left out of the
                        ' listing.
                        Select Case design
                            Case StringTable.ReadString(112255), StringTable.ReadString(112270), StringTable.ReadString(112281)
                                design = StringTable.ReadString(875887)
                            Case StringTable.ReadString(112303)
                                design = StringTable.ReadString(4105951)
                            Case StringTable.ReadString(112335)
                                design = StringTable.ReadString(4105980)
                        End Select

                        strAllText_WithDefault = strAllText_WithDefault.Replace(StringTable.ReadString(113198), "").Replace("Window", "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(vbTab, "")
                        If strAllText_WithDefault.Trim.Length > 45 Then
                            strAllText_WithDefault = strAllText_WithDefault & Space(1)
                        Else
                            strAllText_WithDefault = Strings.Left(strAllText_WithDefault & Space(45), 45)
                        End If
                        ' Same 45-character label alignment as the form listing, then a tab and
                        ' the design text.
                        allTextLine = allTextLine & vbCrLf & strAllText_WithDefault & vbTab & design.Trim & vbLf
                        dt.Rows.Add(dr)
                    End If
                End If
            End If
        Next

        ' The footer uses WindowName from the last qualifying field, and is empty when no field
        ' qualified.
        allTextLine = allTextLine & StringTable.ReadString(4106005) & WindowName.Replace(vbTab, "") & StringTable.ReadString(4109155)
        rtfTGPValidateLine.Text = allTextLine


    End Sub


    ''' <summary>
    ''' Setup order: grid styling first, then either the selected object alone, or the form, its two
    ''' listings, the window list, the looked-up value and the spec groups. Any exception stops
    ''' setup at that point and shows one message.
    ''' </summary>
    Private Sub frmProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            dgvFormData.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            dgvFormData.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue

            dgvFormData.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText

            ' A selected object takes priority over the form and skips all remaining setup,
            ' including the listings and lists.
            If _selectedObject IsNot Nothing Then
                propDynamics.SelectedObject = _selectedObject
                Exit Sub
            End If

            If _dictionaryForm Is Nothing Then
                Exit Sub
            End If

            propDynamics.SelectedObject = _dictionaryForm
            cmdRefresh_Data()
            ' The window listing needs both the form and a window, because the handler has already
            ' left when the form is Nothing.
            If _window IsNot Nothing Then
                cmdRefresh_DataLine()
            End If

            lstWindows.Items.Clear()
            Dim windowName As String
            ' Uses the same "populations" slicing as the listings, so each entry matches the
            ' grid's first column for that window.
            For Each formWindow In _dictionaryForm.Windows
                windowName = formWindow.FullName
                windowName = windowName.Substring(InStr(windowName, "populations"))
                windowName = windowName.Substring(0, InStr(windowName, "populations") - 1)
                lstWindows.Items.Add(windowName)
            Next

            ' Looks up a value under the first window's list name, a string-table separator,
            ' _windowSuffix and a suffix. With no windows, Items(0) throws and the catch below
            ' ends setup, leaving the spec list and labels unfilled.
            txtURL.Text = LookupHandlers.LookupValue2(StringTable.ReadString(113662), lstWindows.Items(0).ToString & StringTable.ReadString(108101) & _windowSuffix & StringTable.ReadString(113693), "", "", False, False)

            lstSpecs.Clear()
            Dim specItem As ListViewItem = New ListViewItem
            Dim specGroup As ListViewGroup
            With lstSpecs
                Dim c1 As ColumnHeader
                c1 = .Columns.Add("Type")
                Dim c2 As ColumnHeader
                c2 = .Columns.Add(StringTable.ReadString(111736))
                .Columns(0).Width = 80
                .Columns(1).Width = 280

                .HeaderStyle = ColumnHeaderStyle.None
            End With

            ' One group per spec index, holding three rows (Key, Value and Library), each with its
            ' text in the second column; for example, index 0 gets the header "Spec 0: " plus the
            ' first group header.
            For y As Integer = 0 To _specNames.Count - 1
                specGroup = Nothing
                specGroup = New ListViewGroup
                specGroup.Header = "Spec " + y.ToString.Trim + ": " + _groupHeaders(y)
                Dim g1 = lstSpecs.Groups.Add(specGroup)
                specItem = Nothing
                specItem = New ListViewItem
                specItem.Text = "Key"
                specItem.Group = specGroup
                specItem.SubItems.Add(_specNames(y))
                Dim c1 As ListViewItem = lstSpecs.Items.Add(specItem)

                specItem = Nothing
                specItem = New ListViewItem
                specItem.Text = "Value"
                specItem.Group = specGroup
                specItem.SubItems.Add(_specValues(y))
                Dim c2 As ListViewItem = lstSpecs.Items.Add(specItem)

                specItem = Nothing
                specItem = New ListViewItem
                specItem.Text = "Library"
                specItem.Group = specGroup
                specItem.SubItems.Add(_specOptions(y))
                lstSpecs.Items.Add(specItem)

            Next

            ' GetDescription turns the key text into the label's wording.
            lblEWKeys.Text = StringTable.ReadString(4109209) & FormEventHandlers.GetDescription(_ewKeys)
            lblEWValues.Text = StringTable.ReadString(4109240) & _ewValuesText.Trim

            ' The indexes select tab pages by position; both checks run, but the value can match
            ' at most one.
            If _initialTab = "SharePoint" Then
                tcProperties.SelectedIndex = 3
            End If

            If _initialTab = "StartupPath" Then
                tcProperties.SelectedIndex = 4
            End If

        Catch ex As Exception
            DictionaryAddIn.ShowMessage(StringTable.ReadString(4109296) & ex.Message, StringTable.ReadString(4109349), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub


    ''' <summary>
    ''' Paints a 1-based row number 10 pixels right of and 4 pixels below each row's top-left
    ''' corner, in the grid's default row text colour, so row index 0 shows as 1.
    ''' </summary>
    Private Sub dgvFormData_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles dgvFormData.RowPostPaint
        Dim rowForeColor = CType(sender.RowsDefaultCellStyle.ForeColor, Color)
        Using textColor As SolidBrush = New SolidBrush(rowForeColor)
            e.Graphics.DrawString((e.RowIndex + 1).ToString(), e.InheritedRowStyle.Font, textColor, e.RowBounds.Location.X + 10, e.RowBounds.Location.Y + 4)
        End Using
    End Sub

    ''' <summary>
    ''' Enter runs the same search as the search button, starting from the row after the current
    ''' one.
    ''' </summary>
    Private Sub txtSearch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchDataGrid()

        End If
    End Sub

    ''' <summary>
    ''' Finds the next cell whose text contains the search box text, ignoring case and surrounding
    ''' spaces, then makes it current and scrolls its row to the top. Rows are scanned from the one
    ''' after the current row to the end with no wrap to the top, so from the last row nothing more
    ''' is found.
    ''' </summary>
    Private Sub SearchDataGrid()
        Dim boolExit As Boolean = False
        Dim cellData As String = ""

        Dim findValue As String = txtSearch.Text.Trim.ToLower
        Dim RowIndex As Integer = 0

        Try
            If dgvFormData.Rows.Count = 0 Then
                RowIndex = 0
            Else
                ' With rows present CurrentRow is read directly; if the grid has no current row
                ' this throws and the handler shows the exception.
                RowIndex = dgvFormData.CurrentRow.Index + 1
            End If

            If RowIndex > dgvFormData.Rows.Count Then
                RowIndex = dgvFormData.Rows.Count - 1
            End If

            If dgvFormData.Rows.Count > 0 Then
                For Each row As DataGridViewRow In dgvFormData.Rows
                    If row.Index >= RowIndex Then
                        ' Cells 0 to 3 are the four table columns; a cell with no value throws on
                        ' ToString, which ends the search in the handler.
                        For zCell As Integer = 0 To 3
                            cellData = row.Cells(zCell).Value.ToString.Trim.ToLower
                            ' The search text is recomputed from the text box here; the Text
                            ' comparison ignores case on top of both sides being lowered.
                            If InStr(1, cellData, LCase(Trim(txtSearch.Text)), CompareMethod.Text) >= 1 Then
                                Dim cell As DataGridViewCell = row.Cells(zCell)
                                Dim firstVisibleCell As DataGridViewCell = row.Cells(0)

                                ' Setting CurrentCell moves the selection, and scrolling to that
                                ' row's index puts the found row at the top.
                                dgvFormData.CurrentCell = cell
                                dgvFormData.FirstDisplayedScrollingRowIndex = firstVisibleCell.RowIndex
                                RowIndex = dgvFormData.CurrentRow.Index
                                boolExit = True
                            End If
                            If boolExit = True Then
                                Exit For
                            End If
                        Next
                    End If

                    If boolExit = True Then
                        Exit For
                    End If
                Next

            End If
        Catch ex As Exception
            ' Shows the full exception text, stack trace included, in a message box.
            Dim myButton = MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Always lets focus leave the property grid; no check here blocks validation.
    ''' </summary>
    Private Sub propDynamics_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles propDynamics.Validating
        e.Cancel = False
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        SearchDataGrid()
    End Sub

    ''' <summary>
    ''' Re-runs the full form scan so a changed all-windows box takes effect; the window listing is
    ''' not rebuilt.
    ''' </summary>
    Private Sub btnProcessTGPValidateSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcessTGPValidateSP.Click
        cmdRefresh_Data()
    End Sub

    ''' <summary>
    ''' Invokes a dictionary function with a string-table argument and 0, then shows
    ''' DictionaryAddIn.CurrentObject in the property grid; any failure is ignored and the grid
    ''' keeps its previous object.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim v As String = ""
            DictionaryAddIn.Dictionary.Functions.GetTableResId.Invoke(StringTable.ReadString(778664), 0S)

            propDynamics.SelectedObject = DictionaryAddIn.CurrentObject

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the listing as plain text; an empty box makes Clipboard.SetText throw, which the
    ''' empty handler ignores, leaving the clipboard unchanged.
    ''' </summary>
    Private Sub btn_TGPVal_Copy_Click(sender As Object, e As EventArgs) Handles btn_TGPVal_Copy.Click
        Try
            Dim myText = rtfTGPValidate.Text
            Clipboard.SetText(rtfTGPValidate.Text, TextDataFormat.Text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The same plain-text copy for the window listing, with the same empty-box behaviour.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            Dim myText = rtfTGPValidateLine.Text
            Clipboard.SetText(rtfTGPValidateLine.Text, TextDataFormat.Text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes the text box value under _ewKeys plus a string-table suffix, using the same first
    ''' argument as the lookup that filled the box on load.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim a As String = LookupHandlers.ExecuteWrite(StringTable.ReadString(113662), _ewKeys & StringTable.ReadString(113693), "", txtURL.Text, False)
    End Sub


End Class
End Namespace
