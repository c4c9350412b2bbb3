' Builds a version report from string-table entries, a message from DictionaryAddIn and the
' running assembly's version, then puts it on the clipboard as formatted text. The one shared
' method first clears the clipboard. It then assembles the text in four stages, and each stage
' starts with the previous stage's result so the pieces keep their order. Finally it hands the
' finished string to CopyFormattedText.
Namespace App
Partial Friend Class ClipboardReporter

    ''' <summary>
    ''' Takes no arguments and returns nothing; its only visible effect is the clipboard content.
    ''' </summary>
    Public Shared Sub CopyVersionInfoToClipboard()

        ' Clearing comes before any string is read, so if a ReadString call throws, the clipboard
        ' is left empty rather than holding its earlier content.
        Clipboard.Clear()

        ' The version is read from the executing assembly's metadata and printed with all four
        ' parts, e.g. 1.2.0.0. It is not read from any file on disk. Many keys that follow, such
        ' as 362240, repeat, so the same table text appears several times in the report.
        Dim firstPart As String = _
        StringTable.ReadString(127704) & DictionaryAddIn.MessageKey33 & StringTable.ReadString(310982) & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & StringTable.ReadString(127907) & _
        StringTable.ReadString(127946) & _
        StringTable.ReadString(127955) & _
        StringTable.ReadString(128097) & _
        StringTable.ReadString(128589) & _
        StringTable.ReadString(128620) & _
        StringTable.ReadString(129652) & _
        StringTable.ReadString(361986) & _
        StringTable.ReadString(362113) & _
        StringTable.ReadString(362240) & _
        StringTable.ReadString(362240) & _
        StringTable.ReadString(362355) & _
        StringTable.ReadString(362240) & _
        StringTable.ReadString(362482) & _
        StringTable.ReadString(362482) & _
        StringTable.ReadString(362609) & _
        StringTable.ReadString(362736) & _
        StringTable.ReadString(362355) & _
        StringTable.ReadString(362240) & _
        StringTable.ReadString(362240) & _
        StringTable.ReadString(362866) & _
        StringTable.ReadString(362240) & _
        StringTable.ReadString(362991) & _
        StringTable.ReadString(362240) & _
        StringTable.ReadString(362240) & _
        StringTable.ReadString(362240) & _
        StringTable.ReadString(362240) & _
        StringTable.ReadString(362240)

        ' Appends to firstPart. The pieces are joined with no added separators, so any spacing or
        ' line breaks must come from the table entries themselves. Reordering these calls changes
        ' the report's layout.
        Dim secondPart As String = _
        firstPart & StringTable.ReadString(362482) & _
        StringTable.ReadString(362240) & _
        StringTable.ReadString(362240) & _
        StringTable.ReadString(362355) & _
        StringTable.ReadString(362355) & _
        StringTable.ReadString(363118) & _
        StringTable.ReadString(362113) & _
        StringTable.ReadString(362113) & _
        StringTable.ReadString(362113) & _
        StringTable.ReadString(362113) & _
        StringTable.ReadString(363245) & _
        StringTable.ReadString(363372) & _
        StringTable.ReadString(362991) & _
        StringTable.ReadString(363499) & _
        StringTable.ReadString(362113) & _
        StringTable.ReadString(362482) & _
        StringTable.ReadString(362482) & _
        StringTable.ReadString(362482) & _
        StringTable.ReadString(362482) & _
        StringTable.ReadString(362355) & _
        StringTable.ReadString(362240) & _
        StringTable.ReadString(362240) & _
        StringTable.ReadString(362355) & _
        StringTable.ReadString(362482) & _
        StringTable.ReadString(362482)

        ' Third stage, continuing from secondPart in the same way. Key 129652 also appears in the
        ' first stage, so that text occurs twice in the report.
        Dim thirdPart As String = _
        secondPart & StringTable.ReadString(362355) & _
        StringTable.ReadString(362355) & _
        StringTable.ReadString(130777) & _
        StringTable.ReadString(130788) & _
        StringTable.ReadString(129652) & _
        StringTable.ReadString(363624) & _
        StringTable.ReadString(363914) & _
        StringTable.ReadString(364206) & _
        StringTable.ReadString(327370) & _
        StringTable.ReadString(364488) & _
        StringTable.ReadString(364788) & _
        StringTable.ReadString(365064) & _
        StringTable.ReadString(365338) & _
        StringTable.ReadString(365612) & _
        StringTable.ReadString(365890) & _
        StringTable.ReadString(366178) & _
        StringTable.ReadString(366442) & _
        StringTable.ReadString(366722) & _
        StringTable.ReadString(366994) & _
        StringTable.ReadString(367252) & _
        StringTable.ReadString(367524) & _
        StringTable.ReadString(230410) & _
        StringTable.ReadString(367792) & _
        StringTable.ReadString(327920)

        ' The last entries are concatenated directly into the CopyFormattedText argument, so the
        ' complete report is never kept in a variable after this call.
        CopyFormattedText( _
        thirdPart & StringTable.ReadString(368064) & _
        StringTable.ReadString(350292) & _
        StringTable.ReadString(368334) & _
        StringTable.ReadString(368614) & _
        StringTable.ReadString(368894) & _
        StringTable.ReadString(369164) & _
        StringTable.ReadString(369438) & _
        StringTable.ReadString(369712) & _
        StringTable.ReadString(369986) & _
        StringTable.ReadString(370250) & _
        StringTable.ReadString(370516) & _
        StringTable.ReadString(370788) & _
        StringTable.ReadString(371068) & _
        StringTable.ReadString(371338) & _
        StringTable.ReadString(371608) & _
        StringTable.ReadString(371878) & _
        StringTable.ReadString(372148) & _
        StringTable.ReadString(372410) & _
        StringTable.ReadString(372696) & _
        StringTable.ReadString(353970) & _
        StringTable.ReadString(372980) & _
        StringTable.ReadString(373256) & _
        StringTable.ReadString(373540) & _
        StringTable.ReadString(373824) & _
        StringTable.ReadString(374108) & _
        StringTable.ReadString(135409))

    End Sub
End Class
End Namespace
