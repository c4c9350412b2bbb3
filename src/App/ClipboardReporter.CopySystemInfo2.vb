' Builds one block of text and puts it on the clipboard. The text is assembled from entries in
' StringTable, which are looked up by numeric key and joined in a fixed order. It also includes
' the running assembly's version and two message values from DictionaryAddIn. The Importing flag
' and four diagnostic flags on DictionaryAddIn decide which optional segments are added. Once the
' whole string is built in one local variable, it goes to CopyFormattedText in a single call.
' Nothing is written to the clipboard part way through.
Imports System.Reflection

Namespace App
Partial Friend Class ClipboardReporter
    ''' <summary>
    ''' Reads DictionaryAddIn's shared state at the moment of the call and returns nothing. If a
    ''' flag changes while the text is being built, later segments may not match earlier ones.
    ''' </summary>
    Public Shared Sub CopySystemInfo2()
        ' The clipboard is emptied before any text is built. If a later lookup throws, the
        ' clipboard is left empty instead of holding whatever was copied earlier.
        Clipboard.Clear()
        Dim VerInfo As String = StringTable.ReadString(726762) & DictionaryAddIn.MessageKey07 & StringTable.ReadString(726829) & Assembly.GetExecutingAssembly().GetName().Version.ToString() & StringTable.ReadString(127907)
        VerInfo += StringTable.ReadString(127946)
        ' This uses the same pattern as the first line: a fixed entry, then a DictionaryAddIn
        ' message value, then a closing entry.
        VerInfo = VerInfo & StringTable.ReadString(726983) & DictionaryAddIn.MessageKey08 & StringTable.ReadString(727086)
        VerInfo += StringTable.ReadString(128097)
        ' IIf is a function, so it evaluates both of its branches every time. Both entries for the
        ' Importing choice are always read, even though only one is used. IIf returns Object, and
        ' its result is joined here by late-bound string concatenation. Each of the four optional
        ' flags uses an empty literal in its false branch, so it adds text only when set. For
        ' example, with Importing false and only VerboseLog true, the result is entry 135894, then
        ' 128425, then 128440, then 128566.
        VerInfo = VerInfo + StringTable.ReadString(135894) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) _
                          + IIf(DictionaryAddIn.VerboseLog, StringTable.ReadString(128440), "") _
                          + IIf(DictionaryAddIn.BreakOnAllError, StringTable.ReadString(128457), "") _
                          + IIf(DictionaryAddIn.BreakOnNGPError, StringTable.ReadString(128488), "") _
                          + IIf(DictionaryAddIn.DexSQLTrace, StringTable.ReadString(128535), "") _
                          + StringTable.ReadString(128566)
        ' From here the text is built in a fixed order, one entry after another, and the output
        ' follows that order exactly. Some keys are used more than once, such as 154625 and
        ' 408122. Each use appends another copy of that entry.
        VerInfo += StringTable.ReadString(128589)
        VerInfo += StringTable.ReadString(128620)
        VerInfo += StringTable.ReadString(129652)
        VerInfo += StringTable.ReadString(154594)
        VerInfo += StringTable.ReadString(408122)
        VerInfo += StringTable.ReadString(727181)
        VerInfo += StringTable.ReadString(745471)
        VerInfo += StringTable.ReadString(154625)
        VerInfo += StringTable.ReadString(745673)
        VerInfo += StringTable.ReadString(745800)
        VerInfo += StringTable.ReadString(746078)
        VerInfo += StringTable.ReadString(746175)
        VerInfo += StringTable.ReadString(746298)
        VerInfo += StringTable.ReadString(746407)
        VerInfo += StringTable.ReadString(746500)
        VerInfo += StringTable.ReadString(746593)
        VerInfo += StringTable.ReadString(746684)
        VerInfo += StringTable.ReadString(154625)
        VerInfo += StringTable.ReadString(154625)
        VerInfo += StringTable.ReadString(746775)
        VerInfo += StringTable.ReadString(746888)
        VerInfo += StringTable.ReadString(746973)
        ' This block is added only when Importing is set. The same flag chose one of the two
        ' entries in the header earlier, so this block and the header agree in the finished text.
        If DictionaryAddIn.Importing Then
            VerInfo += StringTable.ReadString(747257)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(408122)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(408122)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(408122)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(408122)
            VerInfo += StringTable.ReadString(729083)
            VerInfo += StringTable.ReadString(154625)
            VerInfo += StringTable.ReadString(747350)
        End If
        ' This run is added whatever the flags are. It sits between the two Importing-dependent
        ' blocks, so its place in the output stays the same in both modes.
        VerInfo += StringTable.ReadString(136125)
        VerInfo += StringTable.ReadString(729283)
        VerInfo += StringTable.ReadString(747457)
        VerInfo += StringTable.ReadString(414532)
        VerInfo += StringTable.ReadString(747799)
        VerInfo += StringTable.ReadString(748081)
        VerInfo += StringTable.ReadString(748359)
        VerInfo += StringTable.ReadString(748679)
        VerInfo += StringTable.ReadString(748959)
        VerInfo += StringTable.ReadString(749249)
        VerInfo += StringTable.ReadString(749565)
        VerInfo += StringTable.ReadString(749867)
        VerInfo += StringTable.ReadString(750153)
        VerInfo += StringTable.ReadString(750439)
        VerInfo += StringTable.ReadString(750723)
        VerInfo += StringTable.ReadString(751007)
        VerInfo += StringTable.ReadString(751295)
        VerInfo += StringTable.ReadString(751579)
        VerInfo += StringTable.ReadString(732589)
        VerInfo += StringTable.ReadString(751865)
        ' This second Importing-only block is checked separately from the first. When the flag is
        ' off, both blocks are skipped, and the fixed run above goes straight into the closing
        ' entry.
        If DictionaryAddIn.Importing Then
            VerInfo += StringTable.ReadString(752139)
            VerInfo += StringTable.ReadString(752415)
            VerInfo += StringTable.ReadString(752695)
            VerInfo += StringTable.ReadString(752975)
            VerInfo += StringTable.ReadString(753255)
            VerInfo += StringTable.ReadString(753535)
            VerInfo += StringTable.ReadString(753815)
            VerInfo += StringTable.ReadString(754093)
            VerInfo += StringTable.ReadString(754371)
            VerInfo += StringTable.ReadString(754649)
            VerInfo += StringTable.ReadString(754927)
            VerInfo += StringTable.ReadString(755205)
            VerInfo += StringTable.ReadString(755487)
            VerInfo += StringTable.ReadString(755769)
            VerInfo += StringTable.ReadString(756051)
            VerInfo += StringTable.ReadString(756333)
            VerInfo += StringTable.ReadString(756615)
            VerInfo += StringTable.ReadString(756909)
            VerInfo += StringTable.ReadString(757203)
            VerInfo += StringTable.ReadString(757497)
            VerInfo += StringTable.ReadString(757791)
            VerInfo += StringTable.ReadString(758085)
            VerInfo += StringTable.ReadString(758383)
            VerInfo += StringTable.ReadString(758669)
            VerInfo += StringTable.ReadString(758969)
            VerInfo += StringTable.ReadString(740471)
            VerInfo += StringTable.ReadString(740745)
            VerInfo += StringTable.ReadString(741017)
            VerInfo += StringTable.ReadString(741295)
            VerInfo += StringTable.ReadString(741571)
            VerInfo += StringTable.ReadString(741849)
            VerInfo += StringTable.ReadString(742125)
            VerInfo += StringTable.ReadString(742403)
            VerInfo += StringTable.ReadString(742679)
            VerInfo += StringTable.ReadString(759263)
            VerInfo += StringTable.ReadString(759553)
        End If
        ' The closing entry is added last in every case.
        VerInfo += StringTable.ReadString(135409)
        ' The finished string is handed over in one call to CopyFormattedText, which is called
        ' here without qualification. Any formatting and the actual clipboard write happen there,
        ' not in this method.
        CopyFormattedText(VerInfo)
    End Sub

End Class
End Namespace
