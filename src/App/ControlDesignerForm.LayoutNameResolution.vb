Namespace App
Partial Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives the known layout value for the window being edited, or empty text. Every path assigns
    ''' a String, so callers can treat the Object result as text. Blank input, an unknown layout and
    ''' any exception all give empty text, so callers cannot tell these cases apart.
    ''' </summary>
    Private Function ResolveName(ByVal nameText As String) As Object

        ' Stays empty unless a layout below matches. The check before the return relies on this to
        ' decide whether a layout was found.
        Dim layoutName As String = ""
        ' Starts empty so the blank test further down can tell when no middle part was extracted.
        Dim layoutKey As String = ""

        ' Any exception inside this block is shown to the user and ends the call with empty text.
        ' Nothing is rethrown to the caller.
        Try
            ' A null input is handled here on its own, because the Trim call in the next test
            ' would fail on Nothing.
            If nameText Is Nothing Then

                ResolveName = ""
                Exit Function
            End If

            ' Whitespace-only input counts as empty and gives empty text without a layout lookup.
            If nameText.Trim = "" Then

                ResolveName = ""
                Exit Function
            End If

            ' Everything from the first occurrence of this separator onward is dropped. For
            ' example, if the separator starts at index 12, only the first 12 characters are kept.
            ' If it starts at index 0, the text becomes empty and the prefix test below fails.
            If nameText.IndexOf(StringTable.ReadString(113201)) <> -1 Then
                Dim nameBeforeSeparator As String = nameText.Substring(0, nameText.IndexOf(StringTable.ReadString(113201)))
                nameText = nameBeforeSeparator
            End If

            ' The input is lowercased before the prefix test, so the input's letter case does not
            ' affect the match.
            Dim hasPrefix As Boolean = nameText.ToString.ToLower.StartsWith(StringTable.ReadString(3843580))

            ' Or evaluates all three operands every time, unlike OrElse. The IndexOf call
            ' therefore runs even when the prefix or length test has already failed. The search
            ' starts at index 5, so a separator found at index 4 or earlier is ignored.
            If hasPrefix = False Or nameText.Length < 5 Or nameText.IndexOf(StringTable.ReadString(113195), 5) < 0 Then
                ' This assignment only sets the return value for now. Execution continues, and the
                ' assignment at the end of the Try block replaces it.
                ResolveName = ""
            Else
                ' Skips the first four characters and stops just before the separator. For
                ' example, a separator at index 10 gives Substring(4, 6), which is characters 4 to
                ' 9. Because the separator is searched from index 5, the part taken is always at
                ' least one character long.
                layoutKey = (nameText).Substring(4, (nameText).IndexOf(StringTable.ReadString(113195), 5) - 4)
            End If

            ' Runs when the prefix checks failed or the middle part is only whitespace. In that
            ' case the whole trimmed text is used, with every occurrence of the 108849 text
            ' removed.
            If layoutKey.Trim = "" Then
                layoutKey = nameText.Replace(StringTable.ReadString(108849), "")
            End If

            ' The layout is chosen from the form's edited window name, not from nameText. Two
            ' different inputs therefore resolve to the same layout while that name stays the
            ' same.
            Dim editedName As String = _editedWindowName

            ' Each key is compared after removing the 108849 text, but the stored value is the
            ' unstripped key. The result can therefore contain text that the comparison ignored.
            ' This key is tested before the Select Case, so it takes precedence over any Case that
            ' compares equal to it.
            If editedName = DictionaryAddIn.Choice48.Replace(StringTable.ReadString(108849), "") Then
                layoutName = StringTable.ReadString(88054)
                layoutKey = DictionaryAddIn.Choice48
            Else
                ' Select Case runs only the first Case whose value equals editedName. If two keys
                ' compare equal after the 108849 text is removed, the earlier Case decides both
                ' the layout name and the returned value. Keep this in mind when reordering or
                ' adding cases.
                Select Case editedName
                    ' Each Case pairs one layout key with the layout name text for that layout, and
                    ' several keys share the same layout name. The Case expressions are evaluated on
                    ' every call, one after another, until one matches.
                    Case DictionaryAddIn.MessageKey01.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(115540)
                        layoutKey = DictionaryAddIn.MessageKey01
                    Case DictionaryAddIn.MessageKey11.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(115540)
                        layoutKey = DictionaryAddIn.MessageKey11
                    Case DictionaryAddIn.MessageKey47.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(115540)
                        layoutKey = DictionaryAddIn.MessageKey47
                    Case DictionaryAddIn.MessageKey14.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3934762)
                        layoutKey = DictionaryAddIn.MessageKey14

                    Case DictionaryAddIn.MessageKey13.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3827338)
                        layoutKey = DictionaryAddIn.MessageKey13

                    Case DictionaryAddIn.MessageKey37.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3827338)
                        layoutKey = DictionaryAddIn.MessageKey37

                    Case DictionaryAddIn.MessageKey38.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3827338)
                        layoutKey = DictionaryAddIn.MessageKey38

                    Case DictionaryAddIn.Choice53.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3827338)
                        layoutKey = DictionaryAddIn.Choice53

                    Case DictionaryAddIn.Choice54.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3827338)
                        layoutKey = DictionaryAddIn.Choice54

                    Case DictionaryAddIn.Choice55.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3827338)
                        layoutKey = DictionaryAddIn.Choice55

                    Case DictionaryAddIn.Choice06.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811541)
                        layoutKey = DictionaryAddIn.Choice06

                    Case DictionaryAddIn.Choice42.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811541)
                        layoutKey = DictionaryAddIn.Choice42

                    Case DictionaryAddIn.Choice05.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811541)
                        layoutKey = DictionaryAddIn.Choice05

                    Case DictionaryAddIn.Choice30.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811541)
                        layoutKey = DictionaryAddIn.Choice30

                    Case DictionaryAddIn.Choice44.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811541)
                        layoutKey = DictionaryAddIn.Choice44

                    Case DictionaryAddIn.Choice03.Replace(StringTable.ReadString(108849), "")

                        layoutName = StringTable.ReadString(3811541)
                        layoutKey = DictionaryAddIn.Choice03

                    Case DictionaryAddIn.Choice04.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811541)
                        layoutKey = DictionaryAddIn.Choice04

                    Case DictionaryAddIn.ScreenTitleIndexC.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811541)
                        layoutKey = DictionaryAddIn.ScreenTitleIndexC

                    Case DictionaryAddIn.MessageKey48.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811541)
                        layoutKey = DictionaryAddIn.MessageKey48

                    Case DictionaryAddIn.Choice43.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3827264)
                        layoutKey = DictionaryAddIn.Choice43

                    Case DictionaryAddIn.MessageKey07.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3934260)
                        layoutKey = DictionaryAddIn.MessageKey07

                    Case DictionaryAddIn.MessageKey08.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3934260)
                        layoutKey = DictionaryAddIn.MessageKey08

                    Case DictionaryAddIn.MessageKey09.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3934260)
                        layoutKey = DictionaryAddIn.MessageKey09

                    Case DictionaryAddIn.MessageKey10.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3934260)
                        layoutKey = DictionaryAddIn.MessageKey10

                    Case DictionaryAddIn.Choice46.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3934260)
                        layoutKey = DictionaryAddIn.Choice46

                    Case DictionaryAddIn.Choice47.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3934260)
                        layoutKey = DictionaryAddIn.Choice47
                    Case DictionaryAddIn.MessageKey30.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.MessageKey30

                    Case DictionaryAddIn.MessageKey31.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.MessageKey31

                    Case DictionaryAddIn.MessageKey29.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.MessageKey29

                    Case DictionaryAddIn.MessageKey12.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.MessageKey12

                    Case DictionaryAddIn.ScreenTitleSkipR.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipR

                    Case DictionaryAddIn.ScreenTitleSkipT.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipT

                    Case DictionaryAddIn.ScreenTitleSkipS.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipS

                    Case DictionaryAddIn.ScreenTitleSkipU.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipU

                    Case DictionaryAddIn.MessageKey16.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.MessageKey16

                    Case DictionaryAddIn.MessageKey17.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.MessageKey17

                    Case DictionaryAddIn.Choice33.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.Choice33

                    Case DictionaryAddIn.MessageKey18.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.MessageKey18

                    Case DictionaryAddIn.MessageKey45.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.MessageKey45

                    Case DictionaryAddIn.MessageKey21.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.MessageKey21

                    Case DictionaryAddIn.MessageKey20.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.MessageKey20

                    Case DictionaryAddIn.MessageKey22.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.MessageKey22

                    Case DictionaryAddIn.ScreenTitleSkipAi.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipAi

                    Case DictionaryAddIn.ScreenTitleSkipAd.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipAd

                    Case DictionaryAddIn.ScreenTitleSkipAf.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipAf

                    Case DictionaryAddIn.ScreenTitleSkipAe.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipAe

                    Case DictionaryAddIn.ScreenTitleSkipAg.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipAg

                    Case DictionaryAddIn.ScreenTitleSkipAh.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipAh

                    Case DictionaryAddIn.ScreenTitleProcB.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.ScreenTitleProcB

                    Case DictionaryAddIn.Choice32.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.Choice32

                    Case DictionaryAddIn.Choice45.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.Choice45

                    Case DictionaryAddIn.ScreenTitleProcC.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.ScreenTitleProcC

                    Case DictionaryAddIn.ScreenTitleSkipBn.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipBn

                    Case DictionaryAddIn.MessageKey44.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811581)
                        layoutKey = DictionaryAddIn.MessageKey44

                    Case DictionaryAddIn.ScreenTitleSkipAj.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(88143)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipAj

                    Case DictionaryAddIn.ScreenTitleSkipAk.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(88143)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipAk

                    Case DictionaryAddIn.ScreenTitleSkipAm.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(88143)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipAm

                    Case DictionaryAddIn.ScreenTitleSkipAn.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(88143)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipAn

                    Case DictionaryAddIn.ScreenTitleSkipAo.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(88143)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipAo

                    Case DictionaryAddIn.Choice56.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811615)
                        layoutKey = DictionaryAddIn.Choice56

                    Case DictionaryAddIn.Choice57.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811615)
                        layoutKey = DictionaryAddIn.Choice57

                    Case DictionaryAddIn.MessageKey06.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.MessageKey06

                    Case DictionaryAddIn.MessageKey34.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.MessageKey34

                    Case DictionaryAddIn.ScreenTitleSkipBf.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipBf
                    Case DictionaryAddIn.ScreenTitleSkipAp.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipAp
                    Case DictionaryAddIn.ScreenTitleSkipAr.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipAr
                    Case DictionaryAddIn.ScreenTitleSkipAq.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipAq
                    Case DictionaryAddIn.MessageKey33.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.MessageKey33
                    Case DictionaryAddIn.ScreenTitleSkipAt.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipAt
                    Case DictionaryAddIn.MessageKey23.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.MessageKey23
                    Case DictionaryAddIn.MessageKey24.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.MessageKey24


                    Case DictionaryAddIn.Choice18.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.Choice18
                    Case DictionaryAddIn.Choice19.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.Choice19

                    Case DictionaryAddIn.MessageKey32.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.MessageKey32
                    Case DictionaryAddIn.ScreenTitleSkipBe.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.ScreenTitleSkipBe
                    Case DictionaryAddIn.Choice45.Replace(StringTable.ReadString(108849), "")

                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.Choice45
                    Case DictionaryAddIn.MessageKey35.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.MessageKey35
                    Case DictionaryAddIn.MessageKey52.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.MessageKey52


                    Case DictionaryAddIn.MessageKey36.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.MessageKey36
                    Case DictionaryAddIn.MessageKey49.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.MessageKey49

                    Case DictionaryAddIn.MessageKey50.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.MessageKey50
                    Case DictionaryAddIn.MessageKey51.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.MessageKey51
                    Case DictionaryAddIn.MessageKey26.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.MessageKey26
                    Case DictionaryAddIn.MessageKey27.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3811560)
                        layoutKey = DictionaryAddIn.MessageKey27
                    Case DictionaryAddIn.MessageKey02.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.MessageKey02

                    Case DictionaryAddIn.MessageKey03.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.MessageKey03

                    Case DictionaryAddIn.MessageKey04.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.MessageKey04
                    Case DictionaryAddIn.MessageKey05.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.MessageKey05
                    Case DictionaryAddIn.Choice15.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.Choice15
                    Case DictionaryAddIn.Choice14.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.Choice14
                    Case DictionaryAddIn.Choice16.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.Choice16
                    Case DictionaryAddIn.Choice31.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.Choice31
                    Case DictionaryAddIn.MessageKey40.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.MessageKey40

                    Case DictionaryAddIn.MessageKey40.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.MessageKey40

                    Case DictionaryAddIn.Choice50.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.Choice50

                    Case DictionaryAddIn.MessageKey41.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.MessageKey41
                    Case DictionaryAddIn.MessageKey42.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.MessageKey42
                    Case DictionaryAddIn.Choice49.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.Choice49

                    Case DictionaryAddIn.MessageKey39.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.MessageKey39

                    Case DictionaryAddIn.MessageKey43.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(842105)
                        layoutKey = DictionaryAddIn.MessageKey43

                    ' Last Case in the list. If no Case matches, layoutName keeps its initial empty
                    ' value.
                    Case DictionaryAddIn.ScreenTitleMain.Replace(StringTable.ReadString(108849), "")
                        layoutName = StringTable.ReadString(3718939)
                        layoutKey = DictionaryAddIn.ScreenTitleMain



                End Select
            End If

            ' A layout counts as found only when the layout name read for it is non-empty. In every
            ' other case layoutKey is cleared. The result is therefore either an unstripped layout
            ' key or empty text.
            If layoutName = "" Then layoutKey = ""

            ' This assignment replaces any provisional value set earlier in the Try block.
            ResolveName = layoutKey

        Catch ex As Exception
            ' Sets the result before showing the message, so the function still returns empty text
            ' while the message is displayed.
            ResolveName = ""

            ' Only the exception message is shown. The exception type and stack trace are not
            ' passed on.
            Dim msg As String = ex.Message
            ' Reports the failure to the user instead of the caller. Code that calls this function
            ' sees only the empty result.
            DictionaryAddIn.ShowMessage(msg, StringTable.ReadString(3934874), 0, 0, "", Color.Gold, StringTable.ReadString(12546))
        End Try

    End Function

End Class
End Namespace
