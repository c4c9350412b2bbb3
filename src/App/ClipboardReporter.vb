' Builds two report strings by joining fragments read from StringTable by numeric key, the running
' assembly's version and the on/off flags held by DictionaryAddIn, then passes each finished
' string to CopyFormattedText. Each public method clears the clipboard first and builds its whole
' text in one pass, so nothing is copied until concatenation ends. The colour and cell-style
' constants are markup pieces for building table cells.
Namespace App
Partial Friend Class ClipboardReporter
    ''' <summary>
    ''' Colour values are six-digit hex strings in the form a CSS background expects, suited to
    ''' follow ColoredCellStyle.
    ''' </summary>
    Public Const GreenShade = "#D8F6CE"
    Public Const BlueShade = "#BDD7EE"
    Public Const YellowShade = "#FFFFCC"
    ''' <summary>
    ''' The fragment stops inside the style attribute right after "background:", so whatever comes
    ''' next must supply a colour such as GreenShade and then close the quote and the tag.
    ''' </summary>
    Private Const ColoredCellStyle = "<td width=151 style='border:solid windowtext 1.0pt;background:"
    ''' <summary>
    ''' Unlike ColoredCellStyle, this is a complete opening cell tag with no border, centred and
    ''' very small text.
    ''' </summary>
    Private Const CenteredCellStyle = "<td style='text-align: center;font-size: xx-small;' width=151>"

    ''' <summary>
    ''' Copies the longer report: clipboard cleared, text assembled, then handed over in one call.
    ''' </summary>
    Public Shared Sub CopyReport()

        ' Clearing first means the earlier clipboard content is gone even if building the text or
        ' copying it later throws.
        Clipboard.Clear()
        ' Fragment order is the output order, and a repeated key such as 130475 adds the same text
        ' again each time, so changing a count changes the output. IIf evaluates both branches, so
        ' both keys of each pair are read whatever the flag. With Importing True and only
        ' IncludeOption2 set, the flag part is fragment 128408 followed by 128457; with Importing
        ' False and no options set, it is just 128425. The version is the usual four-part
        ' major.minor.build.revision string.
        CopyFormattedText(CStr(StringTable.ReadString(127704) + DictionaryAddIn.MessageKey11 + StringTable.ReadString(127771) + Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString + StringTable.ReadString(127907) + StringTable.ReadString(127946) + StringTable.ReadString(127955) + StringTable.ReadString(128097) + StringTable.ReadString(128333) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) + IIf(DictionaryAddIn.IncludeOption1, StringTable.ReadString(128440), "") + IIf(DictionaryAddIn.IncludeOption2, StringTable.ReadString(128457), "") + IIf(DictionaryAddIn.IncludeOption3, StringTable.ReadString(128488), "") + IIf(DictionaryAddIn.IncludeOption4, StringTable.ReadString(128535), "") + StringTable.ReadString(128566)) + StringTable.ReadString(128589) + StringTable.ReadString(128620) + StringTable.ReadString(129652) + StringTable.ReadString(129661) + StringTable.ReadString(130075) + StringTable.ReadString(130223) + StringTable.ReadString(130475) + StringTable.ReadString(130475) + StringTable.ReadString(130475) + StringTable.ReadString(130475) + StringTable.ReadString(130475) + StringTable.ReadString(130475) + StringTable.ReadString(130475) + StringTable.ReadString(130475) + StringTable.ReadString(130625) + StringTable.ReadString(130475) + StringTable.ReadString(130625) + StringTable.ReadString(130625) + StringTable.ReadString(130625) + StringTable.ReadString(130777) + StringTable.ReadString(130788) + StringTable.ReadString(129652) + StringTable.ReadString(130867) + StringTable.ReadString(131213) + StringTable.ReadString(131571) + StringTable.ReadString(131841) + StringTable.ReadString(132115) + StringTable.ReadString(132393) + StringTable.ReadString(132661) + StringTable.ReadString(132917) + StringTable.ReadString(133173) + StringTable.ReadString(133435) + StringTable.ReadString(133721) + StringTable.ReadString(134007) + StringTable.ReadString(134293) + StringTable.ReadString(134573) + StringTable.ReadString(134853) + StringTable.ReadString(135131) + StringTable.ReadString(135409))
    End Sub

    ''' <summary>
    ''' Copies the summary report, which uses a header partly shared with CopyReport and ends with
    ''' the same closing fragment, 135409.
    ''' </summary>
    Public Shared Sub CopySummaryReport()
        Clipboard.Clear()
        ' The Importing and option block appears twice, so each set flag adds its fragment in two
        ' places. Only the first block is inside CStr; IIf returns Object, so the second block is
        ' joined through late-bound conversion.
        Dim headerText As String = CStr(StringTable.ReadString(135450) + Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString + StringTable.ReadString(127907) + StringTable.ReadString(127946) + StringTable.ReadString(135676) + StringTable.ReadString(128097) + StringTable.ReadString(135846) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) + IIf(DictionaryAddIn.IncludeOption1, StringTable.ReadString(128440), "") + IIf(DictionaryAddIn.IncludeOption2, StringTable.ReadString(128457), "") + IIf(DictionaryAddIn.IncludeOption3, StringTable.ReadString(128488), "") + IIf(DictionaryAddIn.IncludeOption4, StringTable.ReadString(128535), "") + StringTable.ReadString(135873)) + StringTable.ReadString(135894) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) + IIf(DictionaryAddIn.IncludeOption1, StringTable.ReadString(128440), "") + IIf(DictionaryAddIn.IncludeOption2, StringTable.ReadString(128457), "") + IIf(DictionaryAddIn.IncludeOption3, StringTable.ReadString(128488), "") + IIf(DictionaryAddIn.IncludeOption4, StringTable.ReadString(128535), "") + StringTable.ReadString(128566)
        ' Each stage adds to the one before, so headerText, bodyText and tableText are
        ' successively longer prefixes of the final text.
        Dim bodyText As String = headerText + StringTable.ReadString(128589) + StringTable.ReadString(128620) + StringTable.ReadString(135977) + StringTable.ReadString(136125) + StringTable.ReadString(136162) + StringTable.ReadString(136310) + StringTable.ReadString(136162) + StringTable.ReadString(136349) + StringTable.ReadString(136349) + StringTable.ReadString(136497) + StringTable.ReadString(130075) + StringTable.ReadString(136162) + StringTable.ReadString(136162) + StringTable.ReadString(136645) + StringTable.ReadString(136645) + StringTable.ReadString(136781) + StringTable.ReadString(136987) + StringTable.ReadString(137241) + StringTable.ReadString(136645) + StringTable.ReadString(136645) + StringTable.ReadString(136645) + StringTable.ReadString(136645) + StringTable.ReadString(136645) + StringTable.ReadString(136645) + StringTable.ReadString(136645) + StringTable.ReadString(137707)
        Dim tableText As String = bodyText + StringTable.ReadString(137855) + StringTable.ReadString(137855) + StringTable.ReadString(136645) + StringTable.ReadString(137707) + StringTable.ReadString(136645) + StringTable.ReadString(136645) + StringTable.ReadString(136162) + StringTable.ReadString(136497) + StringTable.ReadString(136645) + StringTable.ReadString(136162) + StringTable.ReadString(136162) + StringTable.ReadString(136125) + StringTable.ReadString(138003) + StringTable.ReadString(138345) + StringTable.ReadString(138621) + StringTable.ReadString(138887) + StringTable.ReadString(139247) + StringTable.ReadString(139533) + StringTable.ReadString(139809) + StringTable.ReadString(140079) + StringTable.ReadString(140433) + StringTable.ReadString(140701) + StringTable.ReadString(141059) + StringTable.ReadString(141337)

        ' The last group of fragments is appended to tableText and the whole string is passed to
        ' CopyFormattedText in one call.
        CopyFormattedText(tableText + StringTable.ReadString(141603) + StringTable.ReadString(141873) + StringTable.ReadString(142145) + StringTable.ReadString(142407) + StringTable.ReadString(142689) + StringTable.ReadString(142983) + StringTable.ReadString(143259) + StringTable.ReadString(143535) + StringTable.ReadString(143823) + StringTable.ReadString(144097) + StringTable.ReadString(144379) + StringTable.ReadString(144651) + StringTable.ReadString(144921) + StringTable.ReadString(145193) + StringTable.ReadString(145457) + StringTable.ReadString(145723) + StringTable.ReadString(145993) + StringTable.ReadString(146279) + StringTable.ReadString(146547) + StringTable.ReadString(146819) + StringTable.ReadString(147071) + StringTable.ReadString(135409))
    End Sub


End Class
End Namespace
