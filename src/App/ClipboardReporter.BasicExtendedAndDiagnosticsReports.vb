' Builds three plain-text reports (basic, extended and diagnostics) and hands each to
' CopyFormattedText for the clipboard. Each method first clears the clipboard. It then joins fixed
' fragments fetched by numeric key from StringTable with the running assembly's version and the
' current DictionaryAddIn flags. All three reports share one status block built from the Importing
' flag and four module flags, and each report ends with fragment 135409. No state is kept between
' calls, so the methods can run in any order.
Namespace App
Partial Friend Class ClipboardReporter


    ''' <summary>
    ''' Builds the shortest report; apart from the version and the DictionaryAddIn flags, its text
    ''' is fixed.
    ''' </summary>
    Public Shared Sub CopyBasicReport()
        Clipboard.Clear()

        Dim sBuild As String = (StringTable.ReadString(671250) & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()) & StringTable.ReadString(127907) & StringTable.ReadString(127946) & StringTable.ReadString(671498)
        sBuild = sBuild & StringTable.ReadString(128097)
        ' IIf is an ordinary function, so both ReadString calls run whatever the flag is; only the
        ' chosen result is appended (128408 when importing, 128425 otherwise).
        sBuild = sBuild & StringTable.ReadString(135894) & IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425))
        ' Each module flag adds its own fragment or nothing. With only ModuleTwoActive set, the
        ' four lines together add just 128457.
        sBuild = sBuild & IIf(DictionaryAddIn.ModuleOneActive, StringTable.ReadString(128440), "")
        sBuild = sBuild & IIf(DictionaryAddIn.ModuleTwoActive, StringTable.ReadString(128457), "")
        sBuild = sBuild & IIf(DictionaryAddIn.ModuleThreeActive, StringTable.ReadString(128488), "")
        sBuild = sBuild & IIf(DictionaryAddIn.ModuleFourActive, StringTable.ReadString(128535), "")
        ' These three fragments close the status block, and they are identical in all three
        ' reports.
        sBuild = sBuild & StringTable.ReadString(128566)
        sBuild = sBuild & StringTable.ReadString(128589)
        sBuild = sBuild & StringTable.ReadString(128620)

        ' Unconditional body text; fragments 136645 and 671941 are each appended more than once,
        ' so the same text repeats at those points.
        sBuild = sBuild & StringTable.ReadString(671712)
        sBuild = sBuild & StringTable.ReadString(129652)
        sBuild = sBuild & StringTable.ReadString(136645)
        sBuild = sBuild & StringTable.ReadString(671777)
        sBuild = sBuild & StringTable.ReadString(136645)
        sBuild = sBuild & StringTable.ReadString(671941)
        sBuild = sBuild & StringTable.ReadString(672097)
        sBuild = sBuild & StringTable.ReadString(672347)
        sBuild = sBuild & StringTable.ReadString(671941)
        sBuild = sBuild & StringTable.ReadString(672613)
        sBuild = sBuild & StringTable.ReadString(672777)
        sBuild = sBuild & StringTable.ReadString(672959)
        sBuild = sBuild & StringTable.ReadString(673113)
        sBuild = sBuild & StringTable.ReadString(136645)


        sBuild = sBuild & StringTable.ReadString(130777)
        sBuild = sBuild & StringTable.ReadString(248365)
        sBuild = sBuild & StringTable.ReadString(673295)
        sBuild = sBuild & StringTable.ReadString(673575)
        sBuild = sBuild & StringTable.ReadString(673853)

        sBuild = sBuild & StringTable.ReadString(674127)
        sBuild = sBuild & StringTable.ReadString(674399)
        sBuild = sBuild & StringTable.ReadString(674687)
        sBuild = sBuild & StringTable.ReadString(674983)
        sBuild = sBuild & StringTable.ReadString(675287)

        sBuild = sBuild & StringTable.ReadString(675569)
        sBuild = sBuild & StringTable.ReadString(675841)
        sBuild = sBuild & StringTable.ReadString(676119)
        sBuild = sBuild & StringTable.ReadString(676393)

        ' The closing fragment that all three reports share.
        sBuild = sBuild & StringTable.ReadString(135409)

        ' The report reaches the clipboard only through this call; the Clear above leaves it empty
        ' until then.
        CopyFormattedText(sBuild)

    End Sub

    ''' <summary>
    ''' Starts with the same status block as the basic report but uses its own header fragments and
    ''' body.
    ''' </summary>
    Public Shared Sub CopyExtendedReport()
        Clipboard.Clear()

        ' The header differs from the basic report's (676673 and 676933 instead of 671250 and
        ' 671498) but keeps the version between them.
        Dim sBuild As String = StringTable.ReadString(676673) & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & StringTable.ReadString(127907)
        sBuild += StringTable.ReadString(127946) + StringTable.ReadString(676933)
        sBuild += StringTable.ReadString(128097)

        sBuild += StringTable.ReadString(135894) & IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425))
        sBuild += IIf(DictionaryAddIn.ModuleOneActive, StringTable.ReadString(128440), "")
        sBuild += IIf(DictionaryAddIn.ModuleTwoActive, StringTable.ReadString(128457), "")
        sBuild += IIf(DictionaryAddIn.ModuleThreeActive, StringTable.ReadString(128488), "")
        sBuild += IIf(DictionaryAddIn.ModuleFourActive, StringTable.ReadString(128535), "")
        sBuild += StringTable.ReadString(128566)
        sBuild += StringTable.ReadString(128589)
        sBuild += StringTable.ReadString(128620)
        ' Fragment 650349 follows the status block only in this report.
        sBuild += StringTable.ReadString(650349)

        sBuild += StringTable.ReadString(136125)
        sBuild += StringTable.ReadString(677175)
        sBuild += StringTable.ReadString(677493)
        sBuild += StringTable.ReadString(677809)
        sBuild += StringTable.ReadString(678119)
        sBuild += StringTable.ReadString(678413)
        sBuild += StringTable.ReadString(678695)
        sBuild += StringTable.ReadString(678973)
        sBuild += StringTable.ReadString(679269)

        ' This block depends on the same Importing flag that chose the status text, so a
        ' non-importing report skips all twelve fragments below.
        If (DictionaryAddIn.Importing) Then

            sBuild += StringTable.ReadString(679575)
            sBuild += StringTable.ReadString(679873)
            sBuild += StringTable.ReadString(680165)

            sBuild += StringTable.ReadString(262878)

            sBuild += StringTable.ReadString(680455)
            sBuild += StringTable.ReadString(680741)
            sBuild += StringTable.ReadString(681041)
            sBuild += StringTable.ReadString(681377)
            sBuild += StringTable.ReadString(681699)
            sBuild += StringTable.ReadString(682011)
            sBuild += StringTable.ReadString(633244)
            sBuild += StringTable.ReadString(682323)
            sBuild += StringTable.ReadString(682691)

        End If

        ' The same closing fragment the other reports use, appended whether or not the importing
        ' block ran.
        sBuild += StringTable.ReadString(135409)
        CopyFormattedText(sBuild)
    End Sub

    ''' <summary>
    ''' Unlike the other two, this report puts DictionaryAddIn.MessageKey46 ahead of the version in
    ''' its header.
    ''' </summary>
    Public Shared Sub CopyDiagnosticsReport()
        Clipboard.Clear()

        Dim sBuild As String = ""


        ' MessageKey46 sits between fragments 127704 and 458775; the version and header fragments
        ' follow in the same order as in the basic report.
        sBuild = sBuild & StringTable.ReadString(127704) & DictionaryAddIn.MessageKey46 & StringTable.ReadString(458775) & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & StringTable.ReadString(127907) & StringTable.ReadString(127946) & StringTable.ReadString(682985)
        sBuild = sBuild & StringTable.ReadString(128097)
        ' Fragment 683149 comes before the shared status block only in this report.
        sBuild = sBuild & StringTable.ReadString(683149)
        sBuild = sBuild & StringTable.ReadString(135894) & IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425))
        sBuild = sBuild & IIf(DictionaryAddIn.ModuleOneActive, StringTable.ReadString(128440), "")
        sBuild = sBuild & IIf(DictionaryAddIn.ModuleTwoActive, StringTable.ReadString(128457), "")
        sBuild = sBuild & IIf(DictionaryAddIn.ModuleThreeActive, StringTable.ReadString(128488), "")
        sBuild = sBuild & IIf(DictionaryAddIn.ModuleFourActive, StringTable.ReadString(128535), "")
        sBuild = sBuild & StringTable.ReadString(128566)
        sBuild = sBuild & StringTable.ReadString(128589)
        sBuild = sBuild & StringTable.ReadString(128620)


        ' Fixed body; 135977 is appended four times, so its text appears four times in the output.
        sBuild = sBuild & StringTable.ReadString(129652)
        sBuild = sBuild & StringTable.ReadString(135977)
        sBuild = sBuild & StringTable.ReadString(154625)
        sBuild = sBuild & StringTable.ReadString(451492)
        sBuild = sBuild & StringTable.ReadString(135977)
        sBuild = sBuild & StringTable.ReadString(135977)
        sBuild = sBuild & StringTable.ReadString(135977)
        sBuild = sBuild & StringTable.ReadString(136125)
        sBuild = sBuild & StringTable.ReadString(258790)
        sBuild = sBuild & StringTable.ReadString(453721)
        sBuild = sBuild & StringTable.ReadString(683309)
        sBuild = sBuild & StringTable.ReadString(683601)
        sBuild = sBuild & StringTable.ReadString(683881)
        sBuild = sBuild & StringTable.ReadString(684161)
        sBuild = sBuild & StringTable.ReadString(462343)
        sBuild = sBuild & StringTable.ReadString(684437)

        sBuild = sBuild & StringTable.ReadString(135409)

        ' The string goes out through the same CopyFormattedText path as the other two reports.
        CopyFormattedText(sBuild)

    End Sub

End Class
End Namespace
