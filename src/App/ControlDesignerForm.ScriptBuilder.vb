' Builds a text script describing the window tab laid out in this designer form and returns it as
' one string. It reads the six check boxes, the advPanel controls on panelDesigner, the tab image
' combo and the first page of tabControlDemo, and fills two form fields: _moduleSummary, a listing
' wrapped in fixed header and body text, and _tempFileName, the joined results of
' LookupHandlers.BuildAndExecuteUpdate calls keyed by the tab header. The header is settled before
' any update is built because every update call receives it, and check-box names are extracted
' first because both listing sections reuse them. The method also sets _currentObjectName and may
' change the combo's selection, so calling it has visible side effects on the form.
Namespace App
    Partial Friend Class ControlDesignerForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Returns "" on both failure paths (an empty resolved window name, or any exception), each
        ''' time after showing a message, so callers should treat an empty result as nothing built.
        ''' Otherwise the result is _moduleSummary, the string at key 87886, then _tempFileName.
        ''' With summaryOnly True, only _tempFileName comes back, though _moduleSummary is still
        ''' fully built and left in its field. useCodeName switches the module text to a block
        ''' driven by the code-name header.
        ''' </summary>
        Private Function BuildScript(Optional ByVal summaryOnly As Boolean = False, Optional ByVal useCodeName As Boolean = False) As String
            ' tabHeader is the key every BuildAndExecuteUpdate call below receives, and
            ' tabCodeHeader is only read by the useCodeName block near the end; both start as ""
            ' so a branch that skips them leaves an empty string rather than Nothing.
            Dim tabHeader As String = ""
            Dim tabCodeHeader As String = ""
            Dim deleteRecords As Boolean = False
            Dim windowName As String = ""
            Dim windowCode As String = ""
            Dim gpLink As String = ""
            ' checkField1 to checkField6 hold each visible check box's text up to the separator; a
            ' hidden box leaves its field "", which still matters because the later Checked tests
            ' do not look at Visible.
            Dim checkField1 As String = ""
            Dim checkField2 As String = ""
            Dim checkField3 As String = ""
            Dim checkField4 As String = ""
            Dim checkField5 As String = ""
            Dim checkField6 As String = ""
            ' traceId is overwritten with a new string-table value before each step; if anything
            ' throws, the Catch shows it in the message title, so the last value reached marks
            ' where the failure happened. New steps should get a fresh marker in the same way.
            Dim traceId As String = StringTable.ReadString(3934971)
            ' _moduleSummary is a form field, not a local; it is seeded here and rebuilt only once
            ' a window name is found, so on the empty-name path this seed is what stays in the
            ' field after return.
            _moduleSummary = StringTable.ReadString(3934982)
            Try
                traceId = StringTable.ReadString(3935035)
                ' Visibility, not Checked, decides whether a box's text is read; Checked is tested
                ' separately in both listing sections.
                If CheckBox1.Visible = True Then
                    If 1 = 0 Then
                    End If
                    ' IndexOf > 0 requires the separator at key 108101 to appear after at least
                    ' one character; when it is absent (-1) or sits at position 0, the whole
                    ' trimmed text is used. Example: if the separator first occurs at index 8,
                    ' Substring(0, 8) keeps characters 0 to 7 and Trim removes padding around
                    ' them.
                    If CheckBox1.Text.IndexOf(StringTable.ReadString(108101)) > 0 Then
                        checkField1 = CheckBox1.Text.Substring(0, CheckBox1.Text.IndexOf(StringTable.ReadString(108101))).Trim
                    Else
                        checkField1 = CheckBox1.Text.Trim
                    End If
                    traceId = StringTable.ReadString(3935046)
                End If

                ' Same extraction as the first box; the six blocks are independent, so each hidden
                ' box only leaves its own field empty.
                If CheckBox2.Visible = True Then
                    If CheckBox2.Text.IndexOf(StringTable.ReadString(108101)) > 0 Then
                        checkField2 = CheckBox2.Text.Substring(0, CheckBox2.Text.IndexOf(StringTable.ReadString(108101))).Trim
                    Else
                        checkField2 = CheckBox2.Text.Trim
                    End If
                    traceId = StringTable.ReadString(3935057)
                End If

                If CheckBox3.Visible = True Then
                    If CheckBox3.Text.IndexOf(StringTable.ReadString(108101)) > 0 Then
                        checkField3 = CheckBox3.Text.Substring(0, CheckBox3.Text.IndexOf(StringTable.ReadString(108101))).Trim
                    Else
                        checkField3 = CheckBox3.Text.Trim
                    End If
                    traceId = StringTable.ReadString(3935068)
                End If

                If CheckBox4.Visible = True Then
                    If CheckBox4.Text.IndexOf(StringTable.ReadString(108101)) > 0 Then
                        checkField4 = CheckBox4.Text.Substring(0, CheckBox4.Text.IndexOf(StringTable.ReadString(108101))).Trim
                    Else
                        checkField4 = CheckBox4.Text.Trim
                    End If
                    traceId = StringTable.ReadString(3935079)
                End If

                If CheckBox5.Visible = True Then
                    If CheckBox5.Text.IndexOf(StringTable.ReadString(108101)) > 0 Then
                        checkField5 = CheckBox5.Text.Substring(0, CheckBox5.Text.IndexOf(StringTable.ReadString(108101))).Trim
                    Else
                        checkField5 = CheckBox5.Text.Trim
                    End If
                    traceId = StringTable.ReadString(3935090)
                End If

                If CheckBox6.Visible = True Then
                    If CheckBox6.Text.IndexOf(StringTable.ReadString(108101)) > 0 Then
                        checkField6 = CheckBox6.Text.Substring(0, CheckBox6.Text.IndexOf(StringTable.ReadString(108101))).Trim
                    Else
                        checkField6 = CheckBox6.Text.Trim
                    End If
                    traceId = StringTable.ReadString(3935101)
                End If

                ' When _instructionCaption is set, tabHeader is built from the resolved window
                ' name, and tabCodeHeader stays empty unless useCodeName rebuilds it below.
                If _instructionCaption <> "" Then
                    ' ResolveName's result goes through ToString, so a non-string return is
                    ' accepted, and every occurrence of the string at key 108849 is removed from
                    ' it before it is used as the window name.
                    windowName = ResolveName(_editedWindowName).ToString.Replace(StringTable.ReadString(108849), "")
                    ' tabHeader is the bare window name wrapped in the strings at keys 113198 and
                    ' 111929; the nested Replace calls further down remove exactly these wrappers
                    ' to get the name back. _currentObjectName takes the whole wrapped value.
                    tabHeader = StringTable.ReadString(113198) + windowName + StringTable.ReadString(111929)
                    _currentObjectName = tabHeader
                    traceId = StringTable.ReadString(3935112)
                Else
                    ' Without a caption, GetWindowName is called twice: with True for the display
                    ' name and with False for the value handed to GetPartnerCode.
                    windowName = CStr(GetWindowName(_editedWindowName, True))
                    windowCode = FormEventHandlers.GetPartnerCode(CStr(GetWindowName(_editedWindowName, False)))
                    ' Both headers here include the trimmed text of the first page of
                    ' tabControlDemo, so that tab control needs at least one page; otherwise the
                    ' indexer throws and the Catch returns "".
                    tabHeader = StringTable.ReadString(3935123) + windowName + StringTable.ReadString(113195) + tabControlDemo.TabPages(0).Text.Trim + StringTable.ReadString(111929)
                    ' _currentObjectName uses a different prefix and no closing suffix, so in this
                    ' branch it does not equal tabHeader, unlike the caption branch.
                    _currentObjectName = StringTable.ReadString(786182) + windowName + StringTable.ReadString(113195) + tabControlDemo.TabPages(0).Text.Trim
                    ' tabCodeHeader mirrors tabHeader, with the partner code (every key 108849
                    ' string removed) in place of the window name.
                    tabCodeHeader = StringTable.ReadString(3935123) + windowCode.Replace(StringTable.ReadString(108849), "") + StringTable.ReadString(113195) + tabControlDemo.TabPages(0).Text.Trim + StringTable.ReadString(111929)
                    traceId = StringTable.ReadString(3935134)
                End If

                If useCodeName Then
                    ' Here the partner code is looked up from the display name windowName, not
                    ' from GetWindowName with False, and tabCodeHeader is rebuilt from it; this
                    ' runs after either branch, replacing any code header built above.
                    windowCode = FormEventHandlers.GetPartnerCode(windowName)
                    tabCodeHeader = StringTable.ReadString(3935123) + windowCode.Replace(StringTable.ReadString(108849), "") + StringTable.ReadString(113195) + tabControlDemo.TabPages(0).Text.Trim + StringTable.ReadString(111929)
                    traceId = StringTable.ReadString(3935145)
                End If

                ' An empty name stops the build: a message is shown, "" is returned, and
                ' _tempFileName keeps whatever an earlier call left in it. Only "" is tested, so a
                ' name made of spaces passes.
                If windowName = "" Then
                    Dim msgResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3935156), StringTable.ReadString(3935247), 0, 16, "", Color.Gold, StringTable.ReadString(12546))
                    Return ""
                Else
                    ' From here _moduleSummary is rebuilt from scratch: fixed header strings,
                    ' DictionaryAddIn.UserName, the current date and time from Now, and the full
                    ' tabHeader, each closed with the string at key 87886.
                    _moduleSummary = ""
                    _moduleSummary += StringTable.ReadString(3935314)
                    _moduleSummary += StringTable.ReadString(3935387)
                    _moduleSummary += StringTable.ReadString(3935496) + DictionaryAddIn.UserName + StringTable.ReadString(87886)
                    _moduleSummary += StringTable.ReadString(3935533) + Now.ToString + StringTable.ReadString(87886)
                    _moduleSummary += StringTable.ReadString(87886)
                    _moduleSummary += StringTable.ReadString(3935554) + tabHeader + StringTable.ReadString(87886)
                    _moduleSummary += StringTable.ReadString(3935589)
                    ' _tempFileName collects the return value of every BuildAndExecuteUpdate call
                    ' below; clearing it here keeps updates from an earlier call out of this
                    ' result.
                    _tempFileName = ""
                    traceId = StringTable.ReadString(3935594)
                    ' Each checked box adds one listing entry: the prefix at key 865225, the field
                    ' name passed through PadOrTruncate with 20, the separator at key 108849,
                    ' whatever LookupCodeValue returns for that name, and a closing string. The
                    ' order is fixed from CheckBox1 to CheckBox6.
                    If CheckBox1.Checked Then
                        _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(checkField1, 20) + StringTable.ReadString(108849) + LookupCodeValue(checkField1) + StringTable.ReadString(3935605)
                    End If
                    If CheckBox2.Checked Then
                        _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(checkField2, 20) + StringTable.ReadString(108849) + LookupCodeValue(checkField2) + StringTable.ReadString(3935605)
                    End If
                    If CheckBox3.Checked Then
                        _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(checkField3, 20) + StringTable.ReadString(108849) + LookupCodeValue(checkField3) + StringTable.ReadString(3935605)
                    End If
                    If CheckBox4.Checked Then
                        _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(checkField4, 20) + StringTable.ReadString(108849) + LookupCodeValue(checkField4) + StringTable.ReadString(3935605)
                    End If
                    If CheckBox5.Checked Then
                        _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(checkField5, 20) + StringTable.ReadString(108849) + LookupCodeValue(checkField5) + StringTable.ReadString(3935605)
                    End If
                    If CheckBox6.Checked Then
                        _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(checkField6, 20) + StringTable.ReadString(108849) + LookupCodeValue(checkField6) + StringTable.ReadString(3935605)
                    End If
                    traceId = StringTable.ReadString(3935610)
                    ' Panel names and Top values are copied into a DataTable so its DefaultView
                    ' can order them by the sort expression from the string table; the field
                    ' section below follows that view, not the order of panelDesigner.Controls.
                    ' Both column types come from Type.GetType on table strings.
                    Dim fieldTable = New System.Data.DataTable()
                    Dim nameColumn As System.Data.DataColumn = fieldTable.Columns.Add(StringTable.ReadString(801509), System.Type.GetType(StringTable.ReadString(2796345)))
                    fieldTable.Columns.Add(StringTable.ReadString(3935621), System.Type.GetType(StringTable.ReadString(3935652)))
                    traceId = StringTable.ReadString(3935677)
                    For i As Integer = 0 To panelDesigner.Controls.Count - 1
                        ' GetType Is compares the exact runtime type, so a class derived from
                        ' advPanel is not picked up here or in the matching loop below.
                        If panelDesigner.Controls(i).GetType Is GetType(daltaDex.advPanel) Then
                            Dim panel As daltaDex.advPanel = panelDesigner.Controls(i)
                            traceId = StringTable.ReadString(3935688)
                            ' One row is added per advPanel whatever its FieldName; Top is the
                            ' panel's vertical position within panelDesigner.
                            Dim row As System.Data.DataRow = fieldTable.NewRow
                            row(StringTable.ReadString(801509)) = panel.advName
                            row(StringTable.ReadString(3935621)) = panel.Top
                            fieldTable.Rows.Add(row)
                            traceId = StringTable.ReadString(3935699)
                        End If
                    Next

                    fieldTable.DefaultView.Sort = StringTable.ReadString(3935710)
                    _nextTop = 10
                    ' For each sorted row the controls are scanned again for the advPanel whose
                    ' advName equals the row's name and whose FieldName is not Nothing. With two
                    ' panels sharing a name, both rows match the first panel, so it is emitted
                    ' twice and the second never. A panel without a FieldName is sorted but
                    ' produces nothing.
                    For Each sortedRow As System.Data.DataRowView In fieldTable.DefaultView
                        For Each item As Object In panelDesigner.Controls
                            If item.GetType Is GetType(daltaDex.advPanel) Then
                                Dim panel As daltaDex.advPanel = item
                                ' item is declared As Object, so FieldName, ControlType, DataType
                                ' and the other properties used below are resolved by late binding
                                ' at run time; a property the control lacks raises an exception
                                ' that lands in the Catch.
                                If panel.advName = sortedRow(StringTable.ReadString(801509)) _
                                        AndAlso item.FieldName IsNot Nothing Then
                                    traceId = StringTable.ReadString(3935749)
                                    ' ControlType is matched untrimmed, in case order, against
                                    ' table strings; the first equal case wins, and a type
                                    ' matching none adds no listing line but still reaches the
                                    ' update steps below. MaxLength is appended only for cases
                                    ' closing with keys 3935858 or 3935930; the others end after
                                    ' DataType with keys 3935875, 3935890 or 3935913. Each field
                                    ' name is wrapped in the strings at keys 113198 and 114462
                                    ' before padding to 20.
                                    Select Case item.ControlType
                                        Case StringTable.ReadString(3935760)
                                            _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(StringTable.ReadString(113198) + item.FieldName.Trim + StringTable.ReadString(114462), 20) + StringTable.ReadString(108849) + item.DataType + StringTable.ReadString(113201) + item.MaxLength.ToString.Trim + StringTable.ReadString(3935858)
                                        Case StringTable.ReadString(3935775)
                                            _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(StringTable.ReadString(113198) + item.FieldName.Trim + StringTable.ReadString(114462), 20) + StringTable.ReadString(108849) + item.DataType + StringTable.ReadString(3935875)
                                        Case StringTable.ReadString(3935796)
                                            _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(StringTable.ReadString(113198) + item.FieldName.Trim + StringTable.ReadString(114462), 20) + StringTable.ReadString(108849) + item.DataType + StringTable.ReadString(3935875)
                                        Case StringTable.ReadString(822132)
                                            _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(StringTable.ReadString(113198) + item.FieldName.Trim + StringTable.ReadString(114462), 20) + StringTable.ReadString(108849) + item.DataType + StringTable.ReadString(3935875)
                                        Case StringTable.ReadString(3935813)
                                            _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(StringTable.ReadString(113198) + item.FieldName.Trim + StringTable.ReadString(114462), 20) + StringTable.ReadString(108849) + item.DataType + StringTable.ReadString(113201) + item.MaxLength.ToString.Trim + StringTable.ReadString(3935858)
                                        Case StringTable.ReadString(822153)
                                            _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(StringTable.ReadString(113198) + item.FieldName.Trim + StringTable.ReadString(114462), 20) + StringTable.ReadString(108849) + item.DataType + StringTable.ReadString(113201) + item.MaxLength.ToString.Trim + StringTable.ReadString(3935858)
                                        Case StringTable.ReadString(3027)
                                            _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(StringTable.ReadString(113198) + item.FieldName.Trim + StringTable.ReadString(114462), 20) + StringTable.ReadString(108849) + item.DataType + StringTable.ReadString(113201) + item.MaxLength.ToString.Trim + StringTable.ReadString(3935858)
                                        Case StringTable.ReadString(807575)
                                            _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(StringTable.ReadString(113198) + item.FieldName.Trim + StringTable.ReadString(114462), 20) + StringTable.ReadString(108849) + item.DataType + StringTable.ReadString(113201) + item.MaxLength.ToString.Trim + StringTable.ReadString(3935858)
                                        Case StringTable.ReadString(3786636)
                                            _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(StringTable.ReadString(113198) + item.FieldName.Trim + StringTable.ReadString(114462), 20) + StringTable.ReadString(108849) + item.DataType + StringTable.ReadString(3935875)
                                        Case StringTable.ReadString(793099)
                                            _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(StringTable.ReadString(113198) + item.FieldName.Trim + StringTable.ReadString(114462), 20) + StringTable.ReadString(108849) + item.DataType + StringTable.ReadString(3935890)
                                        Case StringTable.ReadString(3935830)
                                            _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(StringTable.ReadString(113198) + item.FieldName.Trim + StringTable.ReadString(114462), 20) + StringTable.ReadString(108849) + item.DataType + StringTable.ReadString(3935913)
                                        Case StringTable.ReadString(3935845)
                                            _moduleSummary += StringTable.ReadString(865225) + LookupHandlers.PadOrTruncate(StringTable.ReadString(113198) + item.FieldName.Trim + StringTable.ReadString(114462), 20) + StringTable.ReadString(108849) + item.DataType + StringTable.ReadString(113201) + item.MaxLength.ToString.Trim + StringTable.ReadString(3935930)
                                    End Select
                                    traceId = StringTable.ReadString(3935949)
                                    ' Unlike the Select above, these tests trim ControlType, so a
                                    ' type with surrounding spaces gets its type-specific updates
                                    ' but no listing line; a Nothing ControlType skips all of
                                    ' them. Each call passes tabHeader, a property key, the value,
                                    ' _currentMode and the field name, and appends what
                                    ' BuildAndExecuteUpdate returns.
                                    If item.ControlType IsNot Nothing Then
                                        If item.ControlType.Trim = StringTable.ReadString(793099) Then
                                            traceId = StringTable.ReadString(3935960)
                                            _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(793099), StringTable.ReadString(10623), _currentMode, item.FieldName, False)
                                        End If
                                        ' This type gets a fixed value under key 791311 and, when
                                        ' ComboValues is set, a second update whose value has
                                        ' every occurrence of the key 16995 string replaced by the
                                        ' key 18986 string.
                                        If item.ControlType.Trim = StringTable.ReadString(3935813) Then
                                            traceId = StringTable.ReadString(3935971)
                                            _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(791311), StringTable.ReadString(791328), _currentMode, item.FieldName, False)
                                            If item.ComboValues IsNot Nothing Then
                                                _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(791511), item.ComboValues.Replace(StringTable.ReadString(16995), StringTable.ReadString(18986)), _currentMode, item.FieldName, False)
                                            End If
                                        End If
                                        ' This and the next two types each send their own fixed
                                        ' value under the same key 791311, with nothing else
                                        ' type-specific.
                                        If item.ControlType.Trim = StringTable.ReadString(822153) Then
                                            traceId = StringTable.ReadString(3935982)
                                            _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(791311), StringTable.ReadString(792141), _currentMode, item.FieldName, False)
                                        End If
                                        If item.ControlType.Trim = StringTable.ReadString(3027) Then
                                            traceId = StringTable.ReadString(3935993)
                                            _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(791311), StringTable.ReadString(3936004), _currentMode, item.FieldName, False)
                                        End If
                                        If item.ControlType.Trim = StringTable.ReadString(807575) Then
                                            traceId = StringTable.ReadString(3936035)
                                            _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(791311), StringTable.ReadString(792208), _currentMode, item.FieldName, False)
                                        End If
                                        ' Format and Scanner are sent only when set; Scanner is
                                        ' sent only when True, and CStr(True) gives "True".
                                        If item.ControlType.Trim = StringTable.ReadString(822132) Then
                                            traceId = StringTable.ReadString(3936046)
                                            If item.Format IsNot Nothing Then
                                                _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(792055), item.Format, _currentMode, item.FieldName, False)
                                            End If
                                            If item.Scanner = True Then
                                                _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(792410), CStr(item.Scanner), _currentMode, item.FieldName, False)
                                            End If
                                        End If
                                        ' This type sends only its Format, under the same key as
                                        ' the previous type's Format.
                                        If item.ControlType.Trim = StringTable.ReadString(3786636) Then
                                            traceId = StringTable.ReadString(3936057)
                                            If item.Format IsNot Nothing Then
                                                _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(792055), item.Format, _currentMode, item.FieldName, False)
                                            End If
                                        End If
                                    End If
                                    ' A non-blank GPLink is cut at the separator as check-box text
                                    ' is: only a separator after position 0 cuts it, otherwise the
                                    ' trimmed text is sent.
                                    If item.GPLink IsNot Nothing Then
                                        If item.GPLink.Trim <> "" Then
                                            traceId = StringTable.ReadString(3936068)
                                            If item.GPLink.IndexOf(StringTable.ReadString(108101)) > 0 Then
                                                gpLink = item.GPLink.Substring(0, item.GPLink.IndexOf(StringTable.ReadString(108101)))
                                            Else
                                                gpLink = item.GPLink.Trim
                                            End If
                                            traceId = StringTable.ReadString(3936079)
                                            _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(792499), gpLink, _currentMode, item.FieldName, False)
                                        End If
                                    End If
                                    ' Description and ToolTip are sent trimmed, and only when they
                                    ' contain something besides whitespace.
                                    If item.Description IsNot Nothing Then
                                        traceId = StringTable.ReadString(3936090)
                                        If item.Description.Trim <> "" Then
                                            _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(10713), item.Description.ToString.Trim, _currentMode, item.FieldName, False)
                                        End If
                                    End If
                                    If item.ToolTip IsNot Nothing Then
                                        traceId = StringTable.ReadString(3936101)
                                        If item.ToolTip.Trim <> "" Then
                                            _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(3936112), item.ToolTip.ToString.Trim, _currentMode, item.FieldName, False)
                                        End If
                                    End If
                                    ' Only a True DisplayOnly or Required is written, as "TRUE"
                                    ' from ToString.ToUpper; False values produce no update at
                                    ' all.
                                    If item.DisplayOnly Then
                                        traceId = StringTable.ReadString(3936127)
                                        _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(792554), item.DisplayOnly.ToString.ToUpper.Trim, _currentMode, item.FieldName, False)
                                    End If
                                    traceId = StringTable.ReadString(3936138)
                                    If item.Required Then
                                        _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(793210), item.Required.ToString.ToUpper.Trim, _currentMode, item.FieldName, False)
                                    End If
                                    traceId = StringTable.ReadString(3936149)
                                    ' Geometry is written only when LocationReset is False and
                                    ' Width is not 0, joined with the string at key 96368: Top 40,
                                    ' Left 12, Width 200, Height 22, MiddlePoint 100 give "40",
                                    ' separator, "12", separator, "200", separator, "22",
                                    ' separator, "100".
                                    If item.LocationReset = False Then
                                        If item.Width = 0 Then
                                        Else
                                            _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(791128), item.Top.ToString.Trim + StringTable.ReadString(96368) + item.Left.ToString.Trim + StringTable.ReadString(96368) + item.Width.ToString.Trim + StringTable.ReadString(96368) + item.Height.ToString.Trim + StringTable.ReadString(96368) + item.MiddlePoint.ToString.Trim, _currentMode, item.FieldName, False)
                                        End If
                                    End If
                                    traceId = StringTable.ReadString(3936160)
                                    ' A Casing equal to the key 12546 string is skipped; any other
                                    ' non-Nothing value is sent trimmed.
                                    If item.Casing IsNot Nothing Then
                                        If item.Casing <> StringTable.ReadString(12546) Then
                                            _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(3936171), item.Casing.ToString.Trim, _currentMode, item.FieldName, False)
                                        End If
                                    End If
                                    traceId = StringTable.ReadString(3936184)
                                    ' DefaultValue is compared untrimmed against "", so a value of
                                    ' only spaces passes and is sent as an empty string after
                                    ' Trim.
                                    If item.DefaultValue IsNot Nothing Then
                                        If item.DefaultValue <> "" Then
                                            _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(791577), item.DefaultValue.ToString.Trim, _currentMode, item.FieldName, False)
                                        End If
                                    End If
                                    traceId = StringTable.ReadString(3936195)
                                    ' As with DefaultValue, the script is tested untrimmed and
                                    ' sent trimmed.
                                    If Not item.SQLScript Is Nothing Then
                                        If item.SQLScript <> "" Then
                                            ' The SQL script is passed on as it is;
                                            ' BuildAndExecuteUpdate doubles its quotes.
                                            _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(791621), item.SQLScript.ToString.Trim, _currentMode, item.FieldName, False)
                                        End If
                                    End If

                                    ' Exit For leaves only the inner scan of
                                    ' panelDesigner.Controls; the outer loop moves on to the next
                                    ' sorted row.
                                    Exit For
                                End If
                            End If
                        Next
                    Next
                    traceId = StringTable.ReadString(3936206)
                    ' After the fields, two fixed entries follow, using the prefix at key 3887088
                    ' instead of 865225 and padded to 20 like the others.
                    _moduleSummary += StringTable.ReadString(3887088) + LookupHandlers.PadOrTruncate(StringTable.ReadString(3936217), 20) + StringTable.ReadString(3936232)
                    _moduleSummary += StringTable.ReadString(3887088) + LookupHandlers.PadOrTruncate(StringTable.ReadString(3936275), 20) + StringTable.ReadString(3936290)
                    traceId = StringTable.ReadString(3936353)
                    _moduleSummary += StringTable.ReadString(3936364)
                    ' The bare window name comes from tabHeader with both wrappers removed, and is
                    ' joined to the full CheckBox1.Text, not the extracted checkField1.
                    _moduleSummary += StringTable.ReadString(3936407) + Replace(Replace(tabHeader, StringTable.ReadString(113198), ""), StringTable.ReadString(111929), "") + StringTable.ReadString(113195) + CheckBox1.Text + StringTable.ReadString(3936444)
                    _moduleSummary += StringTable.ReadString(3936451)
                    _moduleSummary += StringTable.ReadString(3936504)
                    ' Each checked box adds its extracted name wrapped in the key 3936511 and
                    ' 3936518 strings, in box order; a hidden but checked box adds an entry with
                    ' an empty name.
                    If CheckBox1.Checked Then
                        _moduleSummary += StringTable.ReadString(3936511) + checkField1 + StringTable.ReadString(3936518)
                    End If
                    If CheckBox2.Checked Then
                        _moduleSummary += StringTable.ReadString(3936511) + checkField2 + StringTable.ReadString(3936518)
                    End If
                    If CheckBox3.Checked Then
                        _moduleSummary += StringTable.ReadString(3936511) + checkField3 + StringTable.ReadString(3936518)
                    End If
                    If CheckBox4.Checked Then
                        _moduleSummary += StringTable.ReadString(3936511) + checkField4 + StringTable.ReadString(3936518)
                    End If
                    If CheckBox5.Checked Then
                        _moduleSummary += StringTable.ReadString(3936511) + checkField5 + StringTable.ReadString(3936518)
                    End If
                    If CheckBox6.Checked Then
                        _moduleSummary += StringTable.ReadString(3936511) + checkField6 + StringTable.ReadString(3936518)
                    End If
                    traceId = StringTable.ReadString(3936533)
                    ' The last two characters are dropped only when they equal the key 798982
                    ' string; otherwise the text is left as it is.
                    If Strings.Right(_moduleSummary, 2) = StringTable.ReadString(798982) Then _moduleSummary = Strings.Left(_moduleSummary, Len(_moduleSummary) - 2)
                    traceId = StringTable.ReadString(3936544)
                    ' These appends are fixed strings and take no data from the form.
                    _moduleSummary += StringTable.ReadString(3936555)
                    _moduleSummary += StringTable.ReadString(3936582)
                    _moduleSummary += StringTable.ReadString(3936718)
                    _moduleSummary += StringTable.ReadString(3936854)
                    _moduleSummary += StringTable.ReadString(3936927)
                    _moduleSummary += StringTable.ReadString(3936956)
                    _moduleSummary += StringTable.ReadString(3936993)
                    traceId = StringTable.ReadString(3937002)
                    If deleteRecords = True Then
                        _moduleSummary += StringTable.ReadString(3937013)
                    End If
                    traceId = StringTable.ReadString(3937090)
                    _moduleSummary += StringTable.ReadString(3937101)
                    ' The nested Replace calls strip both tabHeader wrappers each time, so these
                    ' lines embed the bare window name in the fixed text.
                    _moduleSummary += StringTable.ReadString(3937224) + Replace(Replace(tabHeader, StringTable.ReadString(113198), ""), StringTable.ReadString(111929), "") + StringTable.ReadString(3936444)
                    _moduleSummary += StringTable.ReadString(3937261) + Replace(Replace(tabHeader, StringTable.ReadString(113198), ""), StringTable.ReadString(111929), "") + StringTable.ReadString(3937302)
                    _moduleSummary += StringTable.ReadString(3937325)
                    traceId = StringTable.ReadString(3937388)
                    _moduleSummary += StringTable.ReadString(3937399) + Replace(Replace(tabHeader, StringTable.ReadString(113198), ""), StringTable.ReadString(111929), "")
                    _moduleSummary += StringTable.ReadString(3937464) + Replace(Replace(tabHeader, StringTable.ReadString(113198), ""), StringTable.ReadString(111929), "") + StringTable.ReadString(3937549)
                    ' When nothing is selected, index 0 is selected so the ToString call below has
                    ' an item. A combo with no items makes setting SelectedIndex to 0 throw
                    ' ArgumentOutOfRangeException, which the Catch turns into "". The changed
                    ' selection stays visible on the form after return.
                    If cmbTabImage.SelectedItem Is Nothing Then
                        cmbTabImage.SelectedItem = ""
                        cmbTabImage.SelectedIndex = 0
                    End If
                    traceId = StringTable.ReadString(3937574)
                    If cmbTabImage.SelectedItem.ToString.Trim <> "" Then
                        ' Tab-level updates pass "" as the field name, which sets them apart from
                        ' per-field calls that pass item.FieldName.
                        _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(3937585), cmbTabImage.SelectedItem.ToString, _currentMode, "", False)
                    End If
                    traceId = StringTable.ReadString(3937594)
                    ' The first tab page's AccessibleDescription is sent under the same key
                    ' (10713) as a field Description, and its ToolTipText under the same key as a
                    ' field ToolTip.
                    If tabControlDemo.TabPages(0).AccessibleDescription IsNot Nothing Then
                        If tabControlDemo.TabPages(0).AccessibleDescription.Trim <> "" Then
                            _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(10713), tabControlDemo.TabPages(0).AccessibleDescription.ToString.Trim, _currentMode, "", False)
                        End If
                    End If
                    traceId = StringTable.ReadString(3937605)
                    If tabControlDemo.TabPages(0).ToolTipText IsNot Nothing Then
                        If tabControlDemo.TabPages(0).ToolTipText.Trim <> "" Then
                            _tempFileName += LookupHandlers.BuildAndExecuteUpdate(tabHeader, StringTable.ReadString(3936112), tabControlDemo.TabPages(0).ToolTipText.ToString.Trim, _currentMode, "", False)
                        End If
                    End If
                    traceId = StringTable.ReadString(3937616)
                    ' When a code name is requested and a code header exists, everything built
                    ' into _moduleSummary so far is discarded and replaced by a block built mainly
                    ' from tabCodeHeader, with tabHeader appearing once. _tempFileName is
                    ' untouched, so its updates still carry tabHeader. And evaluates both
                    ' operands, which has no effect here since neither has side effects.
                    If useCodeName And tabCodeHeader.Trim <> "" Then
                        _moduleSummary = ""
                        _moduleSummary = ""
                        ' Inside this block useCodeName is True, so IIf always yields the key
                        ' 3937686 string; IIf returns Object, and its concatenation with strings
                        ' and Chr(13) is resolved at run time.
                        _moduleSummary += StringTable.ReadString(3937627) + IIf(useCodeName, StringTable.ReadString(3937686), StringTable.ReadString(3807469)) + Chr(13)
                        _moduleSummary += StringTable.ReadString(3937695)
                        _moduleSummary += StringTable.ReadString(3935496) + DictionaryAddIn.UserName + StringTable.ReadString(87886)
                        _moduleSummary += StringTable.ReadString(3935533) + Now.ToString + StringTable.ReadString(87886)
                        _moduleSummary += StringTable.ReadString(87886)
                        _moduleSummary += StringTable.ReadString(814268) + StringTable.ReadString(3937806) + Replace(Replace(tabCodeHeader, StringTable.ReadString(113198), ""), StringTable.ReadString(111929), "")
                        _moduleSummary += StringTable.ReadString(3937857) + tabCodeHeader + StringTable.ReadString(39364)
                        _moduleSummary += StringTable.ReadString(3937960) + tabCodeHeader + StringTable.ReadString(3937989)
                        _moduleSummary += StringTable.ReadString(3938002) + tabCodeHeader + StringTable.ReadString(3938029)
                        _moduleSummary += StringTable.ReadString(3938044) + tabHeader
                        _moduleSummary += StringTable.ReadString(3938079)
                        _moduleSummary += StringTable.ReadString(3938096) + tabCodeHeader
                        _moduleSummary += StringTable.ReadString(3938159) + tabCodeHeader + StringTable.ReadString(3938194)
                        _moduleSummary += StringTable.ReadString(3938079)
                    End If
                    traceId = StringTable.ReadString(3938217)
                    ' The heading built from the bare window name is added only when at least one
                    ' update was collected; RTrim means a text of only spaces counts as empty and
                    ' gets no heading.
                    If RTrim(_tempFileName) <> "" Then
                        _tempFileName = StringTable.ReadString(3938228) + Replace(Replace(tabHeader, StringTable.ReadString(113198), ""), StringTable.ReadString(111929), "") + StringTable.ReadString(87886) + _tempFileName
                    End If
                    traceId = StringTable.ReadString(3938297)
                    ' Assigning to BuildScript sets the return value without leaving the method;
                    ' the final marker is still set before the function ends.
                    If summaryOnly = True Then
                        BuildScript = _tempFileName
                    Else
                        BuildScript = _moduleSummary + StringTable.ReadString(87886) + _tempFileName
                    End If
                    traceId = StringTable.ReadString(3938308)
                End If
            Catch ex As Exception
                ' The error message carries the exception text, the partial _moduleSummary and
                ' _tempFileName and the stack trace, and its title carries traceId, so the last
                ' step reached can be found. Both fields keep their partial contents after the
                ' return.
                Dim errResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3938319) + ex.Message + StringTable.ReadString(92492) + _moduleSummary + StringTable.ReadString(16995) + _tempFileName + StringTable.ReadString(3938382) + ex.StackTrace, StringTable.ReadString(3938401) + traceId, 0, 16, "", Color.Gold, StringTable.ReadString(12546))
                Return ""
            End Try
        End Function

    End Class
End Namespace
