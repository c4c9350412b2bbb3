' Builds two text reports from numbered StringTable entries and hands each one to
' CopyFormattedText. Each method first clears the clipboard. It then joins fixed entries around
' the executing assembly's version and around fragments chosen by the DictionaryAddIn flags
' Importing and OptionFlagA through OptionFlagD. BuildFeatureReport builds its text one step at a
' time and adds two large blocks only while Importing is true, whereas BuildSummaryReport builds
' its text in a single expression. Both read the DictionaryAddIn flags when called, so the text
' matches whatever those flags hold at that moment, and neither method keeps any state of its own.
Namespace App
Friend Partial Class ClipboardReporter
    ''' <summary>
    ''' Produces the longer report, whose length depends on DictionaryAddIn.Importing because two of
    ''' its blocks are added only when that flag is set. The finished text goes to CopyFormattedText
    ''' in one call at the end, so nothing is copied until every entry has been read.
    ''' </summary>
    Public Shared Sub BuildFeatureReport()
        ' Clearing first means that if a later step throws, such as a failing StringTable lookup,
        ' the clipboard is left empty instead of keeping text from an earlier copy.
        Clipboard.Clear()
        Dim report As String
        '-------------------------------------------------------------------------------------------------
        ' Assign version number using the version number of the assembly.
        '-------------------------------------------------------------------------------------------------
        report = StringTable.ReadString(649881) _
                          & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() _
                          & StringTable.ReadString(127907)
        report = report & StringTable.ReadString(127946)
        report = report & StringTable.ReadString(650145)
        report = report & StringTable.ReadString(128097)
        ' IIf evaluates both value arguments before choosing, so both ReadString calls in the
        ' first IIf always run and the flag only picks which text is kept. For example, with
        ' Importing and OptionFlagA set and B through D clear, this segment is 135894, 128408,
        ' 128440, then 128566. Because IIf returns Object, these pieces are joined through
        ' late-bound + rather than typed string concatenation.
        report = report _
                          + StringTable.ReadString(135894) _
                          + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) _
                          + IIf(DictionaryAddIn.OptionFlagA, StringTable.ReadString(128440), "") _
                          + IIf(DictionaryAddIn.OptionFlagB, StringTable.ReadString(128457), "") _
                          + IIf(DictionaryAddIn.OptionFlagC, StringTable.ReadString(128488), "") _
                          + IIf(DictionaryAddIn.OptionFlagD, StringTable.ReadString(128535), "") _
                          + StringTable.ReadString(128566)
        report = report & StringTable.ReadString(128589)
        report = report & StringTable.ReadString(128620)
        report = report & StringTable.ReadString(650349)
        report = report & StringTable.ReadString(224497)
        report = report & StringTable.ReadString(130075)
        report = report & StringTable.ReadString(311710)
        report = report & StringTable.ReadString(137855)
        report = report & StringTable.ReadString(650404)
        ' Entry 154625 is added twice in a row, as are other repeated ids below. Each call adds a
        ' full copy of the entry, so repeats appear back to back in the output.
        report = report & StringTable.ReadString(154625)
        report = report & StringTable.ReadString(154625)
        ' Only this block and the block under the second Importing check depend on the flag. With
        ' Importing false, the report goes straight from the common header to the 224497 entries
        ' below.
        If DictionaryAddIn.Importing Then
            report = report & StringTable.ReadString(650552)
            report = report & StringTable.ReadString(136645)
            report = report & StringTable.ReadString(136645)
            report = report & StringTable.ReadString(136645)
            report = report & StringTable.ReadString(136645)
            report = report & StringTable.ReadString(650718)
            report = report & StringTable.ReadString(650404)
            report = report & StringTable.ReadString(650404)
            report = report & StringTable.ReadString(650868)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(651250)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(651436)
            report = report & StringTable.ReadString(650552)
            report = report & StringTable.ReadString(650552)
            report = report & StringTable.ReadString(650552)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(650404)
            report = report & StringTable.ReadString(650404)
            report = report & StringTable.ReadString(650404)
            report = report & StringTable.ReadString(650404)
            report = report & StringTable.ReadString(650404)
            report = report & StringTable.ReadString(650404)
            report = report & StringTable.ReadString(650404)
            report = report & StringTable.ReadString(650404)
            report = report & StringTable.ReadString(651668)
            report = report & StringTable.ReadString(651918)
            report = report & StringTable.ReadString(311710)
            report = report & StringTable.ReadString(652156)
            report = report & StringTable.ReadString(652456)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(650552)
            report = report & StringTable.ReadString(650552)
            report = report & StringTable.ReadString(650552)
            report = report & StringTable.ReadString(652784)
            report = report & StringTable.ReadString(652976)
        End If
        ' These common entries are added whatever Importing holds. They follow the first Importing
        ' block when it ran, or the header when it did not.
        report = report & StringTable.ReadString(224497)
        report = report & StringTable.ReadString(224497)
        report = report & StringTable.ReadString(653152)
        report = report & StringTable.ReadString(653448)
        report = report & StringTable.ReadString(457905)
        report = report & StringTable.ReadString(653736)
        report = report & StringTable.ReadString(654024)
        report = report & StringTable.ReadString(654324)
        ' Importing is read here a second time rather than taken from a local. If it changed
        ' between the two checks, one block could appear without the other.
        If DictionaryAddIn.Importing Then
            report = report & StringTable.ReadString(654624)
            report = report & StringTable.ReadString(654902)
            report = report & StringTable.ReadString(655178)
            report = report & StringTable.ReadString(655454)
            report = report & StringTable.ReadString(655730)
            report = report & StringTable.ReadString(656006)
            report = report & StringTable.ReadString(329036)
            report = report & StringTable.ReadString(656292)
            report = report & StringTable.ReadString(656558)
            report = report & StringTable.ReadString(656828)
            report = report & StringTable.ReadString(657104)
            report = report & StringTable.ReadString(657380)
            report = report & StringTable.ReadString(657654)
            report = report & StringTable.ReadString(657934)
            report = report & StringTable.ReadString(658214)
            report = report & StringTable.ReadString(658488)
            report = report & StringTable.ReadString(658774)
            report = report & StringTable.ReadString(659052)
            report = report & StringTable.ReadString(659338)
            report = report & StringTable.ReadString(659642)
            report = report & StringTable.ReadString(659952)
            report = report & StringTable.ReadString(660232)
            report = report & StringTable.ReadString(660526)
            report = report & StringTable.ReadString(660822)
            report = report & StringTable.ReadString(661108)
            report = report & StringTable.ReadString(661380)
            report = report & StringTable.ReadString(661654)
            report = report & StringTable.ReadString(661928)
            report = report & StringTable.ReadString(662228)
            report = report & StringTable.ReadString(662508)
            report = report & StringTable.ReadString(662786)
            report = report & StringTable.ReadString(539523)
            report = report & StringTable.ReadString(663064)
            report = report & StringTable.ReadString(663350)
            report = report & StringTable.ReadString(663632)
            report = report & StringTable.ReadString(663904)
            report = report & StringTable.ReadString(540973)
            report = report & StringTable.ReadString(664180)
            report = report & StringTable.ReadString(541555)
            report = report & StringTable.ReadString(664454)
            report = report & StringTable.ReadString(664738)
            report = report & StringTable.ReadString(665016)
            report = report & StringTable.ReadString(665302)
            report = report & StringTable.ReadString(665588)
            report = report & StringTable.ReadString(665876)
            report = report & StringTable.ReadString(666150)
            report = report & StringTable.ReadString(666434)
            report = report & StringTable.ReadString(666716)
            report = report & StringTable.ReadString(667002)
            report = report & StringTable.ReadString(414532)
        End If
        ' Entry 135409 closes the report in both methods, so the feature and summary texts end
        ' with the same fragment.
        report = report & StringTable.ReadString(135409)
        ' The complete report is passed once, and this call is the only place the text leaves the
        ' method.
        CopyFormattedText(report)
    End Sub

    ''' <summary>
    ''' Builds the shorter report in one expression. It shares its opening with BuildFeatureReport
    ''' but inserts DictionaryAddIn.MessageKey19 and entry 310982 before the version, and uses
    ''' 127955 where the feature report uses 650145. Only the IIf fragments vary with the flags; the
    ''' rest is fixed, so the summary has no blocks that depend on Importing alone.
    ''' </summary>
    Public Shared Sub BuildSummaryReport()
        ' As in BuildFeatureReport, the clipboard is emptied before any lookup. The whole argument
        ' is evaluated before CopyFormattedText runs, so a failing lookup leaves the clipboard
        ' empty.
        Clipboard.Clear()
        '-------------------------------------------------------------------------------------------------
        CopyFormattedText(StringTable.ReadString(127704) _
                                + DictionaryAddIn.MessageKey19 _
                                + StringTable.ReadString(310982) _
                                + System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() _
                                + StringTable.ReadString(127907) _
                                + StringTable.ReadString(127946) _
                                + StringTable.ReadString(127955) _
                                + StringTable.ReadString(128097) _
                                + StringTable.ReadString(135894) _
                                + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) _
                                + IIf(DictionaryAddIn.OptionFlagA, StringTable.ReadString(128440), "") _
                                + IIf(DictionaryAddIn.OptionFlagB, StringTable.ReadString(128457), "") _
                                + IIf(DictionaryAddIn.OptionFlagC, StringTable.ReadString(128488), "") _
                                + IIf(DictionaryAddIn.OptionFlagD, StringTable.ReadString(128535), "") _
                                + StringTable.ReadString(128566) _
                                & StringTable.ReadString(128589) _
                                & StringTable.ReadString(128620) _
                                & StringTable.ReadString(129652) _
                                & StringTable.ReadString(667300) _
                                & StringTable.ReadString(136162) _
                                & StringTable.ReadString(130075) _
                                & StringTable.ReadString(136645) _
                                & StringTable.ReadString(136645) _
                                & StringTable.ReadString(136645) _
                                & StringTable.ReadString(136645) _
                                & StringTable.ReadString(136645) _
                                & StringTable.ReadString(136645) _
                                & StringTable.ReadString(321530) _
                                & StringTable.ReadString(136645) _
                                & StringTable.ReadString(136162) _
                                & StringTable.ReadString(667580) _
                                & StringTable.ReadString(321680) _
                                & StringTable.ReadString(136645) _
                                & StringTable.ReadString(136645) _
                                & StringTable.ReadString(130075) _
                                & StringTable.ReadString(130777) _
                                & StringTable.ReadString(130788) _
                                & StringTable.ReadString(129652) _
                                & StringTable.ReadString(307398) _
                                & StringTable.ReadString(382751) _
                                & StringTable.ReadString(348312) _
                                & StringTable.ReadString(667808) _
                                & StringTable.ReadString(668098) _
                                & StringTable.ReadString(668378) _
                                & StringTable.ReadString(668678) _
                                & StringTable.ReadString(668968) _
                                & StringTable.ReadString(669258) _
                                & StringTable.ReadString(348594) _
                                & StringTable.ReadString(669550) _
                                & StringTable.ReadString(669838) _
                                & StringTable.ReadString(670116) _
                                & StringTable.ReadString(670388) _
                                & StringTable.ReadString(670686) _
                                & StringTable.ReadString(658214) _
                                & StringTable.ReadString(670968) _
                                & StringTable.ReadString(135409))
    End Sub

End Class
End Namespace
