Namespace App
Partial Class FormEventHandlers

    ''' <summary>
    ''' Returns the display description for a screen or option key. Any key not listed gives an
    ''' empty string, so callers must treat "" as "no description". The text is read from the string
    ''' table on every call, because nothing is cached here.
    ''' </summary>
    Friend Shared Function GetDescription(ByVal sKey As String) As String
        ' This initial value is what unmatched keys return, so every Case must assign the result.
        Dim sReturnString As String = ""
        ' Select Case runs only the first Case that matches. If two DictionaryAddIn constants ever
        ' hold the same string, the later branch is never reached and that key shows the earlier
        ' text. String matching follows the Option Compare setting in effect for this file.
        Select Case sKey
            Case DictionaryAddIn.MessageKey01
                sReturnString = StringTable.ReadString(786901)
            Case DictionaryAddIn.MessageKey11
                sReturnString = StringTable.ReadString(830370)
            ' Many keys share one string ID. These two keys and Choice03 and Choice04 in the next
            ' Case all show text 830435. Changing the ID in one branch changes only the keys in
            ' that branch.
            Case DictionaryAddIn.MessageKey48, DictionaryAddIn.ScreenTitleIndexC
                sReturnString = StringTable.ReadString(830435)
            Case DictionaryAddIn.Choice03, DictionaryAddIn.Choice04
                sReturnString = StringTable.ReadString(830435)
            Case DictionaryAddIn.Choice05
                sReturnString = StringTable.ReadString(830490)
            Case DictionaryAddIn.Choice42
                sReturnString = StringTable.ReadString(106183)
            Case DictionaryAddIn.Choice44
                sReturnString = StringTable.ReadString(830565)
            ' MessageKey05, MessageKey03 and Choice48 all read 787107. To keep them in step, each
            ' of those branches must be edited.
            Case DictionaryAddIn.MessageKey05
                sReturnString = StringTable.ReadString(787107)
            Case DictionaryAddIn.MessageKey03
                sReturnString = StringTable.ReadString(787107)
            ' 787124 is also read for MessageKey17, ScreenTitleSkipAn and ScreenTitleSkipAo, which
            ' are four separate branches.
            Case DictionaryAddIn.MessageKey16
                sReturnString = StringTable.ReadString(787124)
            Case DictionaryAddIn.MessageKey19
                sReturnString = StringTable.ReadString(830600)
            Case DictionaryAddIn.ScreenTitleProcB
                sReturnString = StringTable.ReadString(830657)
            Case DictionaryAddIn.ScreenTitleProcC
                sReturnString = StringTable.ReadString(830714)
            ' 787192 is shared with MessageKey51 further down.
            Case DictionaryAddIn.MessageKey50
                sReturnString = StringTable.ReadString(787192)
            ' 787209 is shared with MessageKey10 further down.
            Case DictionaryAddIn.MessageKey09
                sReturnString = StringTable.ReadString(787209)
            Case DictionaryAddIn.MessageKey02
                sReturnString = StringTable.ReadString(830751)
            Case DictionaryAddIn.MessageKey40
                sReturnString = StringTable.ReadString(787226)
            Case DictionaryAddIn.MessageKey04
                sReturnString = StringTable.ReadString(830788)
            Case DictionaryAddIn.MessageKey39
                sReturnString = StringTable.ReadString(787241)
            Case DictionaryAddIn.MessageKey41
                sReturnString = StringTable.ReadString(787258)
            ' 830825 is shared with Choice49 further down.
            Case DictionaryAddIn.MessageKey42
                sReturnString = StringTable.ReadString(830825)
            Case DictionaryAddIn.Choice58
                sReturnString = StringTable.ReadString(830940)
            Case DictionaryAddIn.MessageKey43
                sReturnString = StringTable.ReadString(831055)
            Case DictionaryAddIn.Choice49
                sReturnString = StringTable.ReadString(830825)
            Case DictionaryAddIn.Choice50
                sReturnString = StringTable.ReadString(831110)
            Case DictionaryAddIn.Choice14, DictionaryAddIn.Choice16
                sReturnString = StringTable.ReadString(831225)
            Case DictionaryAddIn.Choice15
                sReturnString = StringTable.ReadString(831280)
            Case DictionaryAddIn.MessageKey23
                sReturnString = StringTable.ReadString(831337)
            Case DictionaryAddIn.Choice18
                sReturnString = StringTable.ReadString(831392)
            Case DictionaryAddIn.MessageKey24, DictionaryAddIn.ScreenTitleSkipAu
                sReturnString = StringTable.ReadString(831429)
            Case DictionaryAddIn.MessageKey06
                sReturnString = StringTable.ReadString(831504)
            Case DictionaryAddIn.Choice19
                sReturnString = StringTable.ReadString(831561)
            Case DictionaryAddIn.MessageKey51
                sReturnString = StringTable.ReadString(787192)
            Case DictionaryAddIn.MessageKey49
                sReturnString = StringTable.ReadString(831596)
            Case DictionaryAddIn.MessageKey33, DictionaryAddIn.ScreenTitleSkipAt
                sReturnString = StringTable.ReadString(831633)
            Case DictionaryAddIn.MessageKey32, DictionaryAddIn.MessageKey34
                sReturnString = StringTable.ReadString(831728)
            Case DictionaryAddIn.MessageKey35, DictionaryAddIn.MessageKey52, DictionaryAddIn.MessageKey36
                sReturnString = StringTable.ReadString(831819)
            Case DictionaryAddIn.ScreenTitleSkipAp
                sReturnString = StringTable.ReadString(831896)
            Case DictionaryAddIn.ScreenTitleSkipAq, DictionaryAddIn.ScreenTitleSkipAr
                sReturnString = StringTable.ReadString(831953)
            ' 832070 is shared with ScreenTitleSkipBe and ScreenTitleSkipBf in the next Case.
            Case DictionaryAddIn.Choice45
                sReturnString = StringTable.ReadString(832070)
            Case DictionaryAddIn.ScreenTitleSkipBe, DictionaryAddIn.ScreenTitleSkipBf
                sReturnString = StringTable.ReadString(832070)
            Case DictionaryAddIn.MessageKey17
                sReturnString = StringTable.ReadString(787124)
            Case DictionaryAddIn.MessageKey46
                sReturnString = StringTable.ReadString(832167)
            Case DictionaryAddIn.MessageKey29
                sReturnString = StringTable.ReadString(832206)
            Case DictionaryAddIn.MessageKey30, DictionaryAddIn.MessageKey31
                sReturnString = StringTable.ReadString(832243)
            Case DictionaryAddIn.MessageKey44
                sReturnString = StringTable.ReadString(787141)
            Case DictionaryAddIn.MessageKey45
                sReturnString = StringTable.ReadString(832276)
            Case DictionaryAddIn.ScreenTitleSkipBn
                sReturnString = StringTable.ReadString(832353)
            Case DictionaryAddIn.MessageKey18
                sReturnString = StringTable.ReadString(832380)
            ' 832417 is also read for MessageKey22 further down.
            Case DictionaryAddIn.MessageKey20, DictionaryAddIn.MessageKey21
                sReturnString = StringTable.ReadString(832417)
            Case DictionaryAddIn.ScreenTitleSkipT, DictionaryAddIn.ScreenTitleSkipU
                sReturnString = StringTable.ReadString(832494)
            Case DictionaryAddIn.ScreenTitleSkipR, DictionaryAddIn.ScreenTitleSkipS
                sReturnString = StringTable.ReadString(832591)
            Case DictionaryAddIn.MessageKey22
                sReturnString = StringTable.ReadString(832417)
            Case DictionaryAddIn.ScreenTitleSkipAh, DictionaryAddIn.ScreenTitleSkipAi
                sReturnString = StringTable.ReadString(832708)
            Case DictionaryAddIn.MessageKey10
                sReturnString = StringTable.ReadString(787209)
            Case DictionaryAddIn.MessageKey08
                sReturnString = StringTable.ReadString(832819)
            Case DictionaryAddIn.MessageKey07
                sReturnString = StringTable.ReadString(832858)
            Case DictionaryAddIn.MessageKey47
                sReturnString = StringTable.ReadString(787969)
            Case DictionaryAddIn.ScreenTitleMain
                sReturnString = StringTable.ReadString(787986)
            Case DictionaryAddIn.Choice46
                sReturnString = StringTable.ReadString(787999)
            Case DictionaryAddIn.Choice47
                sReturnString = StringTable.ReadString(832893)
            Case DictionaryAddIn.Choice48
                sReturnString = StringTable.ReadString(787107)
            Case DictionaryAddIn.Choice06
                sReturnString = StringTable.ReadString(832938)
            Case DictionaryAddIn.Choice43
                sReturnString = StringTable.ReadString(832983)
            Case DictionaryAddIn.MessageKey37
                sReturnString = StringTable.ReadString(833026)
            ' 833083 is shared with Choice55 further down.
            Case DictionaryAddIn.MessageKey38
                sReturnString = StringTable.ReadString(833083)
            Case DictionaryAddIn.Choice53
                sReturnString = StringTable.ReadString(833144)
            Case DictionaryAddIn.Choice54
                sReturnString = StringTable.ReadString(833205)
            Case DictionaryAddIn.Choice55
                sReturnString = StringTable.ReadString(833083)
            Case DictionaryAddIn.MessageKey12
                sReturnString = StringTable.ReadString(833286)
            Case DictionaryAddIn.MessageKey13
                sReturnString = StringTable.ReadString(833383)
            Case DictionaryAddIn.ScreenTitleSkipAm
                sReturnString = StringTable.ReadString(833458)
            Case DictionaryAddIn.ScreenTitleSkipAn
                sReturnString = StringTable.ReadString(787124)
            Case DictionaryAddIn.ScreenTitleSkipAo
                sReturnString = StringTable.ReadString(787124)
            ' ScreenTitleSkipAk and ScreenTitleSkipAj both read 833515 through separate branches.
            Case DictionaryAddIn.ScreenTitleSkipAk
                sReturnString = StringTable.ReadString(833515)
            Case DictionaryAddIn.ScreenTitleSkipAj
                sReturnString = StringTable.ReadString(833515)
            Case DictionaryAddIn.ScreenTitleSkipAl
                sReturnString = StringTable.ReadString(833638)
            Case DictionaryAddIn.Choice56
                sReturnString = StringTable.ReadString(833709)
            Case DictionaryAddIn.Choice57
                sReturnString = StringTable.ReadString(833746)
        End Select
        Return sReturnString
    End Function

End Class
End Namespace
