' Builds two versions of a text report, a full one and a shorter one, and puts each on the
' clipboard. Both shared methods take the same path. They empty the clipboard, then start from a
' fixed opening that holds the running assembly's version. Next they append StringTable entries in
' a fixed order, adding some blocks only when DictionaryAddIn flags are set. Finally they pass the
' finished string to CopyFormattedText. The only state they read is the static DictionaryAddIn
' flags and ProductName at the moment of the call, and neither method keeps anything between
' calls.
Namespace App
    Partial Friend Class ClipboardReporter

        ''' <summary>
        ''' Produces the long report. The order of the appends is the order of the report, so moving
        ''' a line moves that fragment in the output. Blocks gated on Importing, HasModuleD,
        ''' HasModuleE or HasModuleF are left out entirely when their flag is False, with nothing
        ''' put in their place.
        ''' </summary>
        Public Shared Sub CopyFullReport()
            ' The clipboard is emptied before any text is built, so if reading a string or a flag
            ' throws part way through, the clipboard is left empty rather than holding its earlier
            ' contents.
            Clipboard.Clear()
            ' The version comes from the assembly that holds this code. Version.ToString() gives
            ' all its numeric parts joined by dots, and the result sits between two fixed table
            ' entries.
            Dim reportText As String = StringTable.ReadString(599392) + System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() + StringTable.ReadString(127907)
            reportText += StringTable.ReadString(127946)
            reportText += StringTable.ReadString(599654)
            reportText += StringTable.ReadString(599920)
            ' One summary line is assembled from left to right. IIf evaluates both of its
            ' branches, so entries 128408 and 128425 are both read even though only one is used.
            ' For example, with Importing and HasModuleC True and the other module flags False,
            ' the line is entry 135894, entry 128408, entry 128457, then entry 128566, and the
            ' empty strings add nothing.
            reportText = reportText + StringTable.ReadString(135894) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) + IIf(DictionaryAddIn.HasModuleB, StringTable.ReadString(128440), "") + IIf(DictionaryAddIn.HasModuleC, StringTable.ReadString(128457), "") + IIf(DictionaryAddIn.HasModuleD, StringTable.ReadString(128488), "") + IIf(DictionaryAddIn.HasModuleE, StringTable.ReadString(128535), "") + StringTable.ReadString(128566)
            reportText += StringTable.ReadString(128589)
            reportText += StringTable.ReadString(128620)
            reportText += StringTable.ReadString(207615)
            reportText += StringTable.ReadString(600166)
            reportText += StringTable.ReadString(154625)
            reportText += StringTable.ReadString(600394)
            ' This is the first block gated on Importing. With Importing False, the text goes
            ' straight from entry 600394 to the HasModuleE check, so a report can hold the module
            ' E fragment without any of the import fragments.
            If DictionaryAddIn.Importing Then
                reportText += StringTable.ReadString(600505)
                reportText += StringTable.ReadString(600723)
                reportText += StringTable.ReadString(601141)
                ' This check sits inside the Importing block, so entry 581277 appears only when
                ' both Importing and HasModuleD are True.
                If DictionaryAddIn.HasModuleD Then
                    reportText += StringTable.ReadString(581277)
                End If
                reportText += StringTable.ReadString(601331)
                ' ProductName must not be Nothing here, since Contains is called on it. Contains
                ' does a case-sensitive ordinal match. When entry 96696 occurs anywhere in
                ' ProductName, entry 602151 goes between entries 601927 and 556188; otherwise
                ' those two sit directly next to each other.
                reportText = reportText + StringTable.ReadString(601927) + If(DictionaryAddIn.ProductName.Contains(StringTable.ReadString(96696)), StringTable.ReadString(602151), "") + StringTable.ReadString(556188)
                reportText += StringTable.ReadString(602208)
            End If
            ' This block does not depend on Importing: its fragment is added whenever HasModuleE
            ' is True.
            If DictionaryAddIn.HasModuleE Then
                reportText += StringTable.ReadString(602478)
            End If
            ' From here up to the second Importing check, every entry is added in every full
            ' report, with no condition.
            reportText += StringTable.ReadString(136125)
            reportText += StringTable.ReadString(602760)
            reportText += StringTable.ReadString(603130)
            reportText += StringTable.ReadString(603502)
            reportText += StringTable.ReadString(603866)
            reportText += StringTable.ReadString(604156)
            reportText += StringTable.ReadString(559119)
            reportText += StringTable.ReadString(604456)
            reportText += StringTable.ReadString(604744)
            reportText += StringTable.ReadString(605038)
            reportText += StringTable.ReadString(605332)
            reportText += StringTable.ReadString(605708)
            reportText += StringTable.ReadString(605994)
            reportText += StringTable.ReadString(567537)
            reportText += StringTable.ReadString(606280)
            reportText += StringTable.ReadString(606562)
            reportText += StringTable.ReadString(606856)
            reportText += StringTable.ReadString(607130)
            ' This is the second and largest block gated on Importing, and its entries follow the
            ' run of unconditional entries above.
            If DictionaryAddIn.Importing Then
                reportText += StringTable.ReadString(607420)
                reportText += StringTable.ReadString(607722)
                reportText += StringTable.ReadString(608028)
                reportText += StringTable.ReadString(608316)
                reportText += StringTable.ReadString(608606)
                reportText += StringTable.ReadString(608902)
                ' These five entries appear only when both Importing and HasModuleD are True.
                If DictionaryAddIn.HasModuleD Then
                    reportText += StringTable.ReadString(609188)
                    reportText += StringTable.ReadString(609470)
                    reportText += StringTable.ReadString(609772)
                    reportText += StringTable.ReadString(610072)
                    reportText += StringTable.ReadString(610356)
                End If
                reportText += StringTable.ReadString(610650)
                reportText += StringTable.ReadString(610952)
                reportText += StringTable.ReadString(611258)
                reportText += StringTable.ReadString(611546)
                reportText += StringTable.ReadString(611836)
                reportText += StringTable.ReadString(612132)
                reportText += StringTable.ReadString(612418)
                reportText += StringTable.ReadString(612720)
                reportText += StringTable.ReadString(613026)
                reportText += StringTable.ReadString(613314)
                reportText += StringTable.ReadString(613604)
                reportText += StringTable.ReadString(613900)
                reportText += StringTable.ReadString(614186)
                reportText += StringTable.ReadString(614470)
                reportText += StringTable.ReadString(614752)
                reportText += StringTable.ReadString(615060)
                reportText += StringTable.ReadString(615360)
                reportText += StringTable.ReadString(615652)
                reportText += StringTable.ReadString(615964)
                reportText += StringTable.ReadString(616248)
                reportText += StringTable.ReadString(616558)
                reportText += StringTable.ReadString(616860)
                reportText += StringTable.ReadString(617154)
                reportText += StringTable.ReadString(617454)
                reportText += StringTable.ReadString(617750)
                reportText += StringTable.ReadString(210029)
                reportText += StringTable.ReadString(618062)
                reportText += StringTable.ReadString(618374)
                reportText += StringTable.ReadString(618680)
                reportText += StringTable.ReadString(618988)
                reportText += StringTable.ReadString(619266)
                ' Entries 191810 through 195446 need both Importing and HasModuleE. The short
                ' report appends the first thirteen of these same entries with Importing as the
                ' only condition.
                If DictionaryAddIn.HasModuleE Then
                    reportText += StringTable.ReadString(191810)
                    reportText += StringTable.ReadString(192082)
                    reportText += StringTable.ReadString(192352)
                    reportText += StringTable.ReadString(192628)
                    reportText += StringTable.ReadString(192900)
                    reportText += StringTable.ReadString(193192)
                    reportText += StringTable.ReadString(193478)
                    reportText += StringTable.ReadString(193754)
                    reportText += StringTable.ReadString(194034)
                    reportText += StringTable.ReadString(194306)
                    reportText += StringTable.ReadString(194600)
                    reportText += StringTable.ReadString(194892)
                    reportText += StringTable.ReadString(195178)
                    reportText += StringTable.ReadString(195446)
                End If
                reportText += StringTable.ReadString(619556)
                reportText += StringTable.ReadString(619874)
                reportText += StringTable.ReadString(620184)
                reportText += StringTable.ReadString(568441)
                reportText += StringTable.ReadString(620510)
                reportText += StringTable.ReadString(563013)
                reportText += StringTable.ReadString(562715)
                reportText += StringTable.ReadString(620830)
                reportText += StringTable.ReadString(621114)
                reportText += StringTable.ReadString(621412)
                reportText += StringTable.ReadString(565441)
                reportText += StringTable.ReadString(621706)
            End If
            ' HasModuleF is checked only in the full report. This block does not depend on
            ' Importing and comes just before the closing entry.
            If DictionaryAddIn.HasModuleF Then
                reportText += StringTable.ReadString(204258)
                reportText += StringTable.ReadString(204652)
                reportText += StringTable.ReadString(205046)
                reportText += StringTable.ReadString(205440)
                reportText += StringTable.ReadString(205834)
            End If
            ' The closing entry 135409 is the same one the short report uses, and it is always
            ' appended last.
            reportText += StringTable.ReadString(135409)
            ' The fully assembled string is sent in a single call; apart from the earlier clear,
            ' nothing reaches the clipboard before this point.
            CopyFormattedText(reportText)
        End Sub

        ''' <summary>
        ''' Builds the shorter report in the same way. It shares the version position, the summary
        ''' line and the closing entry with CopyFullReport but uses different body entries. It
        ''' checks only Importing among the gated sections and never reads HasModuleF.
        ''' </summary>
        Public Shared Sub CopyShortReport3()
            Clipboard.Clear()
            ' This begins with a different leading entry than CopyFullReport, 621984 instead of
            ' 599392. The version is placed the same way and is followed by the same entry 127907.
            Dim reportText As String = StringTable.ReadString(621984) + System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() + StringTable.ReadString(127907)
            reportText += StringTable.ReadString(127946)
            reportText += StringTable.ReadString(622248)
            reportText += StringTable.ReadString(599920)
            ' This is the same expression as in CopyFullReport, but the two are separate copies,
            ' so editing one does not change the other. As there, IIf reads both entries 128408
            ' and 128425 whatever Importing holds.
            reportText = reportText + StringTable.ReadString(135894) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) + IIf(DictionaryAddIn.HasModuleB, StringTable.ReadString(128440), "") + IIf(DictionaryAddIn.HasModuleC, StringTable.ReadString(128457), "") + IIf(DictionaryAddIn.HasModuleD, StringTable.ReadString(128488), "") + IIf(DictionaryAddIn.HasModuleE, StringTable.ReadString(128535), "") + StringTable.ReadString(128566)
            reportText += StringTable.ReadString(128589)
            reportText += StringTable.ReadString(128620)
            reportText += StringTable.ReadString(622514)
            reportText += StringTable.ReadString(224828)
            reportText += StringTable.ReadString(154594)
            reportText += StringTable.ReadString(177574)
            reportText += StringTable.ReadString(154625)
            ' Entry 154625 is appended several times in a row. Each call adds another copy, so the
            ' number of these lines sets how many copies appear in the output.
            reportText += StringTable.ReadString(154625)
            reportText += StringTable.ReadString(154625)
            reportText += StringTable.ReadString(622666)
            reportText += StringTable.ReadString(622785)
            reportText += StringTable.ReadString(154594)
            reportText += StringTable.ReadString(622917)
            reportText += StringTable.ReadString(178066)
            ' This block is gated on Importing, but unlike in the full report, no module flag is
            ' checked inside it.
            If DictionaryAddIn.Importing Then
                reportText += StringTable.ReadString(154625)
                reportText += StringTable.ReadString(154594)
                reportText += StringTable.ReadString(154625)
                reportText += StringTable.ReadString(154625)
                reportText += StringTable.ReadString(178066)
                reportText += StringTable.ReadString(177112)
                reportText += StringTable.ReadString(623051)
                reportText += StringTable.ReadString(623331)
                reportText += StringTable.ReadString(154625)
                reportText += StringTable.ReadString(623438)
                reportText += StringTable.ReadString(623594)
                reportText += StringTable.ReadString(154625)
                reportText += StringTable.ReadString(154625)
                reportText += StringTable.ReadString(623703)
            End If
            ' Entry 136125 also appears in the full report at the same point relative to the
            ' structure, right after the first conditional section.
            reportText += StringTable.ReadString(136125)
            reportText += StringTable.ReadString(623919)
            reportText += StringTable.ReadString(624269)
            reportText += StringTable.ReadString(382751)
            reportText += StringTable.ReadString(624639)
            reportText += StringTable.ReadString(625007)
            reportText += StringTable.ReadString(225832)
            reportText += StringTable.ReadString(625375)
            reportText += StringTable.ReadString(625645)
            reportText += StringTable.ReadString(276429)
            reportText += StringTable.ReadString(160228)
            reportText += StringTable.ReadString(276159)
            reportText += StringTable.ReadString(626005)
            ' These are the same thirteen entries the full report adds when both Importing and
            ' HasModuleE are True. Here they need only Importing, and they are followed by entry
            ' 386163 instead of 195446.
            If DictionaryAddIn.Importing Then
                reportText += StringTable.ReadString(191810)
                reportText += StringTable.ReadString(192082)
                reportText += StringTable.ReadString(192352)
                reportText += StringTable.ReadString(192628)
                reportText += StringTable.ReadString(192900)
                reportText += StringTable.ReadString(193192)
                reportText += StringTable.ReadString(193478)
                reportText += StringTable.ReadString(193754)
                reportText += StringTable.ReadString(194034)
                reportText += StringTable.ReadString(194306)
                reportText += StringTable.ReadString(194600)
                reportText += StringTable.ReadString(194892)
                reportText += StringTable.ReadString(195178)
                reportText += StringTable.ReadString(386163)
            End If
            reportText += StringTable.ReadString(135409)
            ' As in the full report, the clipboard gets the text only through this final call.
            CopyFormattedText(reportText)
        End Sub

    End Class
End Namespace
