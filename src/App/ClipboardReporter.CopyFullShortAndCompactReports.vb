' Builds three variants of a text report (full, short and compact) from fixed sequences of
' StringTable entries and hands each finished string to CopyFormattedText. Every variant first
' clears the clipboard, then opens with its own heading entry followed by the running assembly's
' version, then repeats the same option line driven by the shared DictionaryAddIn flags. The full
' and short variants add extra blocks only when DictionaryAddIn.Importing is set, while the
' compact variant reads those flags only in the option line. All three end with entry 135409, and
' the order of the ReadString calls fixes the order of the text.
Imports Microsoft.VisualBasic
Imports System.Net.Http
Namespace App
Partial Friend Class ClipboardReporter

    ''' <summary>
    ''' Assembles the full variant: shared header, five Importing-only entries, 21 unconditional
    ''' body entries, then 27 more Importing-only entries.
    ''' </summary>
    Public Shared Sub CopyFullReport2()


        ' Clearing happens before any text is built, so if a ReadString call or the version lookup
        ' throws, the clipboard is left empty rather than holding an earlier report.
        Clipboard.Clear()

        Dim xSql As String = StringTable.ReadString(626297) & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString & StringTable.ReadString(127907)

        xSql += StringTable.ReadString(127946)
        ' This is the only header entry that differs between variants; 127946 before it and 128097
        ' after it are common to all three.
        xSql += StringTable.ReadString(626575)
        xSql += StringTable.ReadString(128097)

        ' IIf evaluates both of its branches, so 128408 and 128425 are both read on every call and
        ' only one is kept. For example, with Importing true and only IncludeBlock2 set, the line
        ' adds 135894, 128408, 128457 and then 128566; with Importing false and no blocks set, it
        ' adds 135894, 128425 and 128566.
        xSql = xSql + StringTable.ReadString(135894) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) _
                    + IIf(DictionaryAddIn.IncludeBlock1, StringTable.ReadString(128440), "") _
                    + IIf(DictionaryAddIn.IncludeBlock2, StringTable.ReadString(128457), "") _
                    + IIf(DictionaryAddIn.IncludeBlock3, StringTable.ReadString(128488), "") _
                    + IIf(DictionaryAddIn.IncludeBlock4, StringTable.ReadString(128535), "") _
                    + StringTable.ReadString(128566)

        xSql += StringTable.ReadString(128589)
        xSql += StringTable.ReadString(128620)
        ' Entry 626805 is specific to the full variant; the two entries before it are shared.
        xSql += StringTable.ReadString(626805)

        ' These five entries appear only when Importing is set; 627522 and 601141 also close the
        ' short variant's matching block.
        If DictionaryAddIn.Importing Then
            xSql += StringTable.ReadString(627181)
            xSql += StringTable.ReadString(627453)
            xSql += StringTable.ReadString(466786)
            xSql += StringTable.ReadString(627522)
            xSql += StringTable.ReadString(601141)
        End If

        ' Entry 136125 opens the body section in all three variants; the 21 entries from here to
        ' 633524 are added whatever the flags say.
        xSql += StringTable.ReadString(136125)
        xSql += StringTable.ReadString(628104)
        xSql += StringTable.ReadString(628466)
        xSql += StringTable.ReadString(628824)
        xSql += StringTable.ReadString(629190)
        xSql += StringTable.ReadString(629556)
        xSql += StringTable.ReadString(629824)
        xSql += StringTable.ReadString(210595)
        xSql += StringTable.ReadString(630108)
        xSql += StringTable.ReadString(630386)
        xSql += StringTable.ReadString(630670)
        xSql += StringTable.ReadString(630960)
        xSql += StringTable.ReadString(631250)
        xSql += StringTable.ReadString(631540)
        xSql += StringTable.ReadString(631822)
        xSql += StringTable.ReadString(632110)
        xSql += StringTable.ReadString(632384)
        xSql += StringTable.ReadString(632670)
        xSql += StringTable.ReadString(632954)
        xSql += StringTable.ReadString(633244)
        xSql += StringTable.ReadString(633524)

        ' The first fifteen entries here, 607420 through 613604, are the same run that the short
        ' variant adds, followed by twelve entries used only by this variant.
        If DictionaryAddIn.Importing Then
            xSql += StringTable.ReadString(607420)
            xSql += StringTable.ReadString(607722)
            xSql += StringTable.ReadString(608028)
            xSql += StringTable.ReadString(608316)
            xSql += StringTable.ReadString(608606)
            xSql += StringTable.ReadString(610650)
            xSql += StringTable.ReadString(610952)
            xSql += StringTable.ReadString(611258)
            xSql += StringTable.ReadString(611546)
            xSql += StringTable.ReadString(611836)
            xSql += StringTable.ReadString(612418)
            xSql += StringTable.ReadString(612720)
            xSql += StringTable.ReadString(613026)
            xSql += StringTable.ReadString(613314)
            xSql += StringTable.ReadString(613604)
            xSql += StringTable.ReadString(633810)
            xSql += StringTable.ReadString(634090)
            xSql += StringTable.ReadString(634376)
            xSql += StringTable.ReadString(634652)
            xSql += StringTable.ReadString(634942)
            xSql += StringTable.ReadString(635236)
            xSql += StringTable.ReadString(635536)
            xSql += StringTable.ReadString(635836)
            xSql += StringTable.ReadString(636126)
            xSql += StringTable.ReadString(636408)
            xSql += StringTable.ReadString(636696)
            xSql += StringTable.ReadString(636978)
        End If

        ' The closing entry 135409 is appended last in every variant, after any conditional
        ' blocks.
        xSql += StringTable.ReadString(135409)

        Call CopyFormattedText(xSql)


    End Sub

    ''' <summary>
    ''' Assembles the short variant with the same header shape as the full one, but with its own
    ''' heading, a three-entry early Importing block, 13 body entries and a 30-entry late Importing
    ''' block.
    ''' </summary>
    Public Shared Sub CopyShortReport2()


        Clipboard.Clear()

        Dim xSql As String = StringTable.ReadString(637256) & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString & StringTable.ReadString(127907)

        xSql += StringTable.ReadString(127946)
        ' Entry 637504 is this variant's header entry; 637714 further down plays the same role
        ' before the early Importing block.
        xSql += StringTable.ReadString(637504)
        xSql += StringTable.ReadString(128097)

        xSql = xSql + StringTable.ReadString(135894) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) _
                    + IIf(DictionaryAddIn.IncludeBlock1, StringTable.ReadString(128440), "") _
                    + IIf(DictionaryAddIn.IncludeBlock2, StringTable.ReadString(128457), "") _
                    + IIf(DictionaryAddIn.IncludeBlock3, StringTable.ReadString(128488), "") _
                    + IIf(DictionaryAddIn.IncludeBlock4, StringTable.ReadString(128535), "") _
                    + StringTable.ReadString(128566)

        xSql += StringTable.ReadString(128589)
        xSql += StringTable.ReadString(128620)
        xSql += StringTable.ReadString(637714)

        ' This block holds three entries where the full variant has five; the last two are shared
        ' with it.
        If DictionaryAddIn.Importing Then
            xSql += StringTable.ReadString(213762)
            xSql += StringTable.ReadString(627522)
            xSql += StringTable.ReadString(601141)
        End If

        ' These 13 entries after 136125 are unconditional; 211173 is the only one not drawn from
        ' this variant's own run of entries.
        xSql += StringTable.ReadString(136125)
        xSql += StringTable.ReadString(638026)
        xSql += StringTable.ReadString(638394)
        xSql += StringTable.ReadString(638684)
        xSql += StringTable.ReadString(639048)
        xSql += StringTable.ReadString(211173)
        xSql += StringTable.ReadString(639422)
        xSql += StringTable.ReadString(639784)
        xSql += StringTable.ReadString(640156)
        xSql += StringTable.ReadString(640374)
        xSql += StringTable.ReadString(640636)
        xSql += StringTable.ReadString(640858)
        xSql += StringTable.ReadString(641098)

        ' Entry 641332 comes first, then the fifteen entries shared with the full variant, then
        ' this variant's own fourteen entries starting at 209451.
        If DictionaryAddIn.Importing Then
            xSql += StringTable.ReadString(641332)
            xSql += StringTable.ReadString(607420)
            xSql += StringTable.ReadString(607722)
            xSql += StringTable.ReadString(608028)
            xSql += StringTable.ReadString(608316)
            xSql += StringTable.ReadString(608606)
            xSql += StringTable.ReadString(610650)
            xSql += StringTable.ReadString(610952)
            xSql += StringTable.ReadString(611258)
            xSql += StringTable.ReadString(611546)
            xSql += StringTable.ReadString(611836)
            xSql += StringTable.ReadString(612418)
            xSql += StringTable.ReadString(612720)
            xSql += StringTable.ReadString(613026)
            xSql += StringTable.ReadString(613314)
            xSql += StringTable.ReadString(613604)
            xSql += StringTable.ReadString(209451)
            xSql += StringTable.ReadString(641644)
            xSql += StringTable.ReadString(641930)
            xSql += StringTable.ReadString(642214)
            xSql += StringTable.ReadString(642504)
            xSql += StringTable.ReadString(642790)
            xSql += StringTable.ReadString(643096)
            xSql += StringTable.ReadString(643396)
            xSql += StringTable.ReadString(643686)
            xSql += StringTable.ReadString(643980)
            xSql += StringTable.ReadString(644266)
            xSql += StringTable.ReadString(644574)
            xSql += StringTable.ReadString(644880)
            xSql += StringTable.ReadString(645178)
        End If

        ' Same closing entry as the other variants.
        xSql += StringTable.ReadString(135409)

        Call CopyFormattedText(xSql)


    End Sub

    ''' <summary>
    ''' Assembles the compact variant, which has no Importing-dependent blocks; apart from the
    ''' option line, its text is identical on every call.
    ''' </summary>
    Public Shared Sub CopyCompactReport()


        Clipboard.Clear()

        Dim xSql As String = StringTable.ReadString(645460) & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString & StringTable.ReadString(127907)

        xSql += StringTable.ReadString(127946)
        xSql += StringTable.ReadString(645690)
        xSql += StringTable.ReadString(128097)

        xSql = xSql + StringTable.ReadString(135894) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) _
                    + IIf(DictionaryAddIn.IncludeBlock1, StringTable.ReadString(128440), "") _
                    + IIf(DictionaryAddIn.IncludeBlock2, StringTable.ReadString(128457), "") _
                    + IIf(DictionaryAddIn.IncludeBlock3, StringTable.ReadString(128488), "") _
                    + IIf(DictionaryAddIn.IncludeBlock4, StringTable.ReadString(128535), "") _
                    + StringTable.ReadString(128566)

        xSql += StringTable.ReadString(128589)
        xSql += StringTable.ReadString(128620)
        ' All 24 entries from here to the end are unconditional, and repeated entries such as
        ' 154644 and 154625 are appended once per call, so each repetition appears in the text.
        xSql += StringTable.ReadString(645888)
        xSql += StringTable.ReadString(645951)
        xSql += StringTable.ReadString(154644)
        xSql += StringTable.ReadString(154644)
        xSql += StringTable.ReadString(154625)
        xSql += StringTable.ReadString(646018)
        xSql += StringTable.ReadString(646115)
        xSql += StringTable.ReadString(646289)
        xSql += StringTable.ReadString(154625)
        xSql += StringTable.ReadString(154625)
        xSql += StringTable.ReadString(154625)
        xSql += StringTable.ReadString(136125)
        xSql += StringTable.ReadString(646495)
        xSql += StringTable.ReadString(646759)
        xSql += StringTable.ReadString(647025)
        xSql += StringTable.ReadString(647399)
        xSql += StringTable.ReadString(647777)
        xSql += StringTable.ReadString(648133)
        xSql += StringTable.ReadString(648459)
        xSql += StringTable.ReadString(648781)
        xSql += StringTable.ReadString(649055)
        xSql += StringTable.ReadString(649333)
        xSql += StringTable.ReadString(649599)
        xSql += StringTable.ReadString(135409)

        ' The finished string goes to CopyFormattedText exactly as the other two variants' strings
        ' do.
        Call CopyFormattedText(xSql)

    End Sub

End Class
End Namespace
