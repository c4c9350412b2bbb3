' Assembles two text reports from numbered StringTable entries and hands each to CopyFormattedText
' after clearing the clipboard. Both methods build the same kind of header: a key from
' DictionaryAddIn, the running assembly's version, and one fragment per DictionaryAddIn flag.
' Because of this, both read the same shared flag state at the moment they are called. After the
' header, each method appends its own fixed sequence of table entries in a set order. No input is
' taken, so the output changes only with the string table, the assembly version and
' DictionaryAddIn's members.
Namespace App
    Partial Friend Class ClipboardReporter


        ''' <summary>
        ''' Builds the text in stages (headertxt, then utxt, dtxt and atxt), each extending the
        ''' previous one. The staging only splits a long expression, so the result is the same as
        ''' one concatenation in the same order.
        ''' </summary>
        Public Shared Sub CopyReportBasic()
            ' The clipboard is cleared before any string is read, so if a later ReadString or
            ' CopyFormattedText call throws, the clipboard is left empty rather than holding its
            ' earlier content.
            Clipboard.Clear()

            Dim headertxt As String = StringTable.ReadString(127704) & DictionaryAddIn.HeaderKey & StringTable.ReadString(310982) & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & StringTable.ReadString(127907)
            headertxt = headertxt & StringTable.ReadString(127946) & StringTable.ReadString(127955) & StringTable.ReadString(128097) & StringTable.ReadString(135894)
            ' IIf evaluates both value arguments before choosing, so every ReadString here runs
            ' whether or not its flag is set. Importing picks one of two entries, each
            ' FeatureEnabled flag adds its entry or nothing, and 128566 always follows. Example:
            ' Importing True and only FeatureEnabled2 True yields entries 128408, 128457, 128566
            ' in that order.
            headertxt = headertxt +
                IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) +
                IIf(DictionaryAddIn.FeatureEnabled1, StringTable.ReadString(128440), "") +
                IIf(DictionaryAddIn.FeatureEnabled2, StringTable.ReadString(128457), "") +
                IIf(DictionaryAddIn.FeatureEnabled3, StringTable.ReadString(128488), "") +
                IIf(DictionaryAddIn.FeatureEnabled4, StringTable.ReadString(128535), "") +
                StringTable.ReadString(128566)
            ' This part of the header depends on no state and is always the same.
            headertxt = headertxt & StringTable.ReadString(128589) & StringTable.ReadString(128620) & StringTable.ReadString(129652) &
                StringTable.ReadString(311710) & StringTable.ReadString(130075) & StringTable.ReadString(519989)

            ' Each repeat of entry 311710 inserts the same text again, so both the number and the
            ' position of the repeats shape the output.
            Dim utxt As String = headertxt & StringTable.ReadString(520185) & StringTable.ReadString(520521) & StringTable.ReadString(311710) &
                StringTable.ReadString(520765) & StringTable.ReadString(521169) & StringTable.ReadString(521689) &
                StringTable.ReadString(521897) & StringTable.ReadString(522115) & StringTable.ReadString(522327) &
                StringTable.ReadString(522547) & StringTable.ReadString(311710) & StringTable.ReadString(522751) &
                StringTable.ReadString(136162) & StringTable.ReadString(522971) & StringTable.ReadString(136162) &
                StringTable.ReadString(471018) & StringTable.ReadString(523233) &
                StringTable.ReadString(311710) & StringTable.ReadString(311710) & StringTable.ReadString(311710) &
                StringTable.ReadString(311710) & StringTable.ReadString(311710) & StringTable.ReadString(311710) &
                StringTable.ReadString(523583) & StringTable.ReadString(322038) & StringTable.ReadString(322038)

            ' utxt already ends with two copies of 322038 and this line adds thirteen more, giving
            ' fifteen consecutive copies. Changing either count changes that run.
            Dim dtxt As String = utxt & StringTable.ReadString(322038) &
                StringTable.ReadString(322038) & StringTable.ReadString(322038) & StringTable.ReadString(322038) &
                StringTable.ReadString(322038) & StringTable.ReadString(322038) & StringTable.ReadString(322038) &
                StringTable.ReadString(322038) & StringTable.ReadString(322038) & StringTable.ReadString(322038) &
                StringTable.ReadString(322038) & StringTable.ReadString(322038) & StringTable.ReadString(322038) &
                StringTable.ReadString(311710) & StringTable.ReadString(311710) & StringTable.ReadString(523825) &
                StringTable.ReadString(524383) & StringTable.ReadString(136645) & StringTable.ReadString(524587) &
                StringTable.ReadString(524825) & StringTable.ReadString(525065) & StringTable.ReadString(525393) &
                StringTable.ReadString(130777) & StringTable.ReadString(130788) & StringTable.ReadString(129652) &
                StringTable.ReadString(525723)

            ' The key sequence is fixed, and reordering any pair changes the copied report.
            Dim atxt As String = dtxt & StringTable.ReadString(526075) & StringTable.ReadString(526445) & StringTable.ReadString(526717) &
                StringTable.ReadString(526981) & StringTable.ReadString(527267) & StringTable.ReadString(527537) &
                StringTable.ReadString(527821) & StringTable.ReadString(450234) & StringTable.ReadString(528113) &
                StringTable.ReadString(447716) & StringTable.ReadString(528407) & StringTable.ReadString(528703) &
                StringTable.ReadString(528983) & StringTable.ReadString(529277) & StringTable.ReadString(529557) &
                StringTable.ReadString(529845) & StringTable.ReadString(530131) & StringTable.ReadString(530425) &
                StringTable.ReadString(530725) & StringTable.ReadString(181986) & StringTable.ReadString(182260) &
                StringTable.ReadString(309234) & StringTable.ReadString(309508) & StringTable.ReadString(309782) &
                StringTable.ReadString(531003) & StringTable.ReadString(531277) & StringTable.ReadString(268474)


            ' The last piece is appended inline and the whole string is passed to
            ' CopyFormattedText. Its final entry, 135409, also ends CopyReportExtended, so both
            ' reports close with the same text.
            CopyFormattedText(atxt & StringTable.ReadString(531569) & StringTable.ReadString(268754) & StringTable.ReadString(269052) &
                StringTable.ReadString(269324) & StringTable.ReadString(531863) & StringTable.ReadString(269880) &
                StringTable.ReadString(270154) & StringTable.ReadString(270436) & StringTable.ReadString(532151) &
                StringTable.ReadString(532429) & StringTable.ReadString(532721) & StringTable.ReadString(533029) &
                StringTable.ReadString(533359) & StringTable.ReadString(533655) & StringTable.ReadString(233250) &
                StringTable.ReadString(533951) & StringTable.ReadString(534219) & StringTable.ReadString(534489) &
                StringTable.ReadString(534769) & StringTable.ReadString(535055) & StringTable.ReadString(535361) &
                StringTable.ReadString(535669) & StringTable.ReadString(535977) & StringTable.ReadString(135409))
        End Sub
        ''' <summary>
        ''' Follows the same header steps as CopyReportBasic, but starts from
        ''' DictionaryAddIn.MessageKey44 instead of HeaderKey, uses a different fixed tail, and
        ''' builds everything in the single header variable.
        ''' </summary>
        Public Shared Sub CopyReportExtended()
            ' As in CopyReportBasic, the clipboard is emptied before any text is assembled.
            Clipboard.Clear()

            Dim header As String = StringTable.ReadString(127704) & DictionaryAddIn.MessageKey44 & StringTable.ReadString(310982) & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & StringTable.ReadString(127907)
            header = header & StringTable.ReadString(127946) & StringTable.ReadString(127955) & StringTable.ReadString(128097) & StringTable.ReadString(135894)
            ' This flag section matches CopyReportBasic key for key. Editing one copy without the
            ' other makes the two report headers differ.
            header = header +
                IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) +
                IIf(DictionaryAddIn.FeatureEnabled1, StringTable.ReadString(128440), "") +
                IIf(DictionaryAddIn.FeatureEnabled2, StringTable.ReadString(128457), "") +
                IIf(DictionaryAddIn.FeatureEnabled3, StringTable.ReadString(128488), "") +
                IIf(DictionaryAddIn.FeatureEnabled4, StringTable.ReadString(128535), "") +
                StringTable.ReadString(128566)
            ' Shares 128589, 128620 and 129652 with CopyReportBasic, then diverges. The repeated
            ' 408029 and 177574 entries are inserted once per occurrence, in the order written.
            header = header & StringTable.ReadString(128589) & StringTable.ReadString(128620) & StringTable.ReadString(129652) &
                StringTable.ReadString(307367) & StringTable.ReadString(178066) &
                StringTable.ReadString(408029) & StringTable.ReadString(408029) & StringTable.ReadString(408029) &
                StringTable.ReadString(408060) & StringTable.ReadString(408091) & StringTable.ReadString(307367) &
                StringTable.ReadString(408029) &
                StringTable.ReadString(177574) & StringTable.ReadString(177574) & StringTable.ReadString(177574) & StringTable.ReadString(177574) &
                StringTable.ReadString(536287) & StringTable.ReadString(154594) & StringTable.ReadString(154594) &
                StringTable.ReadString(536318) & StringTable.ReadString(408122)

            ' Entry 154594 appears eight times in a row here. It is followed by the same 130777,
            ' 130788, 129652 triple used in CopyReportBasic's body before this report's own
            ' sequence begins.
            CopyFormattedText(header & StringTable.ReadString(154594) &
                StringTable.ReadString(154594) & StringTable.ReadString(154594) & StringTable.ReadString(154594) &
                StringTable.ReadString(154594) & StringTable.ReadString(154594) & StringTable.ReadString(154594) &
                StringTable.ReadString(154594) &
                StringTable.ReadString(130777) & StringTable.ReadString(130788) & StringTable.ReadString(129652) &
                StringTable.ReadString(536409) & StringTable.ReadString(536747) & StringTable.ReadString(537093) &
                StringTable.ReadString(537357) & StringTable.ReadString(537621) & StringTable.ReadString(313286) &
                StringTable.ReadString(313540) & StringTable.ReadString(313796) & StringTable.ReadString(314058) &
                StringTable.ReadString(537885) & StringTable.ReadString(538145) & StringTable.ReadString(538405) &
                StringTable.ReadString(315388) & StringTable.ReadString(538665) & StringTable.ReadString(529557) &
                StringTable.ReadString(538943) & StringTable.ReadString(539239) & StringTable.ReadString(416772) &
                StringTable.ReadString(539523) & StringTable.ReadString(539809) & StringTable.ReadString(540093) &
                StringTable.ReadString(540393) & StringTable.ReadString(540685) & StringTable.ReadString(540973) &
                StringTable.ReadString(541257) & StringTable.ReadString(541555) & StringTable.ReadString(135409))
        End Sub
    End Class
End Namespace
