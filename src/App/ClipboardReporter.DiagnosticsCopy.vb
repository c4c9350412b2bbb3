' Builds a plain-text diagnostics report and hands it to CopyFormattedText after emptying the
' clipboard. Almost all of the text comes from StringTable entries looked up by numeric key and
' appended in a fixed order. The assembly version and the DictionaryAddIn flags are the only live
' values in the report. When DictionaryAddIn.Importing is set, two further groups of entries are
' added.
Namespace App
    Partial Friend Class ClipboardReporter

        ''' <summary>
        ''' Shared and parameterless, so any caller can run it; the report is rebuilt from scratch
        ''' on each call and nothing is cached between calls.
        ''' </summary>
        Public Shared Sub CopyDiagnosticsToClipboard()

            ' Clipboard calls in Windows Forms need an STA thread, so a call from a worker thread
            ' fails here before any text is built.
            System.Windows.Forms.Clipboard.Clear()

            Dim msg As String

            msg = StringTable.ReadString(580185) + System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString + StringTable.ReadString(127907)
            msg += StringTable.ReadString(127946)
            msg += StringTable.ReadString(580433)
            msg += StringTable.ReadString(128097)
            ' IIf evaluates both branches, so both ReadString calls run whatever the flag holds.
            ' The language flags are tested independently rather than as alternatives. With
            ' Importing, bIsSpanish and bIsPolish all true, the line adds entry 135894, entry
            ' 128408, the Spanish and Polish entries, then entry 128566. With no language flag
            ' set, only the two outer entries and the Importing result appear.
            msg = msg + StringTable.ReadString(135894) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) + _
            IIf(DictionaryAddIn.bIsPortuguese, StringTable.ReadString(128440), "") + IIf(DictionaryAddIn.bIsSpanish, StringTable.ReadString(128457), "") + IIf(DictionaryAddIn.bIsPolish, StringTable.ReadString(128488), "") + _
            IIf(DictionaryAddIn.bIsRussian, StringTable.ReadString(128535), "") + StringTable.ReadString(128566)
            msg += StringTable.ReadString(128589)
            msg += StringTable.ReadString(128620)
            msg += StringTable.ReadString(129652)

            msg += StringTable.ReadString(580611)
            ' The same key is appended three times in a row and again below. Reordering or
            ' deduplicating these lines changes the report's text.
            msg += StringTable.ReadString(554351)
            msg += StringTable.ReadString(554351)
            msg += StringTable.ReadString(554351)
            msg += StringTable.ReadString(554537)
            msg += StringTable.ReadString(554723)
            msg += StringTable.ReadString(554909)
            msg += StringTable.ReadString(555095)
            msg += StringTable.ReadString(554351)

            ' This block runs only while importing; it reuses keys 580869 and 555095, so its
            ' layout depends on those shared entries.
            If DictionaryAddIn.Importing Then
                msg += StringTable.ReadString(580869)
                msg += StringTable.ReadString(555095)
                msg += StringTable.ReadString(580869)
                msg += StringTable.ReadString(581105)
                msg += StringTable.ReadString(581277)
                msg += StringTable.ReadString(581368)
                msg += StringTable.ReadString(581546)
                msg += StringTable.ReadString(581890)
                msg += StringTable.ReadString(582224)
            End If

            ' From here to the next check, the entries are added on every call, whether or not an
            ' import is under way.
            msg += StringTable.ReadString(136125)
            msg += StringTable.ReadString(582460)
            msg += StringTable.ReadString(582816)
            msg += StringTable.ReadString(583178)
            msg += StringTable.ReadString(583466)
            msg += StringTable.ReadString(583744)
            msg += StringTable.ReadString(584022)
            msg += StringTable.ReadString(584300)
            msg += StringTable.ReadString(584568)
            msg += StringTable.ReadString(584838)
            msg += StringTable.ReadString(585114)
            msg += StringTable.ReadString(585388)
            msg += StringTable.ReadString(585664)
            msg += StringTable.ReadString(585952)
            msg += StringTable.ReadString(586240)
            msg += StringTable.ReadString(586514)
            ' Second import-only group. Its keys are appended in the order written, not in numeric
            ' order; from 437326 onward they drop to a lower range and later return to the higher
            ' range.
            If DictionaryAddIn.Importing Then
                msg += StringTable.ReadString(586794)
                msg += StringTable.ReadString(587084)
                msg += StringTable.ReadString(587374)
                msg += StringTable.ReadString(587676)
                msg += StringTable.ReadString(587996)
                msg += StringTable.ReadString(588286)
                msg += StringTable.ReadString(588584)
                msg += StringTable.ReadString(588894)
                msg += StringTable.ReadString(589180)
                msg += StringTable.ReadString(589464)
                msg += StringTable.ReadString(437326)
                msg += StringTable.ReadString(437614)
                msg += StringTable.ReadString(437906)
                msg += StringTable.ReadString(438188)
                msg += StringTable.ReadString(438458)
                msg += StringTable.ReadString(589748)
                msg += StringTable.ReadString(590048)
                msg += StringTable.ReadString(438734)
                msg += StringTable.ReadString(439034)
                msg += StringTable.ReadString(439328)
                msg += StringTable.ReadString(439622)
                msg += StringTable.ReadString(439914)
                msg += StringTable.ReadString(590348)
                msg += StringTable.ReadString(590642)
                msg += StringTable.ReadString(590934)
                msg += StringTable.ReadString(591218)
                msg += StringTable.ReadString(591504)
                msg += StringTable.ReadString(591804)
                msg += StringTable.ReadString(592102)
                msg += StringTable.ReadString(592398)
                msg += StringTable.ReadString(592692)
                msg += StringTable.ReadString(593000)
                msg += StringTable.ReadString(593308)
                msg += StringTable.ReadString(593624)
                msg += StringTable.ReadString(593958)
                msg += StringTable.ReadString(594252)
                msg += StringTable.ReadString(594576)
                msg += StringTable.ReadString(594886)
                msg += StringTable.ReadString(595188)
                msg += StringTable.ReadString(595490)
                msg += StringTable.ReadString(595784)
                msg += StringTable.ReadString(596078)
                msg += StringTable.ReadString(596372)
                msg += StringTable.ReadString(596666)
                msg += StringTable.ReadString(596968)
                msg += StringTable.ReadString(597270)
                msg += StringTable.ReadString(597560)
                msg += StringTable.ReadString(597880)
                msg += StringTable.ReadString(598178)
                msg += StringTable.ReadString(598484)
                msg += StringTable.ReadString(598784)
                msg += StringTable.ReadString(599084)
            End If

            ' Closing entry, appended last on every path.
            msg += StringTable.ReadString(135409)

            ' Only the finished string is passed on; the report reaches the clipboard only through
            ' CopyFormattedText.
            CopyFormattedText(msg)

        End Sub

    End Class
End Namespace
