' Three shared routines each empty the clipboard, build one long text from numbered StringTable
' entries plus the running assembly's version, and pass it to CopyFormattedText. All three follow
' the same outline: an opening entry, then the version, then a shared run of header entries. Next
' comes a line whose pieces depend on DictionaryAddIn.Importing, bFA, bSM, bAA and bIC, followed
' by a body specific to each method and the closing entry 135409. The order of the ReadString
' calls alone fixes the order of the text, so adding or moving a call changes the output at
' exactly that spot. Nothing is returned, and the routines share no state apart from the
' DictionaryAddIn flags they read.
Imports System.Reflection

Namespace App
Partial Friend Class ClipboardReporter
#Region "Email_Select_Statments"
    ''' <summary>
    ''' Differs from the other two by three blocks appended only when DictionaryAddIn.bSM is True:
    ''' one entry after 223348, eleven entries after 224497, and eleven more after 214215. When bSM
    ''' is False those blocks are skipped and the unconditional entries on either side join
    ''' directly.
    ''' </summary>
    Public Shared Sub CopyFullReport3()
        ' The clipboard is emptied before any text is built, so earlier clipboard content is gone
        ' even if building stops partway.
        Clipboard.Clear()
        Dim sSQL As String

        sSQL = StringTable.ReadString(222922) + Assembly.GetExecutingAssembly.GetName.Version.ToString + StringTable.ReadString(127907)
        sSQL = sSQL + StringTable.ReadString(127946)
        sSQL = sSQL + StringTable.ReadString(223176)
        sSQL = sSQL + StringTable.ReadString(128097)
        ' IIf evaluates both of its value arguments before choosing, so entries 128408 and 128425
        ' are both read even though only one is kept. Example: with Importing and bFA True and
        ' bSM, bAA and bIC False, this appends entry 135894, then 128408, then 128440, then three
        ' empty strings, then 128566.
        sSQL = sSQL + StringTable.ReadString(135894) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) + IIf(DictionaryAddIn.bFA, StringTable.ReadString(128440), "") + IIf(DictionaryAddIn.bSM, StringTable.ReadString(128457), "") + IIf(DictionaryAddIn.bAA, StringTable.ReadString(128488), "") + IIf(DictionaryAddIn.bIC, StringTable.ReadString(128535), "") + StringTable.ReadString(128566)
        sSQL = sSQL + StringTable.ReadString(128589)
        sSQL = sSQL + StringTable.ReadString(223348)
        If DictionaryAddIn.bSM Then
            sSQL = sSQL + StringTable.ReadString(224370)
        End If
        sSQL = sSQL + StringTable.ReadString(224497)
        If DictionaryAddIn.bSM Then
            sSQL = sSQL + StringTable.ReadString(224516)
            sSQL = sSQL + StringTable.ReadString(224656)
            sSQL = sSQL + StringTable.ReadString(154625)
            sSQL = sSQL + StringTable.ReadString(154594)
            sSQL = sSQL + StringTable.ReadString(154594)
            sSQL = sSQL + StringTable.ReadString(154625)
            sSQL = sSQL + StringTable.ReadString(154625)
            sSQL = sSQL + StringTable.ReadString(224739)
            sSQL = sSQL + StringTable.ReadString(224828)
            sSQL = sSQL + StringTable.ReadString(224859)
            sSQL = sSQL + StringTable.ReadString(224888)
        End If
        ' Entries 154625 and 154594 are read again and again, and each read appends that entry's
        ' text once more, so the run here adds four pieces whatever bSM is.
        sSQL = sSQL + StringTable.ReadString(154625)
        sSQL = sSQL + StringTable.ReadString(154594)
        sSQL = sSQL + StringTable.ReadString(154594)
        sSQL = sSQL + StringTable.ReadString(154625)
        sSQL = sSQL + StringTable.ReadString(224919)
        sSQL = sSQL + StringTable.ReadString(225040)
        sSQL = sSQL + StringTable.ReadString(154625)
        sSQL = sSQL + StringTable.ReadString(154625)
        sSQL = sSQL + StringTable.ReadString(225069)
        sSQL = sSQL + StringTable.ReadString(130777)
        sSQL = sSQL + StringTable.ReadString(214215)
        If DictionaryAddIn.bSM Then
            sSQL = sSQL + StringTable.ReadString(225102)
            sSQL = sSQL + StringTable.ReadString(225458)
            sSQL = sSQL + StringTable.ReadString(225832)
            sSQL = sSQL + StringTable.ReadString(226184)
            sSQL = sSQL + StringTable.ReadString(226534)
            sSQL = sSQL + StringTable.ReadString(226892)
            sSQL = sSQL + StringTable.ReadString(227250)
            sSQL = sSQL + StringTable.ReadString(227630)
            sSQL = sSQL + StringTable.ReadString(227978)
            sSQL = sSQL + StringTable.ReadString(228274)
            sSQL = sSQL + StringTable.ReadString(228552)
        End If
        sSQL = sSQL + StringTable.ReadString(228812)
        sSQL = sSQL + StringTable.ReadString(229152)
        sSQL = sSQL + StringTable.ReadString(229506)
        sSQL = sSQL + StringTable.ReadString(142145)
        sSQL = sSQL + StringTable.ReadString(229864)
        sSQL = sSQL + StringTable.ReadString(230134)
        sSQL = sSQL + StringTable.ReadString(230410)
        sSQL = sSQL + StringTable.ReadString(230674)
        sSQL = sSQL + StringTable.ReadString(230940)
        sSQL = sSQL + StringTable.ReadString(135409)
        ' CopyFormattedText receives the text only after every entry, including the closing
        ' 135409, has been appended.
        CopyFormattedText(sSQL)
    End Sub

    ''' <summary>
    ''' Uses opening entry 231220 and entry 231476 in the third header slot, where the other two
    ''' methods use their own keys. After entry 223348 it has no bSM-dependent blocks, so only the
    ''' flag line changes with DictionaryAddIn state.
    ''' </summary>
    Public Shared Sub CopyShortReport()
        Clipboard.Clear()
        Dim sSQL As String

        sSQL = StringTable.ReadString(231220) + Assembly.GetExecutingAssembly.GetName.Version.ToString + StringTable.ReadString(127907)
        sSQL = sSQL + StringTable.ReadString(127946)
        sSQL = sSQL + StringTable.ReadString(231476)
        sSQL = sSQL + StringTable.ReadString(128097)
        ' This flag line is the same in all three methods, so a change to how the flags are
        ' reported must be repeated in each one.
        sSQL = sSQL + StringTable.ReadString(135894) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) + IIf(DictionaryAddIn.bFA, StringTable.ReadString(128440), "") + IIf(DictionaryAddIn.bSM, StringTable.ReadString(128457), "") + IIf(DictionaryAddIn.bAA, StringTable.ReadString(128488), "") + IIf(DictionaryAddIn.bIC, StringTable.ReadString(128535), "") + StringTable.ReadString(128566)
        sSQL = sSQL + StringTable.ReadString(128589)
        sSQL = sSQL + StringTable.ReadString(223348)
        sSQL = sSQL + StringTable.ReadString(224497)
        sSQL = sSQL + StringTable.ReadString(154594)
        sSQL = sSQL + StringTable.ReadString(154594)
        sSQL = sSQL + StringTable.ReadString(154675)
        sSQL = sSQL + StringTable.ReadString(154737)
        sSQL = sSQL + StringTable.ReadString(154625)
        sSQL = sSQL + StringTable.ReadString(225040)
        sSQL = sSQL + StringTable.ReadString(154625)
        sSQL = sSQL + StringTable.ReadString(154644)
        sSQL = sSQL + StringTable.ReadString(154594)
        sSQL = sSQL + StringTable.ReadString(154625)
        sSQL = sSQL + StringTable.ReadString(154625)
        ' Entry 224497 is appended twice in a row here, after once appearing earlier right after
        ' 223348.
        sSQL = sSQL + StringTable.ReadString(224497)
        sSQL = sSQL + StringTable.ReadString(224497)
        sSQL = sSQL + StringTable.ReadString(231650)
        sSQL = sSQL + StringTable.ReadString(231924)
        sSQL = sSQL + StringTable.ReadString(232202)
        sSQL = sSQL + StringTable.ReadString(232462)
        sSQL = sSQL + StringTable.ReadString(142145)
        sSQL = sSQL + StringTable.ReadString(230410)
        sSQL = sSQL + StringTable.ReadString(232720)
        sSQL = sSQL + StringTable.ReadString(232990)
        sSQL = sSQL + StringTable.ReadString(233250)
        sSQL = sSQL + StringTable.ReadString(233518)
        sSQL = sSQL + StringTable.ReadString(233778)
        sSQL = sSQL + StringTable.ReadString(234048)
        sSQL = sSQL + StringTable.ReadString(234314)
        sSQL = sSQL + StringTable.ReadString(234584)
        sSQL = sSQL + StringTable.ReadString(135409)
        ' As in the other methods, the whole text is handed over in one call rather than piece by
        ' piece.
        CopyFormattedText(sSQL)
    End Sub

    ''' <summary>
    ''' Uses opening entry 234858 and entry 213317 in the third header slot. After 128620 and 214215
    ''' it appends a run of 36 consecutive entries, from 235092 to 245776, before the closing
    ''' 135409. Like CopyShortReport, it has no conditional blocks beyond the flag line.
    ''' </summary>
    Public Shared Sub CopySummaryReport2()
        Clipboard.Clear()
        Dim sSQL As String

        sSQL = StringTable.ReadString(234858) + Assembly.GetExecutingAssembly.GetName.Version.ToString + StringTable.ReadString(127907)
        sSQL = sSQL + StringTable.ReadString(127946)
        sSQL = sSQL + StringTable.ReadString(213317)
        sSQL = sSQL + StringTable.ReadString(128097)
        sSQL = sSQL + StringTable.ReadString(135894) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) + IIf(DictionaryAddIn.bFA, StringTable.ReadString(128440), "") + IIf(DictionaryAddIn.bSM, StringTable.ReadString(128457), "") + IIf(DictionaryAddIn.bAA, StringTable.ReadString(128488), "") + IIf(DictionaryAddIn.bIC, StringTable.ReadString(128535), "") + StringTable.ReadString(128566)
        sSQL = sSQL + StringTable.ReadString(128589)
        sSQL = sSQL + StringTable.ReadString(128620)
        sSQL = sSQL + StringTable.ReadString(214215)
        ' These entries hold no conditions, so the summary text is the same for every flag state
        ' except within the flag line above.
        sSQL = sSQL + StringTable.ReadString(235092)
        sSQL = sSQL + StringTable.ReadString(235374)
        sSQL = sSQL + StringTable.ReadString(235676)
        sSQL = sSQL + StringTable.ReadString(235982)
        sSQL = sSQL + StringTable.ReadString(236278)
        sSQL = sSQL + StringTable.ReadString(236588)
        sSQL = sSQL + StringTable.ReadString(236884)
        sSQL = sSQL + StringTable.ReadString(237208)
        sSQL = sSQL + StringTable.ReadString(237498)
        sSQL = sSQL + StringTable.ReadString(237802)
        sSQL = sSQL + StringTable.ReadString(238094)
        sSQL = sSQL + StringTable.ReadString(238408)
        sSQL = sSQL + StringTable.ReadString(238722)
        sSQL = sSQL + StringTable.ReadString(239016)
        sSQL = sSQL + StringTable.ReadString(239328)
        sSQL = sSQL + StringTable.ReadString(239630)
        sSQL = sSQL + StringTable.ReadString(239928)
        sSQL = sSQL + StringTable.ReadString(240226)
        sSQL = sSQL + StringTable.ReadString(240524)
        sSQL = sSQL + StringTable.ReadString(240820)
        sSQL = sSQL + StringTable.ReadString(241136)
        sSQL = sSQL + StringTable.ReadString(241432)
        sSQL = sSQL + StringTable.ReadString(241754)
        sSQL = sSQL + StringTable.ReadString(242068)
        sSQL = sSQL + StringTable.ReadString(242374)
        sSQL = sSQL + StringTable.ReadString(242700)
        sSQL = sSQL + StringTable.ReadString(243000)
        sSQL = sSQL + StringTable.ReadString(243298)
        sSQL = sSQL + StringTable.ReadString(243596)
        sSQL = sSQL + StringTable.ReadString(243890)
        sSQL = sSQL + StringTable.ReadString(244218)
        sSQL = sSQL + StringTable.ReadString(244542)
        sSQL = sSQL + StringTable.ReadString(244834)
        sSQL = sSQL + StringTable.ReadString(245144)
        sSQL = sSQL + StringTable.ReadString(245450)
        sSQL = sSQL + StringTable.ReadString(245776)
        sSQL = sSQL + StringTable.ReadString(135409)
        ' The closing entry 135409 is appended just before this call, matching the ending of the
        ' other two methods.
        CopyFormattedText(sSQL)
    End Sub
#End Region 'Email_Select_Statments
End Class
End Namespace
