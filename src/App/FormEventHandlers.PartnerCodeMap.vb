' Looks up the partner value for a code by normalising the input and comparing it with
' DictionaryAddIn constants normalised the same way. GetPartnerCode trims the argument, removes
' every occurrence of the string returned by StringTable.ReadString(108849), and walks one Select
' Case whose Case expressions strip each constant in the same way. The comparison uses stripped
' text, but the value returned is the unstripped DictionaryAddIn constant. Some links work in both
' directions, such as Choice03 and MessageKey48. Others work in one direction only, and many
' recognised keys produce an empty string.
Namespace App
    Friend Partial Class FormEventHandlers

        ''' <summary>
        ''' Shared and holds no state, so callers need no instance and no call order. A Nothing
        ''' argument fails at code.Trim() before any lookup.
        ''' </summary>
        Public Shared Function GetPartnerCode(ByVal code As String) As String
            ' Stays "" unless a Case that assigns a value is reached. An unknown code and a
            ' recognised code under an empty Case both return "".
            Dim result As String = ""
            ' Trim removes only leading and trailing whitespace, so inner spaces remain part of
            ' the key. Replace then removes every occurrence of the table string. A constant can
            ' therefore match only after the same removal, which each Case applies.
            Dim key As String = code.Trim().Replace(StringTable.ReadString(108849), "")

            ' Visual Basic evaluates the Case expressions top to bottom on every call and takes
            ' the first one that matches. Cases do not fall through, so a Case line with no
            ' statements ends the lookup with result still empty. If two constants strip to the
            ' same text, only the earlier Case can ever be reached.
            Select Case key
                ' Because Select Case does not fall through, these four Cases all return "". Only
                ' MessageKey48, below, reaches the assignment of Choice03.
                Case DictionaryAddIn.MessageKey01.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice42.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice44.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey11.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey48.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.Choice03
                ' Reverse of the MessageKey48 link, so those two constants map to each other.
                Case DictionaryAddIn.Choice03.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.MessageKey48
                Case DictionaryAddIn.Choice05.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice04.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey05.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.MessageKey03
                Case DictionaryAddIn.MessageKey03.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.MessageKey05
                Case DictionaryAddIn.MessageKey16.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.MessageKey17
                ' One-way link: MessageKey31 has no Case here, so passing it back in returns "".
                Case DictionaryAddIn.MessageKey30.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.MessageKey31
                Case DictionaryAddIn.ScreenTitleProcB.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.ScreenTitleProcC.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey50.Replace(StringTable.ReadString(108849), "")
                ' The comma list matches either value. MessageKey02 is compared as written,
                ' without the Replace that every other Case applies, so it matches only if the
                ' stripped input equals it exactly. Either way, this Case assigns nothing.
                Case DictionaryAddIn.MessageKey09.Replace(StringTable.ReadString(108849), ""), DictionaryAddIn.MessageKey02
                Case DictionaryAddIn.MessageKey40.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey04.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey39.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey41.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey42.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.Choice49
                Case DictionaryAddIn.Choice49.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.MessageKey42
                Case DictionaryAddIn.Choice50.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice14.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice16.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.Choice14
                Case DictionaryAddIn.Choice15.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey23.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey26.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey27.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey24.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.ScreenTitleSkipAu.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey06.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice19.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey51.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.MessageKey50
                Case DictionaryAddIn.MessageKey49.Replace(StringTable.ReadString(108849), "")
                ' MessageKey33 yields ScreenTitleSkipAt, whose own Case on the next line returns
                ' "".
                Case DictionaryAddIn.MessageKey33.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.ScreenTitleSkipAt
                Case DictionaryAddIn.ScreenTitleSkipAt.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey32.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.MessageKey34
                Case DictionaryAddIn.MessageKey34.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey35.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.MessageKey52
                Case DictionaryAddIn.MessageKey52.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.MessageKey35
                Case DictionaryAddIn.MessageKey36.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.ScreenTitleSkipAp.Replace(StringTable.ReadString(108849), "")
                ' Only ScreenTitleSkipAq maps to ScreenTitleSkipAr, and ScreenTitleSkipAr has no
                ' Case.
                Case DictionaryAddIn.ScreenTitleSkipAq.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.ScreenTitleSkipAr
                ' Choice45 and ScreenTitleSkipBe both yield ScreenTitleSkipBf. ScreenTitleSkipBf
                ' itself returns "", so this is a two-to-one link with no way back.
                Case DictionaryAddIn.Choice45.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.ScreenTitleSkipBf
                Case DictionaryAddIn.ScreenTitleSkipBe.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.ScreenTitleSkipBf
                Case DictionaryAddIn.ScreenTitleSkipBf.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey17.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.MessageKey16
                Case DictionaryAddIn.MessageKey15.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey19.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice32.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice33.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey44.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey45.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey18.Replace(StringTable.ReadString(108849), "")
                ' Only MessageKey20 assigns in this run. It pairs with MessageKey21 on the next
                ' Case.
                Case DictionaryAddIn.MessageKey20.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.MessageKey21
                Case DictionaryAddIn.MessageKey21.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.MessageKey20
                Case DictionaryAddIn.ScreenTitleSkipT.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.ScreenTitleSkipU.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice18.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.ScreenTitleSkipR.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.ScreenTitleSkipS.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice56.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey22.Replace(StringTable.ReadString(108849), "")
                ' ScreenTitleSkipAh and ScreenTitleSkipAi swap with each other.
                Case DictionaryAddIn.ScreenTitleSkipAh.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.ScreenTitleSkipAi
                Case DictionaryAddIn.ScreenTitleSkipAi.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.ScreenTitleSkipAh
                Case DictionaryAddIn.ScreenTitleSkipAd.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.ScreenTitleSkipAf
                Case DictionaryAddIn.ScreenTitleSkipAe.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.ScreenTitleSkipAg
                Case DictionaryAddIn.ScreenTitleSkipAf.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.ScreenTitleSkipAd
                Case DictionaryAddIn.ScreenTitleSkipAg.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.ScreenTitleSkipAe
                Case DictionaryAddIn.ScreenTitleSkipBn.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey10.Replace(StringTable.ReadString(108849), "")
                    result = DictionaryAddIn.MessageKey09
                ' Every Case from here to the end of the Select assigns nothing. These codes are
                ' recognised but still return "", the same as an unknown code.
                Case DictionaryAddIn.MessageKey08.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey07.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice46.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice47.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice06.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice43.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey47.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.ScreenTitleMain.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice48.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey37.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey38.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice53.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice54.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.Choice55.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey12.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey13.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.MessageKey14.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.ScreenTitleSkipAm.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.ScreenTitleSkipAn.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.ScreenTitleSkipAo.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.ScreenTitleSkipAk.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.ScreenTitleSkipAj.Replace(StringTable.ReadString(108849), "")
                Case DictionaryAddIn.ScreenTitleSkipAl.Replace(StringTable.ReadString(108849), "")
            End Select

            ' Assigning the function name and then returning it gives the same value as returning
            ' result directly.
            GetPartnerCode = result
            Return GetPartnerCode
        End Function

    End Class
End Namespace
