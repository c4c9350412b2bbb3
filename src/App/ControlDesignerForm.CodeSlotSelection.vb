' Maps the workflow level being edited onto up to six option checkboxes, each tied to a
' string-table key held in a form field. ApplySelection first clears the six key fields and hides
' and unchecks every box. It then picks one branch of a large Select Case by comparing the level
' text, with a marker string removed, against keys from DictionaryAddIn. The chosen branch fills
' some key fields and pre-checks some boxes. A final pass shows each box whose key field is
' non-empty and labels it through QueryValue, so the six fields stay as shared form state for
' other members of the class.
Namespace App
Partial Friend Class ControlDesignerForm
    Inherits Form

    ''' <summary>
    ''' Rebuilds the checkbox panel from _editedWindowName and _instructionCaption, which must be
    ''' set before the call. It returns nothing and reports its result only through the six key
    ''' fields, the boxes' Visible, Checked, Enabled and Text, and, for one level, _isLoading.
    ''' Fields and boxes pair by position: _pendingWindowName drives CheckBox1, _libraryFileName
    ''' CheckBox2, _blankTemplateName CheckBox3, _moduleName CheckBox4, _windowCaption CheckBox5 and
    ''' _originalText CheckBox6.
    ''' </summary>
    Private Sub ApplySelection(Optional ByVal pb_DisableSelection As Boolean = False)

        ' Every step sits inside this Try, and its Catch has no statements. An exception, such as
        ' Trim on a Nothing _editedWindowName, therefore ends the method at that point with
        ' nothing reported, leaving the boxes only as far as they had been reset.
        Try
            ' The six key fields are emptied first because the final block decides each box's
            ' visibility only by whether its field is non-empty. Without this reset, keys left
            ' from the previous level would keep their boxes showing for a branch that does not
            ' set them.
            _pendingWindowName = "" : _libraryFileName = ""
            _blankTemplateName = "" : _moduleName = ""
            _windowCaption = "" : _originalText = ""


            ' Invisible All CheckBoxes
            CheckBox1.Visible = False : CheckBox2.Visible = False : CheckBox3.Visible = False
            CheckBox4.Visible = False : CheckBox5.Visible = False : CheckBox6.Visible = False

            ' Set All CheckBoxes Unchecked
            CheckBox1.Checked = False : CheckBox2.Checked = False : CheckBox3.Checked = False
            ' Unchecking comes before the Select because the branches only ever set Checked to
            ' True and never to False. Without it, a box checked for the previous level would stay
            ' checked for the new one.
            CheckBox4.Checked = False : CheckBox5.Checked = False : CheckBox6.Checked = False

            ' A blank or whitespace-only level returns here after every checkbox is hidden,
            ' unchecked and cleared of its label.
            If _editedWindowName.Trim() = "" Then
                ' The labels are cleared here because this early return skips the final block,
                ' which would otherwise set or clear each label. Enabled is left as the previous
                ' call set it, since the Enabled step comes after this check.
                CheckBox1.Text = "" : CheckBox2.Text = "" : CheckBox3.Text = ""
                CheckBox4.Text = "" : CheckBox5.Text = "" : CheckBox6.Text = ""
                Exit Sub
            End If

            ' Enabled is all-or-nothing for the six boxes. When _instructionCaption equals the
            ' string-table entry read here, every box is disabled; otherwise every box is enabled,
            ' whichever level is matched below.
            If _instructionCaption = StringTable.ReadString(3933281) Then
                CheckBox1.Enabled = False : CheckBox2.Enabled = False : CheckBox3.Enabled = False
                CheckBox4.Enabled = False : CheckBox5.Enabled = False : CheckBox6.Enabled = False
            Else
                CheckBox1.Enabled = True : CheckBox2.Enabled = True : CheckBox3.Enabled = True
                CheckBox4.Enabled = True : CheckBox5.Enabled = True : CheckBox6.Enabled = True
            End If

            ' ------------------------------------------------------------------------------------------
            Dim str_WorkFlow_Level_Text As String = _editedWindowName.Replace(StringTable.ReadString(108849), "")

            ' The level text has the marker from entry 108849 removed, and most Case labels strip
            ' the same marker from their DictionaryAddIn key, so a level and a key that differ
            ' only by that marker compare equal. VB evaluates the labels top to bottom and runs
            ' only the first Case that matches. Labels joined by commas match if any one of them
            ' does. If nothing matches, all six key fields stay empty and the final block hides
            ' every box.
            Select Case str_WorkFlow_Level_Text
                ' This is the simplest branch shape: one key for CheckBox1 and that box
                ' pre-checked, so after the final block exactly one box is visible and it is
                ' checked.
                Case DictionaryAddIn.MessageKey01.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(786901)
                    CheckBox1.Checked = True

                ' MessageKey48, Choice03 and Choice04 give identical results. Three keys are set,
                ' so CheckBox1 to CheckBox3 become visible, but only CheckBox1 starts checked and
                ' the other two are offered unchecked.
                Case DictionaryAddIn.MessageKey48.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(786975)
                    _libraryFileName = StringTable.ReadString(786992) : _blankTemplateName = StringTable.ReadString(787007)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.Choice03.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(786975)
                    _libraryFileName = StringTable.ReadString(786992) : _blankTemplateName = StringTable.ReadString(787007)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.Choice04.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(786975)
                    _libraryFileName = StringTable.ReadString(786992) : _blankTemplateName = StringTable.ReadString(787007)
                    CheckBox1.Checked = True

                ' A key set without a matching Checked = True yields a box that is visible but
                ' unchecked. Here four keys make CheckBox1 to CheckBox4 show, while only CheckBox1
                ' starts checked.
                Case DictionaryAddIn.Choice05.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787024)
                    _libraryFileName = StringTable.ReadString(787041) : _blankTemplateName = StringTable.ReadString(786992)
                    _moduleName = StringTable.ReadString(787058)
                    CheckBox1.Checked = True

                ' This branch sets a key but checks nothing, so CheckBox1 becomes visible and
                ' stays unchecked from the reset above.
                Case DictionaryAddIn.ChoiceExtra1.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(819186)

                Case DictionaryAddIn.Choice06.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788093)
                    CheckBox1.Checked = True

                ' Either MessageKey05 or MessageKey03 reaches this branch, and both produce the
                ' same single checked box.
                Case DictionaryAddIn.MessageKey05.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.MessageKey03.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787107)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.MessageKey02.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787107) : _libraryFileName = StringTable.ReadString(786958)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                Case DictionaryAddIn.MessageKey40.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787226)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.MessageKey04.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787107) : _libraryFileName = StringTable.ReadString(3407029)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                Case DictionaryAddIn.MessageKey39.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787241)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.MessageKey41.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787258)
                    CheckBox1.Checked = True

                ' This branch fills all six key fields. After the final block every box is
                ' visible, with CheckBox1 and CheckBox2 checked and CheckBox3 to CheckBox6 offered
                ' unchecked.
                Case DictionaryAddIn.MessageKey42.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787275) : _libraryFileName = StringTable.ReadString(787290)
                    _blankTemplateName = StringTable.ReadString(787107) : _moduleName = StringTable.ReadString(787124)
                    _windowCaption = StringTable.ReadString(787307) : _originalText = StringTable.ReadString(787324)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' This has the same six-slot shape as the branch above, but the first two keys
                ' trade places. The key shown on CheckBox2 there appears on CheckBox1 here, and
                ' the reverse.
                Case DictionaryAddIn.ChoiceExtra2.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787290) : _libraryFileName = StringTable.ReadString(787275)
                    _blankTemplateName = StringTable.ReadString(787124) : _moduleName = StringTable.ReadString(787341)
                    _windowCaption = StringTable.ReadString(787358) : _originalText = StringTable.ReadString(787307)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' One key can sit in different fields across branches. Entry 787107, for example,
                ' is the first slot in some branches and the third here, so its label shows on
                ' whichever box the branch assigns it to.
                Case DictionaryAddIn.Choice14.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.Choice16.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787443)
                    _libraryFileName = StringTable.ReadString(787392) : _blankTemplateName = StringTable.ReadString(787107)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                Case DictionaryAddIn.Choice15.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787107)
                    _libraryFileName = StringTable.ReadString(787409) : _blankTemplateName = StringTable.ReadString(787426)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                Case DictionaryAddIn.MessageKey23.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.Choice19.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787443)
                    _libraryFileName = StringTable.ReadString(787458) : _blankTemplateName = StringTable.ReadString(787192)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                Case DictionaryAddIn.Choice18.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787192) : _libraryFileName = StringTable.ReadString(787458)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                Case DictionaryAddIn.MessageKey26.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.MessageKey27.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787392)
                    _libraryFileName = StringTable.ReadString(787475) : _blankTemplateName = StringTable.ReadString(787192)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' Three keys are set but only CheckBox1 is checked, so CheckBox2 and CheckBox3
                ' show unchecked.
                Case DictionaryAddIn.MessageKey06.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787492)
                    _libraryFileName = StringTable.ReadString(787192) : _blankTemplateName = StringTable.ReadString(787475)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.MessageKey51.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.MessageKey50.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787192)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.MessageKey49.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787192) : _libraryFileName = StringTable.ReadString(786958)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' Five keys are set, so CheckBox1 to CheckBox5 become visible, but only CheckBox1
                ' is checked. CheckBox6 stays hidden because _originalText is untouched and still
                ' empty from the reset.
                Case DictionaryAddIn.MessageKey32.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.MessageKey34.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787578)
                    _libraryFileName = StringTable.ReadString(787192) : _blankTemplateName = StringTable.ReadString(787124)
                    _moduleName = StringTable.ReadString(787550) : _windowCaption = StringTable.ReadString(787571)
                    CheckBox1.Checked = True

                ' Any of these three keys leads here. Four fields are set, so CheckBox1 to
                ' CheckBox4 show with only the first checked.
                Case DictionaryAddIn.MessageKey35.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.MessageKey52.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.MessageKey36.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787595)
                    _libraryFileName = StringTable.ReadString(787192) : _blankTemplateName = StringTable.ReadString(787124)
                    _moduleName = StringTable.ReadString(787612)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.MessageKey17.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.MessageKey16.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787124)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.MessageKey15.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787124) : _libraryFileName = StringTable.ReadString(787761)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' The filled fields need not be adjacent. Here the first, second and sixth fields
                ' are set, so CheckBox1, CheckBox2 and CheckBox6 show, while CheckBox3 to
                ' CheckBox5 stay hidden with empty text.
                Case DictionaryAddIn.MessageKey19.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787124) : _libraryFileName = StringTable.ReadString(787192)
                    _originalText = StringTable.ReadString(787712)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                Case DictionaryAddIn.Choice32.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787729) : _libraryFileName = StringTable.ReadString(787124)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                Case DictionaryAddIn.Choice33.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787124) : _libraryFileName = StringTable.ReadString(787744)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                Case DictionaryAddIn.MessageKey44.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787141)
                    CheckBox1.Checked = True

                ' Four keys are set with one check, so CheckBox2 to CheckBox4 are offered
                ' unchecked beneath a checked CheckBox1.
                Case DictionaryAddIn.MessageKey45.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787124)
                    _libraryFileName = StringTable.ReadString(787141) : _blankTemplateName = StringTable.ReadString(787778)
                    _moduleName = StringTable.ReadString(787793)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.MessageKey18.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787124) : _libraryFileName = StringTable.ReadString(787141)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' MessageKey20 here and the MessageKey22/MessageKey21 pair below set the same four
                ' keys and the same two checks, so the panel looks the same for all three levels.
                Case DictionaryAddIn.MessageKey20.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787819)
                    _libraryFileName = StringTable.ReadString(787836) : _blankTemplateName = StringTable.ReadString(787124)
                    _moduleName = StringTable.ReadString(787853)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                Case DictionaryAddIn.MessageKey22.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.MessageKey21.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787819)
                    _libraryFileName = StringTable.ReadString(787836) : _blankTemplateName = StringTable.ReadString(787124)
                    _moduleName = StringTable.ReadString(787853)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                Case DictionaryAddIn.MessageKey10.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787209)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.MessageKey47.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787969)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.Choice42.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(106183)
                    CheckBox1.Checked = True

                ' Two keys are set but only CheckBox1 is checked, so CheckBox2 appears unchecked.
                Case DictionaryAddIn.Choice43.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788118) : _libraryFileName = StringTable.ReadString(788133)
                    CheckBox1.Checked = True

                ' Unlike most labels, this one is the DictionaryAddIn key as stored, with no
                ' marker removed, while the level text has had the marker removed. This Case
                ' therefore matches only a stripped level that equals the full key.
                Case DictionaryAddIn.MessageKey43
                    _pendingWindowName = StringTable.ReadString(787290)
                    _libraryFileName = StringTable.ReadString(787275) : _blankTemplateName = StringTable.ReadString(787107)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' This label is also compared without the marker removed. Its branch sets only the
                ' first key, whereas the branch for the stripped form of Choice44 further down
                ' also sets a second key and checks CheckBox2.
                Case DictionaryAddIn.Choice44
                    _pendingWindowName = StringTable.ReadString(787075)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.Choice45.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787595)
                    _libraryFileName = StringTable.ReadString(787612) : _blankTemplateName = StringTable.ReadString(787124)
                    _moduleName = StringTable.ReadString(787341) : _windowCaption = StringTable.ReadString(787358)
                    ' This branch sets five keys and checks the same five boxes, so CheckBox1 to
                    ' CheckBox5 all show checked. CheckBox6 stays hidden.
                    CheckBox1.Checked = True : CheckBox2.Checked = True : CheckBox3.Checked = True
                    CheckBox4.Checked = True : CheckBox5.Checked = True

                Case DictionaryAddIn.Choice46.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787999)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.Choice47.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788034) : _libraryFileName = StringTable.ReadString(788049)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                Case DictionaryAddIn.Choice48.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787107)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.Choice44.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787075) : _libraryFileName = StringTable.ReadString(787090)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' MessageKey30 and MessageKey31 produce the same two keys and one check.
                Case DictionaryAddIn.MessageKey30.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787699) : _libraryFileName = StringTable.ReadString(787124)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.MessageKey31.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787699) : _libraryFileName = StringTable.ReadString(787124)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.MessageKey29.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787124) : _libraryFileName = StringTable.ReadString(787682)
                    CheckBox1.Checked = True

                ' Five keys are set with only CheckBox1 checked. The key read from entry 787307
                ' goes to _windowCaption, so it labels CheckBox5.
                Case DictionaryAddIn.MessageKey12.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788213)
                    _libraryFileName = StringTable.ReadString(788230) : _blankTemplateName = StringTable.ReadString(787141)
                    _moduleName = StringTable.ReadString(787124) : _windowCaption = StringTable.ReadString(787307)
                    CheckBox1.Checked = True

                ' Both title keys give five filled fields and two checks. CheckBox1 to CheckBox5
                ' show, with the first two checked, and CheckBox6 stays hidden.
                Case DictionaryAddIn.ScreenTitleSkipT.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.ScreenTitleSkipU.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787836)
                    _libraryFileName = StringTable.ReadString(787819) : _blankTemplateName = StringTable.ReadString(787124)
                    _moduleName = StringTable.ReadString(787853) : _windowCaption = StringTable.ReadString(787341)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' These keys match the branch above except that _originalText is also set, so all
                ' six boxes show here, again with only the first two checked.
                Case DictionaryAddIn.ScreenTitleSkipR.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.ScreenTitleSkipS.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787836)
                    _libraryFileName = StringTable.ReadString(787819) : _blankTemplateName = StringTable.ReadString(787124)
                    _moduleName = StringTable.ReadString(787853) : _windowCaption = StringTable.ReadString(787341)
                    _originalText = StringTable.ReadString(787358)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' Choice49 sets exactly the fields and checks that the MessageKey42 branch sets,
                ' so both levels build an identical panel.
                Case DictionaryAddIn.Choice49.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787275) : _libraryFileName = StringTable.ReadString(787290)
                    _blankTemplateName = StringTable.ReadString(787107) : _moduleName = StringTable.ReadString(787124)
                    _windowCaption = StringTable.ReadString(787307) : _originalText = StringTable.ReadString(787324)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                Case DictionaryAddIn.MessageKey43.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787290)
                    _libraryFileName = StringTable.ReadString(787275) : _blankTemplateName = StringTable.ReadString(787107)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' Five fields are set and one box is checked. The four-key branch below fills
                ' _originalText as well, so its panel gains CheckBox6.
                Case DictionaryAddIn.ScreenTitleSkipAh.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.ScreenTitleSkipAi.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787870)
                    _libraryFileName = StringTable.ReadString(787124) : _blankTemplateName = StringTable.ReadString(787141)
                    _moduleName = StringTable.ReadString(787909) : _windowCaption = StringTable.ReadString(787924)
                    CheckBox1.Checked = True

                ' Any of these four title keys fills all six fields, yet only CheckBox1 is
                ' pre-checked, leaving five visible boxes unchecked.
                Case DictionaryAddIn.ScreenTitleSkipAd.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.ScreenTitleSkipAe.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.ScreenTitleSkipAf.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.ScreenTitleSkipAg.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787870)
                    _libraryFileName = StringTable.ReadString(787124) : _blankTemplateName = StringTable.ReadString(787341)
                    _moduleName = StringTable.ReadString(787629) : _windowCaption = StringTable.ReadString(787909)
                    _originalText = StringTable.ReadString(787924)
                    CheckBox1.Checked = True

                ' Three keys are set with a single check.
                Case DictionaryAddIn.ScreenTitleProcB.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787124)
                    _libraryFileName = StringTable.ReadString(787141) : _blankTemplateName = StringTable.ReadString(787158)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.ScreenTitleProcC.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787124) : _libraryFileName = StringTable.ReadString(787175)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.ScreenTitleSkipBn.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787141) : _libraryFileName = StringTable.ReadString(787812)
                    CheckBox1.Checked = True

                ' This is the only branch that touches _isLoading.
                Case DictionaryAddIn.ScreenTitleMain.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787986)
                    ' _isLoading is set to True and this method never sets it back to False. It
                    ' stays True through later calls for other levels unless code outside this
                    ' method resets it.
                    _isLoading = True
                    CheckBox1.Checked = True

                ' MessageKey08 and MessageKey07 share the first key and differ only in the key
                ' shown on CheckBox2, which each offers unchecked.
                Case DictionaryAddIn.MessageKey08.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787209) : _libraryFileName = StringTable.ReadString(787935)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.MessageKey07.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787209) : _libraryFileName = StringTable.ReadString(787954)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.MessageKey09.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787209)
                    CheckBox1.Checked = True

                ' Three keys are set and the first two boxes are checked, so CheckBox3 appears
                ' unchecked.
                Case DictionaryAddIn.MessageKey11.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(786916)
                    _libraryFileName = StringTable.ReadString(786939) : _blankTemplateName = StringTable.ReadString(786958)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' Five fields are set with two checks, so CheckBox3 to CheckBox5 show unchecked
                ' and CheckBox6 stays hidden.
                Case DictionaryAddIn.ScreenTitleSkipBe.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.ScreenTitleSkipBf.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787595)
                    _libraryFileName = StringTable.ReadString(787612) : _blankTemplateName = StringTable.ReadString(787124)
                    _moduleName = StringTable.ReadString(787341) : _windowCaption = StringTable.ReadString(787358)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' All six fields are set here with two checks, so CheckBox3 to CheckBox6 show
                ' unchecked.
                Case DictionaryAddIn.ScreenTitleSkipAq.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.ScreenTitleSkipAr.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787595)
                    _libraryFileName = StringTable.ReadString(787192) : _blankTemplateName = StringTable.ReadString(787124)
                    _moduleName = StringTable.ReadString(787578) : _windowCaption = StringTable.ReadString(787646)
                    _originalText = StringTable.ReadString(787612)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' Three keys and two checks: CheckBox3 is the only visible box left unchecked.
                Case DictionaryAddIn.ScreenTitleSkipAp.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787595)
                    _libraryFileName = StringTable.ReadString(106183) : _blankTemplateName = StringTable.ReadString(787629)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' Either key leads to five filled fields with just CheckBox1 checked.
                Case DictionaryAddIn.MessageKey33.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.ScreenTitleSkipAt.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787509)
                    _libraryFileName = StringTable.ReadString(787124) : _blankTemplateName = StringTable.ReadString(787550)
                    _moduleName = StringTable.ReadString(787571) : _windowCaption = StringTable.ReadString(787629)
                    CheckBox1.Checked = True

                ' Four fields are set and the first two boxes are checked.
                Case DictionaryAddIn.MessageKey24.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.ScreenTitleSkipAu.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787443)
                    _libraryFileName = StringTable.ReadString(787475) : _blankTemplateName = StringTable.ReadString(106183)
                    _moduleName = StringTable.ReadString(787058)
                    CheckBox1.Checked = True : CheckBox2.Checked = True

                ' All six fields are set and five boxes are checked, so CheckBox6 is the only box
                ' that shows unchecked. Compare the Choice45 branch, which sets no _originalText
                ' and so hides CheckBox6.
                Case DictionaryAddIn.Choice50.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787275) : _libraryFileName = StringTable.ReadString(787290)
                    _blankTemplateName = StringTable.ReadString(787124) : _moduleName = StringTable.ReadString(787307)
                    _windowCaption = StringTable.ReadString(787341) : _originalText = StringTable.ReadString(787358)
                    CheckBox1.Checked = True : CheckBox2.Checked = True : CheckBox3.Checked = True
                    CheckBox4.Checked = True : CheckBox5.Checked = True

                ' Three keys are set with only CheckBox1 checked.
                Case DictionaryAddIn.MessageKey37.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788158)
                    _libraryFileName = StringTable.ReadString(787107) : _blankTemplateName = StringTable.ReadString(787124)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.MessageKey38.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788175)
                    _libraryFileName = StringTable.ReadString(787192) : _blankTemplateName = StringTable.ReadString(787124)
                    CheckBox1.Checked = True

                ' The checks need not follow field order. This branch checks CheckBox1 and
                ' CheckBox3 but not CheckBox2, so CheckBox2 shows unchecked between two checked
                ' boxes.
                Case DictionaryAddIn.Choice53.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788175)
                    _libraryFileName = StringTable.ReadString(787124) : _blankTemplateName = StringTable.ReadString(788196)
                    CheckBox1.Checked = True : CheckBox3.Checked = True

                ' Four keys are set and boxes 1 and 3 are checked, leaving CheckBox2 and CheckBox4
                ' visible and unchecked.
                Case DictionaryAddIn.Choice54.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788175)
                    _libraryFileName = StringTable.ReadString(787192) : _blankTemplateName = StringTable.ReadString(787124)
                    _moduleName = StringTable.ReadString(788196)
                    CheckBox1.Checked = True : CheckBox3.Checked = True

                Case DictionaryAddIn.Choice55.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788175)
                    _libraryFileName = StringTable.ReadString(787192) : _blankTemplateName = StringTable.ReadString(787124)
                    CheckBox1.Checked = True : CheckBox3.Checked = True

                ' The key placed in the first field here reappears as the second field of the
                ' Choice57 branch below.
                Case DictionaryAddIn.Choice56.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788441) : _libraryFileName = StringTable.ReadString(787107)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.Choice57.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788458) : _libraryFileName = StringTable.ReadString(788441)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.MessageKey37.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788158)
                    _libraryFileName = StringTable.ReadString(787107) : _blankTemplateName = StringTable.ReadString(787124)
                    CheckBox1.Checked = True

                ' Like the other labels compared without removing the marker, this matches only a
                ' stripped level equal to the full key as stored.
                Case DictionaryAddIn.MessageKey38
                    _pendingWindowName = StringTable.ReadString(788175)
                    _libraryFileName = StringTable.ReadString(787192) : _blankTemplateName = StringTable.ReadString(787124)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.Choice53
                    _pendingWindowName = StringTable.ReadString(788175)
                    _libraryFileName = StringTable.ReadString(787124) : _blankTemplateName = StringTable.ReadString(788196)
                    CheckBox1.Checked = True : CheckBox3.Checked = True

                Case DictionaryAddIn.Choice54
                    _pendingWindowName = StringTable.ReadString(788175)
                    _libraryFileName = StringTable.ReadString(787192) : _blankTemplateName = StringTable.ReadString(787124)
                    _moduleName = StringTable.ReadString(788196)
                    CheckBox1.Checked = True : CheckBox3.Checked = True

                Case DictionaryAddIn.Choice55
                    _pendingWindowName = StringTable.ReadString(788175)
                    _libraryFileName = StringTable.ReadString(787192) : _blankTemplateName = StringTable.ReadString(787124)
                    CheckBox1.Checked = True : CheckBox3.Checked = True

                Case DictionaryAddIn.MessageKey12.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788213)
                    _libraryFileName = StringTable.ReadString(788230) : _blankTemplateName = StringTable.ReadString(787141)
                    _moduleName = StringTable.ReadString(787124) : _windowCaption = StringTable.ReadString(787307)
                    CheckBox1.Checked = True

                ' Four fields are set with one check.
                Case DictionaryAddIn.MessageKey13.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788247)
                    _libraryFileName = StringTable.ReadString(787124) : _blankTemplateName = StringTable.ReadString(787107)
                    _moduleName = StringTable.ReadString(787192)
                    CheckBox1.Checked = True

                ' A single key with its box checked, so only CheckBox1 shows.
                Case DictionaryAddIn.MessageKey14.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788262)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.ScreenTitleSkipAm.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788299) : _libraryFileName = StringTable.ReadString(787124)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.ScreenTitleSkipAn.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787124)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.ScreenTitleSkipAo.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787124)
                    CheckBox1.Checked = True

                ' ScreenTitleSkipAk here and ScreenTitleSkipAj below set the same five keys and
                ' the same single check.
                Case DictionaryAddIn.ScreenTitleSkipAk.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787124)
                    _libraryFileName = StringTable.ReadString(788336) : _blankTemplateName = StringTable.ReadString(788353)
                    _moduleName = StringTable.ReadString(788372) : _windowCaption = StringTable.ReadString(788403)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.ScreenTitleSkipAj.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(787124)
                    _libraryFileName = StringTable.ReadString(788336) : _blankTemplateName = StringTable.ReadString(788353)
                    _moduleName = StringTable.ReadString(788372) : _windowCaption = StringTable.ReadString(788403)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.Choice56.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788441) : _libraryFileName = StringTable.ReadString(787107)
                    CheckBox1.Checked = True

                Case DictionaryAddIn.Choice57.Replace(StringTable.ReadString(108849), "")
                    _pendingWindowName = StringTable.ReadString(788458) : _libraryFileName = StringTable.ReadString(788441)
                    CheckBox1.Checked = True

            End Select

            ' -----------------------------------------------------------------------
            If _pendingWindowName <> "" Then
                ' Each of the six pairs in this block follows one rule. A non-empty key makes its
                ' box visible, labelled with what QueryValue returns for that key, and an empty
                ' key blanks the label and hides the box. Checked is not touched here, so a box
                ' checked in a branch whose field stayed empty would end hidden but still checked.
                CheckBox1.Text = QueryValue(_pendingWindowName) : CheckBox1.Visible = True
            Else : CheckBox1.Text = "" : CheckBox1.Visible = False
            End If

            ' Visibility here depends only on the key field, not on Checked. A branch that sets
            ' _libraryFileName without checking CheckBox2 still shows that box, unchecked.
            If _libraryFileName <> "" Then
                CheckBox2.Text = QueryValue(_libraryFileName) : CheckBox2.Visible = True
            Else
                CheckBox2.Text = "" : CheckBox2.Visible = False
            End If

            If _blankTemplateName <> "" Then
                CheckBox3.Text = QueryValue(_blankTemplateName) : CheckBox3.Visible = True
            Else : CheckBox3.Text = "" : CheckBox3.Visible = False
            End If


            ' CheckBox4 to CheckBox6 appear only for branches that fill the later fields. For the
            ' many one- or two-key branches they are hidden here with empty text.
            If _moduleName <> "" Then
                CheckBox4.Text = QueryValue(_moduleName) : CheckBox4.Visible = True
            Else : CheckBox4.Text = "" : CheckBox4.Visible = False
            End If

            If _windowCaption <> "" Then
                CheckBox5.Text = QueryValue(_windowCaption) : CheckBox5.Visible = True
            Else : CheckBox5.Text = "" : CheckBox5.Visible = False
            End If

            ' This block runs for every level that is not blank, whether or not a Case matched.
            ' Only the blank-level return above skips it, which is why that path clears the labels
            ' itself.
            If _originalText <> "" Then
                CheckBox6.Text = QueryValue(_originalText) : CheckBox6.Visible = True
            Else
                CheckBox6.Text = "" : CheckBox6.Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
End Namespace
