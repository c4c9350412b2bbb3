' Builds a scrollable panel of data-entry controls on a Dexterity form from rows stored in SQL
' tables. It first checks for a matching list header row, then reads the item rows for the suite
' in ItemSeq order and picks a WinForms control for each row from its data-type column. Each
' control is stacked with a label at a running vertical offset. Some rows get helper buttons whose
' Tag holds a pipe-delimited string for their click handlers. Both commands use the shared
' CO_sCon1 connection, opened through CO_sConnOpen, and the Finally block always attaches the
' panel to the form, even if it is only partly filled.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Shell


Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' p_sSuite keys both queries and is part of every button Tag. An empty p_sSubEntity turns on
    ''' the change and validation handlers. p_oForm sets the panel size, gives its Text to the Tags
    ''' and receives the finished panel.
    ''' </summary>
    Public Shared Sub CO_ShowListFields(ByVal p_sSuite As String, ByVal p_sSubEntity As String, ByVal p_sListName As String, ByVal p_oForm As DexUIForm)
        ' These are ordinal column positions in the item rows returned by "select *", so they
        ' depend on the column order of CO_tgpElasticWindows_Items rather than on column names.
        Dim iAdditionalFieldNameIndex As Integer = 25
        Dim iAdditionalFieldDataTypeIndex As Integer = 30
        Dim iAdditionalDFieldSize As Integer = 60

        'Does list active check
        Dim bIsListActive As Boolean

        'Keep track of the row state while building the panel
        Dim iRowNumber As Integer
        ' Running top offset for the next row. It starts at 2 and grows by 24, 60 or 90 depending
        ' on the row's control type.
        Dim iYPos As Integer
        ' Recomputed for every row from the name column, so it never carries over from a previous
        ' row.
        Dim bFirstAdditionalFieldDone As Boolean
        Dim sCaptionText, sHintText As String

        'Create GP type form objects for entering data
        Dim pnlDetails As New Panel
        Dim cmdExpandAdditionalField As Button
        Dim cmbDropdown As ComboBox
        Dim txtDataEntry As Control
        Dim dpDatePicker As DateTimePicker
        Dim lblAdditionalFieldLabel As Label
        Dim picAdditionalFieldImage As PictureBox
        Dim txtNotes As daltaDex.advRichTextBox
        Dim txtGPText As TextBox
        ' With As New on a multi-name Dim, each variable gets its own SqlCommand instance, so both
        ' commands exist before use.
        Dim oCMD, oCMDItems As New SqlCommand
        ' The readers start as Nothing, which is why the Finally block checks for Nothing before
        ' closing them.
        Dim oRec, oRecItems As SqlDataReader
        Dim sSQL As String
        Dim oToolTip As ToolTip

        Try

            '=== CREATE FORM OBJECTS BASED ON THE DEFINED LIST ===

            '== SET UP THE BASIC CONTROL PROPERTIES AND POSITION ==
            With pnlDetails
                ' The panel sits 24 pixels below the form top and is 30 pixels shorter than the
                ' form. Anchoring to all four sides makes it resize with the form, and AutoScroll
                ' lets rows beyond the visible height scroll into view.
                .Top = 24
                .Left = 2
                .Width = p_oForm.Width
                .Height = p_oForm.Height - 30
                .Anchor = AnchorStyles.Top + AnchorStyles.Left + AnchorStyles.Bottom + AnchorStyles.Right
                .AutoScroll = True
                .VerticalScroll.Enabled = True
                .HorizontalScroll.Enabled = True
                .BorderStyle = BorderStyle.None
                .Enabled = True
            End With

            'Initialise the useful variables
            sSQL = ""
            bIsListActive = False
            sHintText = ""
            sCaptionText = ""

            '== RETRIEVE THE LIST DETAILS ==
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            ' The connection is taken only after CO_sConnOpen, so that call must come first; the
            ' item-list command later uses this same connection object.
            oCMD.Connection = CO_advTitaniumGP_TitaniumGP.CO_sCon1

            sSQL = "SELECT Active FROM CO_tgpElasticWindows where " _
                        & " (tgpElasticWindowsID = @Suite) and (tgpElasticWindows_ListName = @ListName)"

            ' If(x, "") turns a Nothing argument into an empty string, so the parameter value is
            ' never null.
            oCMD.Parameters.AddWithValue("@Suite", If(p_sSuite, ""))
            oCMD.Parameters.AddWithValue("@ListName", If(p_sListName, ""))
            oCMD.CommandType = CommandType.Text
            oCMD.CommandText = sSQL
            oRec = oCMD.ExecuteReader()

            ' Only the presence of a matching row is tested; the Active column value itself is
            ' never read.
            If oRec.HasRows = True Then
                bIsListActive = True
            End If
            ' The reader is closed before oCMD runs again, because the same command and connection
            ' are reused for the item query.
            oRec.Close()

            '== RETRIEVE THE LIST ITEMS ==
            sSQL = "select * FROM CO_tgpElasticWindows_Items where tgpElasticWindows_Name=@Suite ORDER BY ItemSeq"
            ' Parameters are cleared so @ListName from the first query does not stay attached to
            ' the item query, and @Suite is then re-added.
            oCMD.Parameters.Clear()
            oCMD.Parameters.AddWithValue("@Suite", If(p_sSuite, ""))
            oCMD.CommandType = CommandType.Text
            oCMD.CommandText = sSQL
            ' ORDER BY ItemSeq fixes the top-to-bottom order of the controls, since each row is
            ' placed below the one before it.
            oRec = oCMD.ExecuteReader()

            'Set the initial first field control state
            iRowNumber = 0
            iYPos = 2
            bFirstAdditionalFieldDone = False


            ' Each item row produces at most one entry control plus its label; rows whose name
            ' starts with ADDN produce nothing but are still counted.
            Do While oRec.Read()

                ' The flag is true only when the name column holds an empty string. It disables
                ' the picture load and delete buttons for this row.
                If oRec(iAdditionalFieldNameIndex) = "" Then
                    bFirstAdditionalFieldDone = True
                Else
                    bFirstAdditionalFieldDone = False
                End If

                'Special case: ADDN fields are not put on the screen
                If Left(oRec(iAdditionalFieldNameIndex), 4) = "ADDN" Then

                Else

                    'Setting different control types based on the GP data type
                    Select Case oRec(iAdditionalFieldDataTypeIndex)

                        'DROP DOWN LISTS (A.K.A SMARTLISTS)
                        Case "CUSTOMERS", "VENDORS", "ITEMS_AND_SERVICES", "SITES"

                            ' Among the lookup data types, only a row named ITEMNMBR (in any
                            ' letter case) gets a combobox. Other names fall through to the LISTS
                            ' check or the text box branch.
                            If IsDBNull(oRec(iAdditionalFieldNameIndex)) = False And oRec(iAdditionalFieldNameIndex).ToString().ToUpper() = "ITEMNMBR" Then
                                cmbDropdown = New ComboBox
                                cmbDropdown.Width = (150)
                                cmbDropdown.Top = iYPos + 1
                                cmbDropdown.Text = ""

                                ' txtDataEntry is the common Control reference that the code after
                                ' the Select uses for position, Tag, Name, handlers and adding to
                                ' the panel.
                                txtDataEntry = cmbDropdown
                                txtDataEntry.Left = 200

                                If IsDBNull(oRec(iAdditionalFieldNameIndex)) = False Then

                                    'Add the possible drop down items
                                    CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
                                    oCMDItems.Connection = CO_advTitaniumGP_TitaniumGP.CO_sCon1
                                    oCMDItems.CommandType = CommandType.Text
                                    ' The column name comes from the row itself. For a row named
                                    ' ITEMNMBR this gives "select ITEMNMBR from CO_tgpEWI_Items
                                    ' order by ITEMNMBR asc", filling the list in ascending order.
                                    sSQL = "select " & oRec(iAdditionalFieldNameIndex).ToString() & " from CO_tgpEWI_Items order by " & oRec(iAdditionalFieldNameIndex).ToString() & " asc"
                                    oCMDItems.CommandText = sSQL
                                    oRecItems = oCMDItems.ExecuteReader()

                                    Do While oRecItems.Read
                                        ' RTrim removes the trailing padding of fixed-width
                                        ' values, so entries and typed text match for
                                        ' auto-complete.
                                        cmbDropdown.Items.Add(RTrim(oRecItems.Item(0)))
                                    Loop

                                    ' A blank entry is appended after the sorted values, so it
                                    ' appears last and lets the user choose no item.
                                    cmbDropdown.Items.Add("")

                                    'Allow auto completion to find the appropriate item from the drop down list
                                    cmbDropdown.AutoCompleteSource = AutoCompleteSource.ListItems
                                    ' Suggest mode with ListItems as the source offers matching
                                    ' combobox entries while the user types, without completing
                                    ' the text in place.
                                    cmbDropdown.AutoCompleteMode = AutoCompleteMode.Suggest

                                    'Close the recordset used to built the combo items
                                    oRecItems.Close()

                                    '=== ADD THE ADDITIONAL BUTTON TO EXPAND THE LIST IF POSSIBLE ===
                                    cmdExpandAdditionalField = New Button()
                                    cmdExpandAdditionalField.Left = (152)
                                    cmdExpandAdditionalField.Top = iYPos
                                    cmdExpandAdditionalField.Width = (30)
                                    cmdExpandAdditionalField.Name = "cmdEx"

                                    'Add some meta data to the button to help identify what action is required
                                    With cmdExpandAdditionalField
                                        ' Four-part Tag: form text, suite with the "<form text
                                        ' minus ' Window'> - " prefix removed, field name minus "
                                        ' Window", then the raw field name. For form "Customer
                                        ' Window", suite "Customer - Extra " and field ITEMNMBR,
                                        ' this gives "Customer Window|Extra|ITEMNMBR|ITEMNMBR".
                                        .Tag = p_oForm.Text & "|" & Replace(RTrim(p_sSuite), RTrim(Replace(p_oForm.Text, " Window", "")) & " - ", "") & "|" & Replace(oRec(iAdditionalFieldNameIndex), " Window", "") & "|" & oRec(iAdditionalFieldNameIndex).ToString()
                                    End With

                                    'Set the image for the button
                                    cmdExpandAdditionalField.Image = CO_advTitaniumGP_My_Resources_Resources.resultset_next
                                    ' The button itself is the sender, so the click handler has
                                    ' the Tag built above.
                                    AddHandler cmdExpandAdditionalField.Click, AddressOf CO_btnListExpand_Click

                                    'Add the button to the details panel
                                    pnlDetails.Controls.Add(cmdExpandAdditionalField)
                                End If

                            ElseIf Left(oRec(iAdditionalFieldNameIndex), 5) = "LISTS" Then

                                'ADVANCED MULTI-LINE TEXT ENTRY
                                txtNotes = New daltaDex.advRichTextBox
                                txtNotes.BorderStyle = BorderStyle.None
                                txtNotes.Top = iYPos + 1
                                txtNotes.Multiline = True
                                txtNotes.Width = (500)
                                txtNotes.Height = (50)
                                txtNotes.Left = 200
                                ' Read-only and anchored left, top and right, so this
                                ' 50-pixel-high box widens with the panel; the row advance of 60
                                ' later leaves room for it.
                                txtNotes.ReadOnly = True
                                txtNotes.Anchor = AnchorStyles.Left + AnchorStyles.Top + AnchorStyles.Right

                                txtDataEntry = txtNotes

                            Else

                                txtGPText = New TextBox
                                txtGPText.Anchor = AnchorStyles.Top + AnchorStyles.Left
                                ' This width is provisional. Here the data type is one of the four
                                ' lookup strings, so the next block resets it to 500, and the size
                                ' check after the Select may set it to 400. Size 30 gives 150,
                                ' then 500, then 400; size 10 gives 50, then 500, and stays 500.
                                If (oRec(iAdditionalDFieldSize) < 20) Then
                                    txtGPText.Width = 50
                                Else
                                    txtGPText.Width = 150
                                End If
                                If IsDBNull(oRec(iAdditionalFieldDataTypeIndex)) = False Then

                                    txtGPText.Width = 500

                                    cmdExpandAdditionalField = New Button()
                                    cmdExpandAdditionalField.Left = (552)
                                    cmdExpandAdditionalField.Top = iYPos
                                    cmdExpandAdditionalField.Width = (30)
                                    ' The button is given the text box's height so the two line up
                                    ' on the same row.
                                    cmdExpandAdditionalField.Height = txtGPText.Height
                                    cmdExpandAdditionalField.Name = "cmdEx"
                                    cmdExpandAdditionalField.Anchor = AnchorStyles.Left + AnchorStyles.Top + AnchorStyles.Right

                                    'Add some meta data to the button to help identify what action is required
                                    With cmdExpandAdditionalField
                                        ' Three-part Tag: form text, suite minus its form-name
                                        ' prefix, and field name minus " Window". The raw name is
                                        ' not appended here, unlike the ITEMNMBR button.
                                        .Tag = p_oForm.Text & "|" & Replace(RTrim(p_sSuite), RTrim(Replace(p_oForm.Text, " Window", "")) & " - ", "") & "|" & Replace(oRec(iAdditionalFieldNameIndex), " Window", "")
                                    End With

                                    'Set the image for the button
                                    cmdExpandAdditionalField.Image = CO_advTitaniumGP_My_Resources_Resources.Field_Lookup

                                    'Define the click event for the button based on the field type
                                    If (oRec(iAdditionalFieldDataTypeIndex) = "CUSTOMERS") Then AddHandler cmdExpandAdditionalField.Click, AddressOf CO_advTitaniumGP_tgpFunctions.CO_CustomerLookup_Click
                                    ' Each of the four data types that reach this branch has its
                                    ' own lookup handler, so exactly one handler is attached to
                                    ' the button.
                                    If (oRec(iAdditionalFieldDataTypeIndex) = "ITEMS_AND_SERVICES") Then AddHandler cmdExpandAdditionalField.Click, AddressOf CO_advTitaniumGP_tgpFunctions.CO_ItemLookup_Click
                                    If (oRec(iAdditionalFieldDataTypeIndex) = "SITES") Then AddHandler cmdExpandAdditionalField.Click, AddressOf CO_advTitaniumGP_tgpFunctions.CO_SiteLookup_Click
                                    If (oRec(iAdditionalFieldDataTypeIndex) = "VENDORS") Then AddHandler cmdExpandAdditionalField.Click, AddressOf CO_advTitaniumGP_tgpFunctions.CO_VendorLookup_Click
                                    If (oRec(iAdditionalFieldDataTypeIndex) = "PROSPECT") Then AddHandler cmdExpandAdditionalField.Click, AddressOf CO_advTitaniumGP_tgpFunctions.CO_ProspectLookup_Click

                                    'Add the button to the details panel
                                    pnlDetails.Controls.Add(cmdExpandAdditionalField)
                                End If

                                txtDataEntry = txtGPText
                                txtDataEntry.Left = (200)
                            End If

                        'DATE PICKER
                        Case "DATE_FIELD__D", "NULLABLE_DATE__"
                            dpDatePicker = New DateTimePicker()
                            ' The Short format shows only the date part in the system's short date
                            ' pattern.
                            dpDatePicker.Format = DateTimePickerFormat.Short

                            dpDatePicker.Width = (150)
                            txtDataEntry = dpDatePicker
                            txtDataEntry.Left = 200

                        'CHECKBOX
                        Case "CHECKBOX___B"

                            ' CO_nCheckBox is not declared in this method, so it is state held by
                            ' the class, and each checkbox row overwrites it.
                            CO_nCheckBox = New daltaDex.advCheckBox()
                            CO_nCheckBox.CausesValidation = True
                            txtDataEntry = CO_nCheckBox
                            txtDataEntry.Left = 200

                        'LOGO
                        Case "LOGO___Fxx"

                            ' An 80x80 image stretched to fit. The row advance of 90 for logos
                            ' leaves a 10-pixel gap below it.
                            picAdditionalFieldImage = New PictureBox()
                            picAdditionalFieldImage.SizeMode = PictureBoxSizeMode.StretchImage
                            picAdditionalFieldImage.BorderStyle = BorderStyle.Fixed3D
                            picAdditionalFieldImage.Width = 80
                            picAdditionalFieldImage.Height = 80
                            txtDataEntry = picAdditionalFieldImage
                            txtDataEntry.Left = 200


                            '=== ADD THE ADDITIONAL BUTTONS ===
                            'The image load button
                            cmdExpandAdditionalField = New Button()
                            ' The three picture buttons share x 285 and stack at offsets 0, 28 and
                            ' 56. With the standard 23-pixel button height, the last one ends at
                            ' 79, inside the 90-pixel logo row.
                            cmdExpandAdditionalField.Left = (285)
                            cmdExpandAdditionalField.Top = iYPos
                            cmdExpandAdditionalField.Width = (30)
                            cmdExpandAdditionalField.Name = "cmdPLoad"

                            With cmdExpandAdditionalField
                                .Tag = p_oForm.Text & "|" & Replace(RTrim(p_sSuite), RTrim(Replace(p_oForm.Text, " Window", "")) & " - ", "") & "|" & Replace(oRec(iAdditionalFieldNameIndex), " Window", "")
                            End With

                            cmdExpandAdditionalField.Image = CO_advTitaniumGP_My_Resources_Resources.Toolbar_Open
                            ' When the row's name is empty, the load and delete buttons are
                            ' disabled and get no click handler. The expand button below is always
                            ' wired.
                            If (bFirstAdditionalFieldDone) Then
                                cmdExpandAdditionalField.Enabled = False
                            Else
                                AddHandler cmdExpandAdditionalField.Click, AddressOf CO_btnPicLoad_Click
                            End If
                            pnlDetails.Controls.Add(cmdExpandAdditionalField)

                            cmdExpandAdditionalField = New Button()
                            cmdExpandAdditionalField.Left = (285)
                            cmdExpandAdditionalField.Top = iYPos + 28
                            cmdExpandAdditionalField.Width = (30)
                            cmdExpandAdditionalField.Name = "cmdPExp"

                            With cmdExpandAdditionalField
                                .Tag = p_oForm.Text & "|" & Replace(RTrim(p_sSuite), RTrim(Replace(p_oForm.Text, " Window", "")) & " - ", "") & "|" & Replace(oRec(iAdditionalFieldNameIndex), " Window", "")
                            End With

                            cmdExpandAdditionalField.Image = CO_advTitaniumGP_My_Resources_Resources.tab_arrow_right
                            AddHandler cmdExpandAdditionalField.Click, AddressOf CO_btnPicExpand_Click
                            pnlDetails.Controls.Add(cmdExpandAdditionalField)

                            cmdExpandAdditionalField = New Button()
                            cmdExpandAdditionalField.Left = (285)
                            cmdExpandAdditionalField.Top = iYPos + 56
                            cmdExpandAdditionalField.Width = (30)
                            cmdExpandAdditionalField.Name = "cmdPDel"

                            With cmdExpandAdditionalField
                                .Tag = p_oForm.Text & "|" & Replace(RTrim(p_sSuite), RTrim(Replace(p_oForm.Text, " Window", "")) & " - ", "") & "|" & Replace(oRec(iAdditionalFieldNameIndex), " Window", "")
                            End With

                            cmdExpandAdditionalField.Image = CO_advTitaniumGP_My_Resources_Resources.Toolbar_Delete
                            If (bFirstAdditionalFieldDone) Then
                                cmdExpandAdditionalField.Enabled = False
                            Else
                                AddHandler cmdExpandAdditionalField.Click, AddressOf CO_btnPicDelete_Click
                            End If
                            pnlDetails.Controls.Add(cmdExpandAdditionalField)


                        'MASKED ADDITIONAL FIELDS
                        Case "ZIPCODE", "PHONE_FAX", "STATE_ABBREV", "SOCIAL_SECURITY_NO", "DATE__SEPARATED"

                            txtDataEntry = New MaskedTextBox()
                            txtDataEntry.Width = (150)
                            txtDataEntry.Left = 200

                        'ADVANCED MULTI-LINE TEXT ENTRY (FOR A TEXT FIELD)
                        Case "TEXT_FIELD___Sxx", "TEXT_FIELD___Cxx"

                            txtNotes = New daltaDex.advRichTextBox
                            txtNotes.BorderStyle = BorderStyle.None
                            txtNotes.Multiline = True
                            txtNotes.Width = (490)
                            txtNotes.Height = (50)
                            txtNotes.Left = 200
                            ' Unlike the read-only LISTS box, this editable box anchors to the
                            ' bottom instead of the right, and its row advance is also 60.
                            txtNotes.Anchor = AnchorStyles.Left + AnchorStyles.Top + AnchorStyles.Bottom

                            txtDataEntry = txtNotes


                        'ALL OTHER CONTROL TYPES
                        Case Else

                            ' Any data type not listed above, including values these Case strings
                            ' do not cover, gets a plain text box 150 wide.
                            txtDataEntry = New TextBox()
                            txtDataEntry.Width = (150)
                            txtDataEntry.Left = 200

                    End Select

                    'Show the data type as a hint
                    If IsDBNull(oRec(iAdditionalFieldDataTypeIndex)) = False Then
                        ' A separate ToolTip is created for each row, and it shows the raw
                        ' data-type string when the user hovers over the control.
                        oToolTip = New ToolTip()
                        oToolTip.SetToolTip(txtDataEntry, oRec(iAdditionalFieldDataTypeIndex))
                    End If


                    'Put the control on the screen
                    txtDataEntry.Top = iYPos

                    ' Tag keeps the raw field name, while Name drops " Window". For example, "Ship
                    ' Window" gives the Tag "Ship Window" and the Name "Ship".
                    txtDataEntry.Tag = oRec(iAdditionalFieldNameIndex)
                    txtDataEntry.Name = Replace(oRec(iAdditionalFieldNameIndex), " Window", "")

                    ' The control is enabled when there is no sub-entity or when column 26 of the
                    ' row is DBNull.
                    If p_sSubEntity = "" Or IsDBNull(oRec(26)) Then txtDataEntry.Enabled = True

                    ' Change handlers are attached only when p_sSubEntity is empty, so with a
                    ' sub-entity, edits raise no handler set here.
                    If p_sSubEntity = "" Then
                        ' This is an exact type comparison, so only a control whose type is
                        ' advCheckBox itself takes the CheckedChanged path; every other control
                        ' gets Validating and TextChanged.
                        If txtDataEntry.GetType() Is GetType(daltaDex.advCheckBox) Then
                            CO_nCheckBox = DirectCast(txtDataEntry, daltaDex.advCheckBox)
                            AddHandler CO_nCheckBox.CheckedChanged, AddressOf CO_AdditionalField_TextChanged
                        Else
                            AddHandler txtDataEntry.Validating, AddressOf CO_AdditionalField_Validating
                            AddHandler txtDataEntry.TextChanged, AddressOf CO_AdditionalField_TextChanged

                        End If
                    End If


                    ' Multi-line text boxes are nudged 2 pixels lower than the row top, after the
                    ' Top assignment above.
                    If (oRec(iAdditionalFieldDataTypeIndex) = "TEXT_FIELD___Cxx" Or oRec(iAdditionalFieldDataTypeIndex) = "TEXT_FIELD___Sxx") Then
                        txtDataEntry.Top = iYPos + 2
                    End If

                    ' This runs after the Select, so any control of any type with a field size of
                    ' 20 or more ends up 400 wide, overriding the width set in its branch.
                    If (oRec(iAdditionalDFieldSize) > 19) Then
                        txtDataEntry.Width = (400)
                    End If


                    'Add the control to the details panel
                    pnlDetails.Controls.Add(txtDataEntry)

                    'Create the display label object
                    lblAdditionalFieldLabel = New Label()
                    ' The label sits at x 350, just right of a 150-wide control starting at 200;
                    ' wider controls reach past this point.
                    lblAdditionalFieldLabel.Left = (350)
                    lblAdditionalFieldLabel.Top = iYPos
                    lblAdditionalFieldLabel.Text = oRec(iAdditionalFieldNameIndex)
                    pnlDetails.Controls.Add(lblAdditionalFieldLabel)


                    'Move the display position for each additional field
                    If oRec(iAdditionalFieldDataTypeIndex) = "LOGO___Fxx" Then
                        ' Each control type sets its own row height. For example, a logo, a text
                        ' field and then a plain field get tops of 2, 92 and 152, and the next row
                        ' starts at 176.
                        iYPos = iYPos + (90)
                    ElseIf oRec(iAdditionalFieldDataTypeIndex) = "TEXT_FIELD___Cxx" Or oRec(iAdditionalFieldDataTypeIndex) = "TEXT_FIELD___Sxx" Or Left(oRec(iAdditionalFieldNameIndex), 5) = "LISTS" Then
                        iYPos = iYPos + (60)
                    Else
                        iYPos = iYPos + 24
                    End If

                End If

                ' Counts every row read, including the ADDN rows that put nothing on screen.
                iRowNumber = iRowNumber + 1


            Loop


            'Close the recordset
            oRec.Close()

        Catch ex As Exception
            ' Any exception stops the row loop; controls already added remain in the panel, and
            ' only the message box reports the error.
            MessageBox.Show("Error during OP_ShowListFields " & vbCrLf & ex.Message, "Error",
            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Whichever reader is still open after an early exit is closed here before the panel
            ' is attached.
            If oRecItems IsNot Nothing AndAlso Not oRecItems.IsClosed Then oRecItems.Close()
            If oRec IsNot Nothing AndAlso Not oRec.IsClosed Then oRec.Close()
            ' The panel is added on both success and error. Each call creates and adds a new
            ' panel, and nothing here removes one added by an earlier call.
            p_oForm.Controls.Add(pnlDetails)
        End Try
    End Sub

End Class
End Namespace
