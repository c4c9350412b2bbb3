' Builds long report texts and places them on the clipboard. Each report is assembled by
' concatenating entries fetched by number from StringTable with a few live values: the executing
' assembly's version, the product title and the on/off flags of DictionaryAddIn. Both report
' methods clear the clipboard first, build their text, then hand it to CopyFormattedText.
' CopyFormattedText wraps the text between a header, a description and a trailer, fills the header
' with byte offsets, and writes the result in one of two clipboard formats chosen by
' DictionaryAddIn.ClipboardMode. The class holds no state of its own, so the methods can be called
' in any order.
Imports System.Text

Namespace App
''' <summary>
''' Holds only shared methods, so callers never create an instance; everything it reads comes from
''' StringTable and the shared members of DictionaryAddIn.
''' </summary>
Friend Class ClipboardReporter
    '####################################################################################################################
    Public Shared Sub CopySystemInfo()
        ' The clipboard is emptied before anything is built, so if a later step throws, the
        ' clipboard stays empty rather than keeping its old contents.
        Clipboard.Clear()
        ' IIf evaluates both of its branches and returns Object, so each flag test still reads
        ' both table entries, and CStr turns the combined value back into a String. A disabled
        ' module adds an empty string, so the report simply has no entry for it. Only Importing
        ' picks between two different entries; the four module flags only add or omit one.
        Dim mk As String = CStr(StringTable.ReadString(127704) + DictionaryAddIn.ProductTitle + StringTable.ReadString(310982) + System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString +
                StringTable.ReadString(127907) +
                StringTable.ReadString(127946) +
                StringTable.ReadString(127955) +
                StringTable.ReadString(128097) +
                StringTable.ReadString(135894) +
                IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) +
                IIf(DictionaryAddIn.FirstModuleEnabled, StringTable.ReadString(128440), "") +
                IIf(DictionaryAddIn.SecondModuleEnabled, StringTable.ReadString(128457), "") +
                IIf(DictionaryAddIn.ThirdModuleEnabled, StringTable.ReadString(128488), "") +
                IIf(DictionaryAddIn.FourthModuleEnabled, StringTable.ReadString(128535), "") +
                StringTable.ReadString(128566)) +
                StringTable.ReadString(128589) +
                StringTable.ReadString(128620) +
                StringTable.ReadString(129652) +
                StringTable.ReadString(136162) +
                StringTable.ReadString(151854) +
                StringTable.ReadString(759853) +
                StringTable.ReadString(151854) +
                StringTable.ReadString(136645)

        ' The text is built in stages (mk, bk, fk, then the final argument). Each stage appends
        ' further table entries to the previous one, and some entries such as 151854 and 136645
        ' are appended repeatedly. The order of the ReadString calls is the order the pieces
        ' appear in the copied text.
        Dim bk As String = mk + StringTable.ReadString(760039) +
                            StringTable.ReadString(760289) +
                            StringTable.ReadString(760679) +
                            StringTable.ReadString(760879) +
                            StringTable.ReadString(761093) +
                            StringTable.ReadString(761315) +
                            StringTable.ReadString(761523) +
                            StringTable.ReadString(761733) +
                            StringTable.ReadString(761943) +
                            StringTable.ReadString(762151) +
                            StringTable.ReadString(762359) +
                            StringTable.ReadString(136645) +
                            StringTable.ReadString(136645) +
                            StringTable.ReadString(136645) +
                            StringTable.ReadString(136645) +
                            StringTable.ReadString(762505) +
                            StringTable.ReadString(136645) +
                            StringTable.ReadString(762709) +
                            StringTable.ReadString(762929) +
                            StringTable.ReadString(151854) +
                            StringTable.ReadString(136645) +
                            StringTable.ReadString(151854) +
                            StringTable.ReadString(136645) +
                            StringTable.ReadString(151854) +
                            StringTable.ReadString(136645) +
                            StringTable.ReadString(151854) +
                            StringTable.ReadString(136645)
        ' Continues the same text. Some entries here (for example 729283, 764081 and 765753) are
        ' also used by CopyBriefReport, so editing one of those table entries changes both
        ' reports.
        Dim fk As String = bk +
                        StringTable.ReadString(151854) +
                        StringTable.ReadString(136645) +
                        StringTable.ReadString(763141) +
                        StringTable.ReadString(763343) +
                        StringTable.ReadString(151854) +
                        StringTable.ReadString(136645) +
                        StringTable.ReadString(763575) +
                        StringTable.ReadString(130777) +
                        StringTable.ReadString(130788) +
                        StringTable.ReadString(129652) +
                        StringTable.ReadString(729283) +
                        StringTable.ReadString(747457) +
                        StringTable.ReadString(414532) +
                        StringTable.ReadString(763801) +
                        StringTable.ReadString(764081) +
                        StringTable.ReadString(764357) +
                        StringTable.ReadString(764619) +
                        StringTable.ReadString(764895) +
                        StringTable.ReadString(748959) +
                        StringTable.ReadString(765171) +
                        StringTable.ReadString(765469) +
                        StringTable.ReadString(749867) +
                        StringTable.ReadString(750153) +
                        StringTable.ReadString(750439) +
                        StringTable.ReadString(750723)

        ' The finished text goes straight to CopyFormattedText, which adds the header and trailer.
        ' Nothing is returned, and a failure inside that call is not reported back here.
        CopyFormattedText(fk +
                            StringTable.ReadString(765753) +
                            StringTable.ReadString(766019) +
                            StringTable.ReadString(766297) +
                            StringTable.ReadString(766571) +
                            StringTable.ReadString(766837) +
                            StringTable.ReadString(767127) +
                            StringTable.ReadString(767389) +
                            StringTable.ReadString(767657) +
                            StringTable.ReadString(767953) +
                            StringTable.ReadString(768241) +
                            StringTable.ReadString(740471) +
                            StringTable.ReadString(740745) +
                            StringTable.ReadString(741017) +
                            StringTable.ReadString(741295) +
                            StringTable.ReadString(741571) +
                            StringTable.ReadString(741849) +
                            StringTable.ReadString(742125) +
                            StringTable.ReadString(742403) +
                            StringTable.ReadString(768539) +
                            StringTable.ReadString(768819) +
                            StringTable.ReadString(769097) +
                            StringTable.ReadString(769413) +
                            StringTable.ReadString(769679) +
                            StringTable.ReadString(769945) +
                            StringTable.ReadString(135409))
    End Sub

    ''' <summary>
    ''' A shorter variant of CopySystemInfo. It follows the same clear, build and copy sequence, but
    ''' its opening entry leads directly into the assembly version without the product title.
    ''' </summary>
    Public Shared Sub CopyBriefReport()
        Clipboard.Clear()
        ' The flag-dependent middle section is the same as in CopySystemInfo. Only the opening
        ' entry and the third fixed entry (770505 instead of 127955) differ, so changes to the
        ' flag handling must be made in both methods.
        Dim dk As String = CStr(StringTable.ReadString(770247) + System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString +
                    StringTable.ReadString(127907) +
                    StringTable.ReadString(127946) +
                    StringTable.ReadString(770505) +
                    StringTable.ReadString(128097) +
                    StringTable.ReadString(135894) +
                    IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) +
                    IIf(DictionaryAddIn.FirstModuleEnabled, StringTable.ReadString(128440), "") +
                    IIf(DictionaryAddIn.SecondModuleEnabled, StringTable.ReadString(128457), "") +
                    IIf(DictionaryAddIn.ThirdModuleEnabled, StringTable.ReadString(128488), "") +
                    IIf(DictionaryAddIn.FourthModuleEnabled, StringTable.ReadString(128535), "") +
                    StringTable.ReadString(128566)) +
                    StringTable.ReadString(128589) +
                    StringTable.ReadString(128620) +
                    StringTable.ReadString(129652) +
                    StringTable.ReadString(154594) +
                    StringTable.ReadString(154594) +
                    StringTable.ReadString(770691) +
                    StringTable.ReadString(770833) +
                    StringTable.ReadString(408122) +
                    StringTable.ReadString(154625) +
                    StringTable.ReadString(154625) +
                    StringTable.ReadString(771151) +
                    StringTable.ReadString(154625) +
                    StringTable.ReadString(771679) +
                    StringTable.ReadString(154625)

        ' Appends the rest of the brief report and copies it; entry 135409 ends both reports.
        CopyFormattedText(dk +
                            StringTable.ReadString(154625) +
                            StringTable.ReadString(154625) +
                            StringTable.ReadString(154625) +
                            StringTable.ReadString(154625) +
                            StringTable.ReadString(772175) +
                            StringTable.ReadString(772288) +
                            StringTable.ReadString(772428) +
                            StringTable.ReadString(408122) +
                            StringTable.ReadString(772428) +
                            StringTable.ReadString(408122) +
                            StringTable.ReadString(408122) +
                            StringTable.ReadString(154625) +
                            StringTable.ReadString(136125) +
                            StringTable.ReadString(226184) +
                            StringTable.ReadString(729283) +
                            StringTable.ReadString(772457) +
                            StringTable.ReadString(772735) +
                            StringTable.ReadString(773007) +
                            StringTable.ReadString(773365) +
                            StringTable.ReadString(773655) +
                            StringTable.ReadString(773941) +
                            StringTable.ReadString(774237) +
                            StringTable.ReadString(764081) +
                            StringTable.ReadString(774513) +
                            StringTable.ReadString(774807) +
                            StringTable.ReadString(775103) +
                            StringTable.ReadString(775365) +
                            StringTable.ReadString(775633) +
                            StringTable.ReadString(775903) +
                            StringTable.ReadString(776169) +
                            StringTable.ReadString(776461) +
                            StringTable.ReadString(776727) +
                            StringTable.ReadString(765753) +
                            StringTable.ReadString(776991) +
                            StringTable.ReadString(769413) +
                            StringTable.ReadString(777287) +
                            StringTable.ReadString(135409))
    End Sub
    '##################################################################################################################################
    Public Shared Sub CopyFormattedText(text As String)
        ' Every exception in this method is caught and discarded, so callers get no signal when
        ' building the text or writing to the clipboard fails.
        Try
            Dim UTF8Encoder As Encoding
            ' All lengths below are UTF-8 byte counts, not character counts. For example, "é"
            ' counts as 2 bytes but only 1 character, so the offsets are byte positions in the
            ' encoded output.
            UTF8Encoder = Encoding.UTF8
            Dim Fmt As String = StringTable.ReadString(777559)
            ' The encoding's WebName is placed inside the description, so the description names
            ' the same encoding that is used for the byte counts.
            Dim Description As String = StringTable.ReadString(777771) + UTF8Encoder.WebName + StringTable.ReadString(777925)
            Dim Version As String = StringTable.ReadString(778008)
            '
            Dim Header As String = String.Format(Fmt, 0, 0, 0, 0)
            Dim hdrlen As Integer = UTF8Encoder.GetByteCount(Header)
            Dim deslen As Integer = UTF8Encoder.GetByteCount(Description)
            Dim htmllen As Integer = UTF8Encoder.GetByteCount(text)
            Dim verlen As Integer = UTF8Encoder.GetByteCount(Version)
            ' The four arguments are byte offsets into Header + Description + text + Version. The
            ' first is where the description starts, the second is the total length, the third is
            ' where the text starts and the fourth is where it ends. With a 100-byte header,
            ' 50-byte description, 400-byte text and 20-byte version, the values passed are 100,
            ' 570, 150 and 550. If any part is added or reordered, these sums must change to
            ' match.
            Dim OutString As String = String.Format(Fmt, hdrlen,
                                  hdrlen + deslen + htmllen + verlen,
                                  hdrlen + deslen,
                                  hdrlen + deslen + htmllen) + Description + text + Version
            ' ClipboardMode is compared with a fixed table entry. An exact match stores the string
            ' as plain text; any other value, including an empty one, takes the Unicode text
            ' branch.
            If DictionaryAddIn.ClipboardMode = StringTable.ReadString(778085) Then
                ' SetText with TextDataFormat.Text stores the string as plain text; the header is
                ' kept as ordinary characters inside that string.
                Clipboard.SetText(OutString, TextDataFormat.Text)
            Else
                ' SetData with DataFormats.UnicodeText stores the same combined string under the
                ' Unicode text format; its content is identical to the other branch.
                Clipboard.SetData(DataFormats.UnicodeText, OutString)
            End If
        Catch ex As Exception

        End Try

    End Sub


End Class
End Namespace
