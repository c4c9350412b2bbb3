' Resets data-entry controls to an empty state, either on every tab page of a visible form or on a
' single tab page. Both routines scan the direct children of each page's first container, choose a
' clearing action by exact runtime type, and clear and disable only controls that carry a Tag.
' Each routine first calls EnsureConnected(False), sets DictionaryAddIn.IsReloading to False while
' the controls are cleared, and sets it back to True in a Finally. ClearForm also resets the
' form's six current keys and, based on the form caption, removes the columns of one grid on a
' matching grid form.
Namespace App
    Partial Friend Class FormEventHandlers

        ''' <summary>
        ''' Vacia el panel de datos.
        ''' </summary>
        Public Shared Sub ClearForm(ByVal frm As daltaDex.frmElastic)

            ' Holds the form caption with a fixed substring removed. It selects the external grid
            ' in the Select Case below and is passed to the session log on failure, so it stays
            ' empty if the caption step was never reached.
            Dim tabSele As String = ""

            ' Nothing is cleared, and IsReloading is left untouched, when the form is Nothing or
            ' IsFormVisible reports it as not visible.
            If frm IsNot Nothing Then
                If IsFormVisible(frm) Then

                    ' Runs even when the tab control lookup below returns Nothing, so the
                    ' connection check happens on every call for a visible form.
                    DictionaryAddIn.EnsureConnected(False)

                    Dim cTabControl As New TabControl
                    ' The named tab control is looked up only among the form's top-level controls.
                    ' If it is missing, DirectCast of Nothing yields Nothing and all the clearing
                    ' below is skipped.
                    cTabControl = DirectCast(frm.Controls(StringTable.ReadString(783426)), TabControl)
                    ' Replace removes every occurrence of the fixed text from the caption. For
                    ' example, a caption made of that text followed by the value of MessageKey02
                    ' leaves exactly MessageKey02, which selects the second grid form below. A
                    ' caption that matches no key clears no external grid.
                    tabSele = Replace(frm.Text, StringTable.ReadString(110276), "")
                    If cTabControl IsNot Nothing Then
                        ' The six current keys are emptied before any control. They stay emptied
                        ' even if the loop later fails, because they sit outside the Try.
                        frm.CurrentKey1 = ""
                        frm.CurrentKey2 = ""
                        frm.CurrentKey3 = ""
                        frm.CurrentKey4 = ""
                        frm.CurrentKey5 = ""
                        frm.CurrentKey6 = ""

                        ' Set to False while controls are emptied. The Finally sets it to True
                        ' again, whatever its value was before the call.
                        DictionaryAddIn.IsReloading = False

                        Try

                            Dim ctabPag As TabPage
                            ' Pages are visited in collection order. An exception on one page
                            ' stops the loop for the remaining pages, skips the grid step and goes
                            ' straight to the Catch.
                            For Each ctabPag In cTabControl.TabPages()
                                ' A page with this name goes to ClearNotesGrid instead of the
                                ' generic pass, but only when the nested control under its
                                ' first-level child exists. If the first-level child itself is
                                ' missing, the lookup throws and the Catch ends the clearing.
                                If ctabPag.Name = StringTable.ReadString(4309) Then
                                    If ctabPag.Controls(StringTable.ReadString(798056)).Controls(StringTable.ReadString(798123)) IsNot Nothing Then

                                        ' ClearNotesGrid receives the whole form, not the page.
                                        ClearNotesGrid(frm)

                                        Continue For

                                    End If
                                End If

                                ' Pages with this name are left untouched. A notes-named page
                                ' whose nested control is missing falls through to this generic
                                ' pass.
                                If ctabPag.Name <> StringTable.ReadString(786632) Then

                                    ' Only direct children of the page's first control are
                                    ' scanned, so controls nested deeper are not reached. A page
                                    ' with no controls makes Controls(0) throw.
                                    For Each ctxt As Control In ctabPag.Controls(0).Controls
                                        ' The control with this name has its text emptied whether
                                        ' or not it has a Tag. It is the only control cleared
                                        ' without one.
                                        If ctxt.Name = StringTable.ReadString(790981) Then
                                            ctxt.Text = ""
                                        End If


                                        ' A Tag marks a data control. Untagged controls keep their
                                        ' content and their enabled state.
                                        If ctxt.Tag IsNot Nothing Then
                                            ' Tagged buttons and labels skip the clearing chain
                                            ' but still reach the disabling line below.
                                            If ctxt.GetType IsNot GetType(Button) And ctxt.GetType IsNot GetType(Label) Then
                                                ' Matching uses exact runtime types, so a class
                                                ' derived from any listed type is not cleared unless
                                                ' it is listed itself.
                                                If ctxt.GetType Is GetType(MaskedTextBox) Then
                                                    ctxt.Text = ""
                                                ElseIf ctxt.GetType Is GetType(ComboBox) Then
                                                    With DirectCast(ctxt, ComboBox)
                                                        .Text = ""
                                                        .SelectedItem = Nothing
                                                        .SelectedIndex = -1
                                                    End With
                                                ElseIf ctxt.GetType Is GetType(daltaDex.advMultiColumnComboBox) Then
                                                    With DirectCast(ctxt, daltaDex.advMultiColumnComboBox)
                                                        .SelectedItem = Nothing
                                                        .SelectedIndex = -1
                                                        .Text = ""
                                                        ' The companion label's name is a fixed prefix
                                                        ' joined to the combo's Tag with a fixed piece
                                                        ' removed. When no label has that name, the label
                                                        ' step is skipped.
                                                        Dim lblCombo As Label = ctabPag.Controls(0).Controls(StringTable.ReadString(792108) & Replace(ctxt.Tag, StringTable.ReadString(108849), ""))
                                                        If lblCombo IsNot Nothing Then
                                                            lblCombo.Text = ""
                                                        End If
                                                    End With

                                                ElseIf ctxt.GetType Is GetType(daltaDex.advCheckBox) Then
                                                    cCheckBox = DirectCast(ctxt, daltaDex.advCheckBox)
                                                    cCheckBox.Checked = False
                                                ElseIf ctxt.GetType Is GetType(PictureBox) Then
                                                    DirectCast(ctxt, PictureBox).Image = Nothing
                                                ElseIf ctxt.GetType Is GetType(DateTimePicker) Then
                                                    ' The fixed string is converted to a date by Visual
                                                    ' Basic's implicit conversion. If it cannot be
                                                    ' converted, the exception ends the clearing through
                                                    ' the Catch.
                                                    DirectCast(ctxt, DateTimePicker).Value = StringTable.ReadString(823447)
                                                ElseIf (ctxt.GetType Is GetType(TextBox)) Or ctxt.GetType.Name = StringTable.ReadString(17251) Then
                                                    DirectCast(ctxt, TextBox).Text = ""
                                                ElseIf ctxt.GetType Is GetType(ListView) Then
                                                    DirectCast(ctxt, ListView).Clear()
                                                ElseIf ctxt.GetType Is GetType(daltaDex.advTreeView) Then
                                                    With DirectCast(ctxt, daltaDex.advTreeView)
                                                        .SelectedNode = Nothing
                                                        .CollapseAll()
                                                        .BackColor = System.Drawing.SystemColors.ButtonFace
                                                    End With
                                                ElseIf ctxt.GetType Is GetType(daltaDex.advFiles) Then
                                                    With DirectCast(ctxt, daltaDex.advFiles)
                                                        .Clear()
                                                        .BackColor = System.Drawing.SystemColors.ButtonFace
                                                    End With
                                                ElseIf ctxt.GetType Is GetType(daltaDex.advDataGridView) Then
                                                    ' The advanced grid is handled as a plain
                                                    ' DataGridView, so it must derive from it.
                                                    Dim cDgv As DataGridView = DirectCast(ctxt, DataGridView)
                                                    ' Columns are removed only when the grid has at
                                                    ' least one row and one column. A grid with columns
                                                    ' but zero rows keeps its columns.
                                                    If cDgv.RowCount > 0 And cDgv.ColumnCount > 0 Then
                                                        cDgv.Columns.Clear()
                                                        cDgv.Refresh()
                                                    End If
                                                ElseIf ctxt.GetType Is GetType(daltaDex.advListView) Then
                                                    DirectCast(ctxt, daltaDex.advListView).Clear()
                                                ElseIf ctxt.GetType Is GetType(daltaDex.advRichTextBox) Then
                                                    Dim cRich As daltaDex.advRichTextBox = DirectCast(ctxt, daltaDex.advRichTextBox)
                                                    With cRich
                                                        ' Rich text boxes whose Tag equals either fixed
                                                        ' string keep their text, and all others are
                                                        ' emptied.
                                                        If Not (ctxt.Tag = StringTable.ReadString(823031) Or ctxt.Tag = StringTable.ReadString(791008)) Then
                                                            .Text = ""
                                                        End If
                                                    End With
                                                ElseIf ctxt.GetType Is GetType(daltaDex.advHtmlTextBox) Then
                                                    ' CleanText is the control's own emptying routine
                                                    ' and is used here in place of setting Text.
                                                    DirectCast(ctxt, daltaDex.advHtmlTextBox).CleanText()
                                                ElseIf ctxt.GetType Is GetType(daltaDex.advLinkLabel) Then
                                                    ' The link label gets a fixed text, a trace entry is
                                                    ' written through WriteTrace, and its links are
                                                    ' removed. The Boolean result goes only into a
                                                    ' local.
                                                    With DirectCast(ctxt, daltaDex.advLinkLabel)
                                                        .Text = StringTable.ReadString(822170)
                                                        Dim [cBool] As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(829739), "", StringTable.ReadString(109851))
                                                        .Links.Clear()
                                                    End With

                                                End If
                                            End If
                                            ' Every tagged control is disabled after the clearing
                                            ' step, including buttons, labels and controls that no
                                            ' branch matched.
                                            ctxt.Enabled = False
                                        End If

                                    Next

                                End If


                            Next

                            ' Runs only after all pages were processed. The first Case whose key
                            ' equals the trimmed caption decides which grid form's grid loses its
                            ' columns.
                            Select Case tabSele

                                Case DictionaryAddIn.MessageKey05

                                    ' The first, fifth and sixth cases check that the intermediate
                                    ' container exists before looking deeper.
                                    If DictionaryAddIn.FirstGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(91956)) IsNot Nothing Then
                                        DirectCast(DictionaryAddIn.FirstGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(91956)).Controls(StringTable.ReadString(801397)).Controls(StringTable.ReadString(801478)), DataGridView).Columns.Clear()
                                    End If
                                Case DictionaryAddIn.MessageKey02

                                    ' The second, third and fourth cases test only the innermost
                                    ' control. Every container on the path must therefore exist,
                                    ' or the resulting exception reaches the Catch.
                                    If DictionaryAddIn.SecondGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(91956)).Controls(StringTable.ReadString(801397)).Controls(StringTable.ReadString(801478)) IsNot Nothing Then
                                        DirectCast(DictionaryAddIn.SecondGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(91956)).Controls(StringTable.ReadString(801397)).Controls(StringTable.ReadString(801478)), DataGridView).Columns.Clear()
                                    End If
                                Case DictionaryAddIn.MessageKey51

                                    If DictionaryAddIn.ThirdGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(91956)).Controls(StringTable.ReadString(801397)).Controls(StringTable.ReadString(801478)) IsNot Nothing Then
                                        DirectCast(DictionaryAddIn.ThirdGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(91956)).Controls(StringTable.ReadString(801397)).Controls(StringTable.ReadString(801478)), DataGridView).Columns.Clear()
                                    End If
                                Case DictionaryAddIn.MessageKey49

                                    If DictionaryAddIn.FourthGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(91956)).Controls(StringTable.ReadString(801397)).Controls(StringTable.ReadString(801478)) IsNot Nothing Then
                                        DirectCast(DictionaryAddIn.FourthGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(91956)).Controls(StringTable.ReadString(801397)).Controls(StringTable.ReadString(801478)), DataGridView).Columns.Clear()
                                    End If
                                Case DictionaryAddIn.MessageKey17

                                    If DictionaryAddIn.FifthGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(91956)) IsNot Nothing Then
                                        If DictionaryAddIn.FifthGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(91956)).Controls(StringTable.ReadString(801397)).Controls(StringTable.ReadString(801478)) IsNot Nothing Then
                                            DirectCast(DictionaryAddIn.FifthGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(91956)).Controls(StringTable.ReadString(801397)).Controls(StringTable.ReadString(801478)), DataGridView).Columns.Clear()
                                        End If
                                    End If
                                Case DictionaryAddIn.MessageKey42

                                    If DictionaryAddIn.SixthGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(91956)) IsNot Nothing Then
                                        If DictionaryAddIn.SixthGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(91956)).Controls(StringTable.ReadString(801397)).Controls(StringTable.ReadString(801478)) IsNot Nothing Then
                                            DirectCast(DictionaryAddIn.SixthGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(91956)).Controls(StringTable.ReadString(801397)).Controls(StringTable.ReadString(801478)), DataGridView).Columns.Clear()
                                        End If
                                    End If
                            End Select

                        Catch ex As Exception
                            ' Failures are logged only when ShowErrorMessages is set. Otherwise
                            ' they pass silently and the form is left partly cleared.
                            If DictionaryAddIn.ShowErrorMessages Then
                                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(829766), tabSele, "", ex.Message)
                            End If
                        Finally
                            ' Runs on success and failure alike, so IsReloading always ends True
                            ' once the Try was entered.
                            DictionaryAddIn.IsReloading = True
                        End Try
                    End If
                End If
            End If

        End Sub

        ''' <summary>
        '''Vacia el panel de datos.
        ''' </summary>
        Public Shared Sub ClearTabPage(ByVal page As TabPage, Optional ByVal disableControls As Boolean = True)

            ' A Nothing page makes the call do nothing at all, not even the connection check.
            If page IsNot Nothing Then

                DictionaryAddIn.EnsureConnected(False)

                ' cTabControl is created with New, so the check below passes for any non-Nothing
                ' page.
                Dim cTabControl As New TabControl
                If cTabControl IsNot Nothing Then
                    DictionaryAddIn.IsReloading = False

                    Try

                        ' Unlike ClearForm, no page names are excluded and no notes grid is
                        ' handled. The caller chooses the page.
                        For Each ctxt As Control In page.Controls(0).Controls

                            If ctxt.Name = StringTable.ReadString(790981) Then
                                ctxt.Text = ""
                            End If

                            If ctxt.Tag IsNot Nothing Then
                                If ctxt.GetType IsNot GetType(Button) And ctxt.GetType IsNot GetType(Label) Then

                                    If ctxt.GetType Is GetType(MaskedTextBox) Then
                                        ctxt.Text = ""
                                    ElseIf ctxt.GetType Is GetType(ComboBox) Then
                                        With DirectCast(ctxt, ComboBox)
                                            .Text = ""
                                            .SelectedItem = Nothing
                                            .SelectedIndex = -1
                                        End With


                                    ElseIf ctxt.GetType Is GetType(daltaDex.advMultiColumnComboBox) Then
                                        ' Here Text is emptied before the selection is reset, the
                                        ' reverse of ClearForm's order.
                                        With DirectCast(ctxt, daltaDex.advMultiColumnComboBox)
                                            .Text = ""
                                            .SelectedItem = Nothing
                                            .SelectedIndex = -1
                                            Dim lblCombo As Label = page.Controls(0).Controls(StringTable.ReadString(792108) & Replace(ctxt.Tag, StringTable.ReadString(108849), ""))
                                            If lblCombo IsNot Nothing Then
                                                lblCombo.Text = ""
                                            End If
                                        End With


                                    ElseIf ctxt.GetType Is GetType(daltaDex.advCheckBox) Then
                                        ' Besides being unchecked, the check box has Enabled1 set
                                        ' to False, which ClearForm does not do.
                                        cCheckBox = DirectCast(ctxt, daltaDex.advCheckBox)
                                        cCheckBox.Checked = False
                                        cCheckBox.Enabled1 = False
                                    ElseIf ctxt.GetType Is GetType(PictureBox) Then
                                        ' Both the image and the background image are removed
                                        ' here, whereas ClearForm removes only the image.
                                        With DirectCast(ctxt, PictureBox)
                                            .Image = Nothing
                                            .BackgroundImage = Nothing
                                        End With
                                    ElseIf ctxt.GetType Is GetType(DateTimePicker) Then
                                        ' The same implicit string-to-date conversion is used as
                                        ' in ClearForm, and a failed conversion ends the loop
                                        ' through the Catch.
                                        DirectCast(ctxt, DateTimePicker).Value = StringTable.ReadString(823447)
                                    ElseIf (ctxt.GetType Is GetType(TextBox)) Or ctxt.GetType.Name = StringTable.ReadString(17251) Then
                                        DirectCast(ctxt, TextBox).Text = ""
                                    ElseIf ctxt.GetType Is GetType(ListView) Then
                                        DirectCast(ctxt, ListView).Clear()
                                    ElseIf ctxt.GetType Is GetType(daltaDex.advDataGridView) Then
                                        Dim cDgv As DataGridView = DirectCast(ctxt, DataGridView)
                                        If cDgv.RowCount > 0 And cDgv.ColumnCount > 0 Then
                                            cDgv.Columns.Clear()
                                            cDgv.Refresh()
                                        End If
                                    ElseIf ctxt.GetType Is GetType(daltaDex.advListView) Then
                                        DirectCast(ctxt, daltaDex.advListView).Clear()
                                    ElseIf ctxt.GetType Is GetType(daltaDex.advTreeView) Then
                                        With DirectCast(ctxt, daltaDex.advTreeView)
                                            .SelectedNode = Nothing
                                            .CollapseAll()
                                            .BackColor = System.Drawing.SystemColors.ButtonFace
                                        End With
                                    ElseIf ctxt.GetType Is GetType(daltaDex.advFiles) Then
                                        With DirectCast(ctxt, daltaDex.advFiles)
                                            .Clear()
                                            .BackColor = System.Drawing.SystemColors.ButtonFace
                                        End With
                                    ElseIf ctxt.GetType Is GetType(daltaDex.advRichTextBox) Then
                                        Dim cRich As daltaDex.advRichTextBox = DirectCast(ctxt, daltaDex.advRichTextBox)
                                        With cRich
                                            If Not (ctxt.Tag = StringTable.ReadString(823031) Or ctxt.Tag = StringTable.ReadString(791008)) Then
                                                .Text = ""
                                            End If
                                        End With
                                    ElseIf ctxt.GetType Is GetType(daltaDex.advHtmlTextBox) Then
                                        DirectCast(ctxt, daltaDex.advHtmlTextBox).CleanText()
                                    ElseIf ctxt.GetType Is GetType(daltaDex.advLinkLabel) Then
                                        With DirectCast(ctxt, daltaDex.advLinkLabel)
                                            .Text = StringTable.ReadString(822170)
                                            ' The trace uses a different fixed message than
                                            ' ClearForm's.
                                            Dim [cBool] As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(829827), "", StringTable.ReadString(109851))
                                            .Links.Clear()
                                        End With

                                    End If

                                End If

                                ' Tagged controls are disabled only when disableControls is True,
                                ' which is the default, and advNotes controls stay enabled either
                                ' way. Passing False clears the page but leaves its controls
                                ' editable.
                                If disableControls And Not ctxt.GetType Is GetType(daltaDex.advNotes) Then
                                    ctxt.Enabled = False
                                End If
                            End If


                        Next
                    Catch ex As Exception
                        ' Unlike ClearForm, failures here are logged regardless of
                        ' ShowErrorMessages. Controls after the failing one are left as they were.
                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(829854), "", "", ex.Message)
                    Finally
                        DictionaryAddIn.IsReloading = True
                    End Try
                End If
            End If


        End Sub

    End Class
End Namespace
