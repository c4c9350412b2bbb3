' Clears one of the shared Boolean flags in DictionaryAddIn, chosen by a window name.
' ResetScreenOpenFlag first removes a marker string, read from StringTable by its ID, from the
' name. It then compares the result with keys exposed by DictionaryAddIn and sets the flag paired
' with the matching key to False. The flags are state held by DictionaryAddIn, and this code never
' sets any of them to True. A caller must pass a name that equals one of the keys, with or without
' the marker, for anything to change.
Namespace App
Partial Friend Class FormEventHandlers
    ''' <summary>
    ''' The name is taken ByVal, so stripping the marker on the next line changes only the local
    ''' copy and not the caller's variable. A name that matches no case is ignored, and every flag
    ''' keeps its value.
    ''' </summary>
    Public Shared Sub ResetScreenOpenFlag(ByVal windowName As String)
        ' Replace removes every occurrence of the marker, not only a trailing one. With marker M,
        ' both "XM" and "MXM" become "X", and either would then match a key equal to "X". This
        ' call runs outside the Try, so an exception raised here reaches the caller rather than
        ' being discarded.
        windowName = Replace(windowName, StringTable.ReadString(110276), "")
        ' The empty Catch discards any exception raised while the case values are read from
        ' DictionaryAddIn or a flag is written. The method then returns normally and does not
        ' report that the reset may not have happened.
        Try
            ' Cases are tested from top to bottom, and only the first match runs. If two keys held
            ' equal strings, only the earlier key's flag would be cleared for that name. The
            ' string comparison follows the file's Option Compare setting, so under the default
            ' Binary mode "Abc" and "abc" select different cases.
            Select Case windowName
                Case DictionaryAddIn.MessageKey01
                    DictionaryAddIn.Flag01 = False
                Case DictionaryAddIn.MessageKey11
                    DictionaryAddIn.Flag02 = False
                ' Keys come from several DictionaryAddIn member groups: MessageKey, Choice and
                ' ScreenTitle. The group makes no difference here, because each value is compared
                ' with the stripped name in the same way.
                Case DictionaryAddIn.Choice42
                    DictionaryAddIn.Flag03 = False
                Case DictionaryAddIn.Choice44
                    DictionaryAddIn.Flag04 = False
                Case DictionaryAddIn.MessageKey48
                    DictionaryAddIn.Flag05 = False
                Case DictionaryAddIn.ScreenTitleIndexC
                    DictionaryAddIn.Flag06 = False
                Case DictionaryAddIn.Choice03
                    DictionaryAddIn.Flag07 = False
                Case DictionaryAddIn.Choice04
                    DictionaryAddIn.Flag08 = False
                Case DictionaryAddIn.Choice05
                    DictionaryAddIn.Flag09 = False
                Case DictionaryAddIn.MessageKey05
                    DictionaryAddIn.Flag10 = False
                Case DictionaryAddIn.MessageKey03
                    DictionaryAddIn.Flag11 = False
                Case DictionaryAddIn.MessageKey16
                    DictionaryAddIn.Flag12 = False
                Case DictionaryAddIn.ScreenTitleProcB
                    DictionaryAddIn.Flag13 = False
                Case DictionaryAddIn.ScreenTitleProcC
                    DictionaryAddIn.Flag14 = False
                Case DictionaryAddIn.MessageKey50
                    DictionaryAddIn.Flag15 = False
                Case DictionaryAddIn.MessageKey09
                    DictionaryAddIn.Flag16 = False
                Case DictionaryAddIn.MessageKey02
                    DictionaryAddIn.Flag17 = False
                Case DictionaryAddIn.MessageKey40
                    DictionaryAddIn.Flag18 = False
                Case DictionaryAddIn.MessageKey04
                    DictionaryAddIn.Flag19 = False
                Case DictionaryAddIn.MessageKey39
                    DictionaryAddIn.Flag20 = False
                Case DictionaryAddIn.MessageKey41
                    DictionaryAddIn.Flag21 = False
                Case DictionaryAddIn.MessageKey42
                    DictionaryAddIn.Flag22 = False
                Case DictionaryAddIn.ScreenTitleExtraA
                    DictionaryAddIn.Flag23 = False
                Case DictionaryAddIn.MessageKey43
                    DictionaryAddIn.Flag24 = False
                Case DictionaryAddIn.Choice50
                    DictionaryAddIn.Flag25 = False
                Case DictionaryAddIn.MessageKey51
                    DictionaryAddIn.Flag26 = False
                Case DictionaryAddIn.MessageKey49
                    DictionaryAddIn.Flag27 = False
                Case DictionaryAddIn.MessageKey33
                    DictionaryAddIn.Flag28 = False
                Case DictionaryAddIn.ScreenTitleSkipAt
                    DictionaryAddIn.Flag29 = False
                Case DictionaryAddIn.MessageKey32
                    DictionaryAddIn.Flag30 = False
                Case DictionaryAddIn.MessageKey17
                    DictionaryAddIn.Flag31 = False
                Case DictionaryAddIn.MessageKey46
                    DictionaryAddIn.Flag32 = False
                Case DictionaryAddIn.MessageKey29
                    DictionaryAddIn.Flag33 = False
                Case DictionaryAddIn.MessageKey30
                    DictionaryAddIn.Flag34 = False
                Case DictionaryAddIn.MessageKey31
                    DictionaryAddIn.Flag35 = False
                Case DictionaryAddIn.MessageKey15
                    DictionaryAddIn.Flag36 = False
                Case DictionaryAddIn.MessageKey19
                    DictionaryAddIn.Flag37 = False
                Case DictionaryAddIn.Choice32
                    DictionaryAddIn.Flag38 = False
                Case DictionaryAddIn.Choice33
                    DictionaryAddIn.Flag39 = False
                Case DictionaryAddIn.MessageKey44
                    DictionaryAddIn.Flag40 = False
                Case DictionaryAddIn.MessageKey45
                    DictionaryAddIn.Flag41 = False
                Case DictionaryAddIn.MessageKey23
                    DictionaryAddIn.Flag42 = False
                Case DictionaryAddIn.MessageKey24
                    DictionaryAddIn.Flag43 = False
                Case DictionaryAddIn.Choice18
                    DictionaryAddIn.Flag44 = False
                Case DictionaryAddIn.ScreenTitleSkipAu
                    DictionaryAddIn.Flag45 = False
                Case DictionaryAddIn.MessageKey06
                    DictionaryAddIn.Flag46 = False
                Case DictionaryAddIn.MessageKey18
                    DictionaryAddIn.Flag47 = False
                Case DictionaryAddIn.Choice48
                    DictionaryAddIn.Flag48 = False
                Case DictionaryAddIn.MessageKey20
                    DictionaryAddIn.Flag49 = False
                Case DictionaryAddIn.ScreenTitleSkipR
                    DictionaryAddIn.Flag50 = False
                Case DictionaryAddIn.ScreenTitleSkipT
                    DictionaryAddIn.Flag51 = False
                Case DictionaryAddIn.MessageKey21
                    DictionaryAddIn.Flag52 = False
                Case DictionaryAddIn.ScreenTitleExtraB
                    DictionaryAddIn.Flag50 = False
                Case DictionaryAddIn.ScreenTitleExtraC
                    DictionaryAddIn.Flag51 = False
                Case DictionaryAddIn.MessageKey22
                    DictionaryAddIn.Flag53 = False
                Case DictionaryAddIn.ScreenTitleSkipS
                    DictionaryAddIn.Flag54 = False
                Case DictionaryAddIn.ScreenTitleSkipU
                    DictionaryAddIn.Flag55 = False
                Case DictionaryAddIn.ScreenTitleSkipAh
                    DictionaryAddIn.Flag56 = False
                Case DictionaryAddIn.ScreenTitleSkipAd
                    DictionaryAddIn.Flag57 = False
                Case DictionaryAddIn.ScreenTitleSkipAe
                    DictionaryAddIn.Flag58 = False
                Case DictionaryAddIn.MessageKey10
                    DictionaryAddIn.Flag59 = False
                Case DictionaryAddIn.MessageKey08
                    DictionaryAddIn.Flag60 = False
                Case DictionaryAddIn.MessageKey07
                    DictionaryAddIn.Flag61 = False
                Case DictionaryAddIn.MessageKey47
                    DictionaryAddIn.Flag62 = False
                ' ScreenTitleMain is matched like any other key. Its flag is cleared only when no
                ' earlier case value equals the same string.
                Case DictionaryAddIn.ScreenTitleMain
                    DictionaryAddIn.Flag63 = False
                Case DictionaryAddIn.MessageKey37
                    DictionaryAddIn.Flag64 = False
                Case DictionaryAddIn.MessageKey38
                    DictionaryAddIn.Flag65 = False
                Case DictionaryAddIn.Choice53
                    DictionaryAddIn.Flag66 = False
                Case DictionaryAddIn.Choice54
                    DictionaryAddIn.Flag67 = False
                Case DictionaryAddIn.Choice55
                    DictionaryAddIn.Flag68 = False
                Case DictionaryAddIn.MessageKey13
                    DictionaryAddIn.Flag69 = False
                Case DictionaryAddIn.MessageKey14
                    DictionaryAddIn.Flag70 = False
                Case DictionaryAddIn.MessageKey12
                    DictionaryAddIn.Flag71 = False
                Case DictionaryAddIn.ScreenTitleSkipAm
                    DictionaryAddIn.Flag72 = False
                Case DictionaryAddIn.ScreenTitleSkipAn
                    DictionaryAddIn.Flag73 = False
                Case DictionaryAddIn.ScreenTitleSkipAo
                    DictionaryAddIn.Flag74 = False
                Case DictionaryAddIn.ScreenTitleSkipAk
                    DictionaryAddIn.Flag75 = False
                Case DictionaryAddIn.ScreenTitleSkipAj
                    DictionaryAddIn.Flag76 = False
                Case DictionaryAddIn.ScreenTitleSkipAl
                    ' This is the last case. A window whose key has no Case in this Select is
                    ' never reset here, so its flag stays as it was after that window closes.
                    ' Adding a new window therefore needs a new Case pairing its key with its own
                    ' flag.
                    DictionaryAddIn.Flag77 = False
            End Select
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
