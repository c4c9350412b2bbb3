Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge

Namespace App
    Partial Friend Class ClickHandlers

        Public Shared Sub PasteManualPayments(sender As Object, e As EventArgs)
            Dim cmd As New SqlCommand
            Dim sSQL As String = ""
            Dim dt As New DataTable()
            Dim dtStart As Date = Now

            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
            ElseIf Not LookupHandlers.PasteClipboardIntoTable(dt) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1700205), StringTable.ReadString(1700461), 0, 4, 16) = 6 Then
                    ClipboardReporter.CopyShortReport3()
                End If
            Else
                Dim dtCheck As Date = Now
                If DictionaryAddIn.HasErrors Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                ElseIf DictionaryAddIn.IsProcessing Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                ElseIf CType(DictionaryAddIn.PaymentWindow, WindowProxy).IsChanged Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(1700520), StringTable.ReadString(1822320), 0, 16, "", Color.Gold, StringTable.ReadString(12546))
                Else
                    Dim sHeader, sColHeader, sLastKey1, sLastKey2, sValue As String
                    Dim aColumns(35) As String
                    Dim aLengths(35) As Integer
                    Dim aTypes(35) As String

                    aColumns(0) = StringTable.ReadString(787492)
                    aColumns(1) = StringTable.ReadString(1822363)
                    aColumns(2) = StringTable.ReadString(787192)
                    aColumns(3) = StringTable.ReadString(787392)
                    aColumns(4) = StringTable.ReadString(1319342)
                    aColumns(5) = StringTable.ReadString(1154591)
                    aColumns(6) = StringTable.ReadString(1700648)
                    aColumns(7) = StringTable.ReadString(1822380)
                    aColumns(8) = StringTable.ReadString(1700852)
                    aColumns(9) = StringTable.ReadString(787761)
                    aColumns(10) = StringTable.ReadString(787024)
                    aColumns(11) = StringTable.ReadString(1392342)
                    aColumns(12) = StringTable.ReadString(1320041)
                    aColumns(13) = StringTable.ReadString(1320058)
                    aColumns(14) = StringTable.ReadString(916379)
                    aColumns(15) = StringTable.ReadString(1320075)
                    aColumns(16) = StringTable.ReadString(1320092)
                    aColumns(17) = StringTable.ReadString(1320109)
                    aColumns(18) = StringTable.ReadString(1822397)
                    aColumns(19) = StringTable.ReadString(1320143)
                    aColumns(20) = StringTable.ReadString(1320160)
                    aColumns(21) = StringTable.ReadString(1320177)
                    aColumns(22) = StringTable.ReadString(1320194)
                    aColumns(23) = StringTable.ReadString(1320211)
                    aColumns(24) = StringTable.ReadString(1320228)
                    aColumns(25) = StringTable.ReadString(1320245)
                    aColumns(26) = StringTable.ReadString(1700973)
                    aColumns(27) = StringTable.ReadString(1319950)
                    aColumns(28) = StringTable.ReadString(1319982)
                    aColumns(29) = StringTable.ReadString(1320290)
                    aColumns(30) = StringTable.ReadString(916354)
                    aColumns(31) = StringTable.ReadString(888720)
                    aColumns(32) = StringTable.ReadString(888739)
                    aColumns(33) = StringTable.ReadString(888758)
                    aColumns(34) = StringTable.ReadString(888777)
                    aColumns(35) = StringTable.ReadString(888796)

                    aTypes(0) = StringTable.ReadString(95057)
                    aTypes(1) = StringTable.ReadString(95057)
                    aTypes(2) = StringTable.ReadString(95057)
                    aTypes(3) = StringTable.ReadString(95057)
                    aTypes(4) = StringTable.ReadString(107892)
                    aTypes(5) = StringTable.ReadString(107705)
                    aTypes(6) = StringTable.ReadString(107705)
                    aTypes(7) = StringTable.ReadString(107892)
                    aTypes(8) = StringTable.ReadString(95057)
                    aTypes(9) = StringTable.ReadString(95057)
                    aTypes(10) = StringTable.ReadString(95057)
                    aTypes(11) = StringTable.ReadString(95057)
                    aTypes(12) = StringTable.ReadString(107892)
                    aTypes(13) = StringTable.ReadString(95057)
                    aTypes(14) = StringTable.ReadString(107705)
                    aTypes(15) = StringTable.ReadString(107705)
                    aTypes(16) = StringTable.ReadString(95057)
                    aTypes(17) = StringTable.ReadString(95057)
                    aTypes(18) = StringTable.ReadString(107892)
                    aTypes(19) = StringTable.ReadString(107892)
                    aTypes(20) = StringTable.ReadString(107892)
                    aTypes(21) = StringTable.ReadString(107892)
                    aTypes(22) = StringTable.ReadString(107892)
                    aTypes(23) = StringTable.ReadString(107892)
                    aTypes(24) = StringTable.ReadString(107892)
                    aTypes(25) = StringTable.ReadString(107705)
                    aTypes(26) = StringTable.ReadString(95057)
                    aTypes(27) = StringTable.ReadString(95057)
                    aTypes(28) = StringTable.ReadString(95057)
                    aTypes(29) = StringTable.ReadString(107892)
                    aTypes(30) = StringTable.ReadString(107892)
                    aTypes(31) = StringTable.ReadString(95057)
                    aTypes(32) = StringTable.ReadString(95057)
                    aTypes(33) = StringTable.ReadString(95057)
                    aTypes(34) = StringTable.ReadString(95057)
                    aTypes(35) = StringTable.ReadString(95057)

                    aLengths(0) = 15
                    aLengths(1) = 17
                    aLengths(2) = 15
                    aLengths(3) = 20
                    aLengths(4) = 21
                    aLengths(5) = 8
                    aLengths(6) = 8
                    aLengths(7) = 2
                    aLengths(8) = 15
                    aLengths(9) = 15
                    aLengths(10) = 15
                    aLengths(11) = 30
                    aLengths(12) = 21
                    aLengths(13) = 15
                    aLengths(14) = 8
                    aLengths(15) = 8
                    aLengths(16) = 30
                    aLengths(17) = 50
                    aLengths(18) = 2
                    aLengths(19) = 2
                    aLengths(20) = 21
                    aLengths(21) = 2
                    aLengths(22) = 2
                    aLengths(23) = 2
                    aLengths(24) = 2
                    aLengths(25) = 8
                    aLengths(26) = 15
                    aLengths(27) = 15
                    aLengths(28) = 15
                    aLengths(29) = 2
                    aLengths(30) = 2
                    aLengths(31) = 50
                    aLengths(32) = 50
                    aLengths(33) = 50
                    aLengths(34) = 8000
                    aLengths(35) = 8000

                    Try
                        Dim sIndex As String
                        Dim iHeaderRow As Integer
                        Dim bAccount, bAmount, bNote, bRef2, bRef3 As Boolean
                        Dim sAccount As String
                        Dim iDistType As Integer
                        Dim dAmount, dDebit, dCredit As Decimal
                        Dim sDistRef, sDistCode, sUser1, sUser2, sUser3, sUser4, sUser5, sNote, sRef2, sRef3, sColName As String
                        Dim iDocCount As Integer
                        Dim bApplyAmount, bDiscount, bOpt1, bReference, bOpt2, bOpt3, bOpt4, bOpt5, bOpt6, bOpt7, bValue1, bValue2 As Boolean
                        Dim dApplyAmount, dDiscount As Decimal
                        Dim iFlags As Integer
                        Dim sReference As String
                        Dim iNumber As Integer
                        Dim bCheck As Boolean
                        Dim dtDoc As Date
                        Dim iValue1, iValue2 As Integer

                        For iCol As Integer = 0 To dt.Columns.Count - 1
                            sHeader = CStr(LookupHandlers.ExtractAlphanumericToken(dt.Rows(0)(iCol).ToString()))
                            sHeader = CStr(LookupHandlers.ExtractAlphanumericToken(dt.Rows(0)(iCol).ToString()))
                            If StringTable.ReadString(1672815).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(787492)
                            ElseIf StringTable.ReadString(1822416).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1822363)
                            ElseIf StringTable.ReadString(1822535).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(787192)
                            ElseIf StringTable.ReadString(1822558).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(787392)
                            ElseIf StringTable.ReadString(1822673).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1319342)
                            ElseIf StringTable.ReadString(1822786).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1154591)
                            ElseIf StringTable.ReadString(1822831).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1700648)
                            ElseIf StringTable.ReadString(1822876).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1822380)
                            ElseIf StringTable.ReadString(1822931).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1700852)
                            ElseIf StringTable.ReadString(1822982).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(787761)
                            ElseIf StringTable.ReadString(1823025).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(787024)
                            ElseIf StringTable.ReadString(1823070).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1392342)
                            ElseIf StringTable.ReadString(1823137).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1320041)
                            ElseIf StringTable.ReadString(1823184).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1320058)
                            ElseIf StringTable.ReadString(1823227).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(916379)
                            ElseIf StringTable.ReadString(1823278).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1320075)
                            ElseIf StringTable.ReadString(1823325).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1320092)
                            ElseIf StringTable.ReadString(1823390).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1320109)
                            ElseIf StringTable.ReadString(1823449).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1822397)
                            ElseIf StringTable.ReadString(1823502).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1320143)
                            ElseIf StringTable.ReadString(1823555).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1320160)
                            ElseIf StringTable.ReadString(1823602).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1320177)
                            ElseIf StringTable.ReadString(1823669).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1320194)
                            ElseIf StringTable.ReadString(1823734).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1320211)
                            ElseIf StringTable.ReadString(1823795).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1320228)
                            ElseIf StringTable.ReadString(1823838).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1320245)
                            ElseIf StringTable.ReadString(1823865).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1700973)
                            ElseIf StringTable.ReadString(1823916).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1319950)
                            ElseIf StringTable.ReadString(1823963).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1319982)
                            ElseIf StringTable.ReadString(1824040).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(1320290)
                            ElseIf StringTable.ReadString(1097138).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(916354)
                            ElseIf StringTable.ReadString(1824125).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(888720)
                            ElseIf StringTable.ReadString(1824150).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(888739)
                            ElseIf StringTable.ReadString(1824173).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(888758)
                            ElseIf StringTable.ReadString(1824196).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(888777)
                            ElseIf StringTable.ReadString(1824219).Contains(sHeader) And sHeader.Length > 2 Then
                                dt.Columns(iCol).ColumnName = StringTable.ReadString(888796)
                            End If
                        Next

                        If dt.Columns.IndexOf(StringTable.ReadString(787492)) = -1 Or dt.Columns.IndexOf(StringTable.ReadString(787192)) = -1 Or dt.Columns.IndexOf(StringTable.ReadString(787392)) = -1 Or dt.Columns.IndexOf(StringTable.ReadString(1319342)) = -1 Then
                            DictionaryAddIn.ShowMessage(StringTable.ReadString(1706390) +
                                IIf(dt.Columns.IndexOf(StringTable.ReadString(787492)) = -1, StringTable.ReadString(1706441), "") +
                                IIf(dt.Columns.IndexOf(StringTable.ReadString(787192)) = -1, StringTable.ReadString(1706470), "") +
                                IIf(dt.Columns.IndexOf(StringTable.ReadString(787392)) = -1, StringTable.ReadString(1706493), "") +
                                IIf(dt.Columns.IndexOf(StringTable.ReadString(1319342)) = -1, StringTable.ReadString(1824242), "") +
                                StringTable.ReadString(1706563), StringTable.ReadString(1824277), 0, 16, "", Nothing, StringTable.ReadString(12546))
                            Exit Sub
                        End If

                        For iCol As Integer = 0 To aColumns.Length - 1
                            If dt.Columns.IndexOf(aColumns(iCol)) = -1 Then
                                dt.Columns.Add(aColumns(iCol))
                            End If
                        Next

                        sLastKey1 = ""
                        sLastKey2 = ""
                        sSQL = StringTable.ReadString(108849)
                        sSQL &= StringTable.ReadString(1824326)
                        sSQL &= StringTable.ReadString(1706891)
                        sSQL &= StringTable.ReadString(1707033)
                        sSQL &= StringTable.ReadString(1824506)
                        sSQL &= StringTable.ReadString(1826450)
                        sSQL &= StringTable.ReadString(1712463)

                        For iRow As Integer = 1 To dt.Rows.Count - 1
                            If Not (dt.Rows(iRow)(StringTable.ReadString(787492)).ToString().Trim() = "" And dt.Rows(iRow)(StringTable.ReadString(787192)).ToString().Trim() = "" And dt.Rows(iRow)(StringTable.ReadString(787392)).ToString().Trim() = "" Or dt.Rows(iRow)(StringTable.ReadString(787192)).ToString().Trim().ToUpper() = sLastKey1 And dt.Rows(iRow)(StringTable.ReadString(787392)).ToString().Trim().ToUpper() = sLastKey2) Then
                                sSQL &= StringTable.ReadString(1827322)
                                For iCol As Integer = 0 To aColumns.Length - 1
                                    sSQL = sSQL & aColumns(iCol).ToString().Trim() & StringTable.ReadString(798982)
                                Next
                                sSQL = Mid(sSQL, 1, Len(sSQL) - 2) & StringTable.ReadString(928945) & Right(StringTable.ReadString(1209933) & RTrim(LTrim(CStr(iRow))), 8) & StringTable.ReadString(794799)

                                For iField As Integer = 0 To aColumns.Length - 1
                                    sValue = ""
                                    If aColumns(iField) = StringTable.ReadString(1701107) Then
                                        Select Case dt.Rows(iRow)(StringTable.ReadString(1701107)).ToString().Trim().ToUpper()
                                            Case StringTable.ReadString(13384), StringTable.ReadString(107705), StringTable.ReadString(1713928), StringTable.ReadString(1713935)
                                                sValue = StringTable.ReadString(13384)
                                            Case StringTable.ReadString(13387), StringTable.ReadString(782546), StringTable.ReadString(875887), StringTable.ReadString(1713952)
                                                sValue = StringTable.ReadString(13387)
                                            Case StringTable.ReadString(13390), StringTable.ReadString(95048), StringTable.ReadString(782647), StringTable.ReadString(782620), StringTable.ReadString(1713969)
                                                sValue = StringTable.ReadString(13390)
                                        End Select
                                    End If

                                    If aColumns(iField) = StringTable.ReadString(1701126) And dt.Columns.IndexOf(StringTable.ReadString(1701107)) <> -1 Then
                                        Select Case dt.Rows(iRow)(StringTable.ReadString(1701107)).ToString().Trim().ToUpper()
                                            Case StringTable.ReadString(13384), StringTable.ReadString(107705), StringTable.ReadString(1713928), StringTable.ReadString(1713935)
                                                Select Case dt.Rows(iRow)(aColumns(iField)).ToString().Trim().ToLower()
                                                    Case StringTable.ReadString(1714037)
                                                        sValue = StringTable.ReadString(13381)
                                                    Case StringTable.ReadString(1714042)
                                                        sValue = StringTable.ReadString(13384)
                                                    Case StringTable.ReadString(1714047)
                                                        sValue = StringTable.ReadString(13387)
                                                    Case StringTable.ReadString(1714052)
                                                        sValue = StringTable.ReadString(13390)
                                                    Case StringTable.ReadString(1714057)
                                                        sValue = StringTable.ReadString(13393)
                                                    Case StringTable.ReadString(1714062)
                                                        sValue = StringTable.ReadString(842347)
                                                    Case StringTable.ReadString(13387)
                                                        sValue = StringTable.ReadString(1100630)
                                                    Case StringTable.ReadString(13390)
                                                        sValue = StringTable.ReadString(1100653)
                                                    Case StringTable.ReadString(13393)
                                                        sValue = StringTable.ReadString(1100682)
                                                    Case StringTable.ReadString(842347)
                                                        sValue = StringTable.ReadString(1100707)
                                                    Case StringTable.ReadString(1100653)
                                                        sValue = StringTable.ReadString(1100736)
                                                    Case StringTable.ReadString(1100682)
                                                        sValue = StringTable.ReadString(1100758)
                                                    Case StringTable.ReadString(1100707)
                                                        sValue = StringTable.ReadString(1329137)
                                                    Case StringTable.ReadString(1100736)
                                                        sValue = StringTable.ReadString(1329151)
                                                    Case StringTable.ReadString(1329151)
                                                        sValue = StringTable.ReadString(1329156)
                                                End Select
                                            Case StringTable.ReadString(13387), StringTable.ReadString(782546), StringTable.ReadString(875887), StringTable.ReadString(1713952)
                                                Select Case dt.Rows(iRow)(aColumns(iField)).ToString().Trim().ToLower()
                                                    Case StringTable.ReadString(13381)
                                                        sValue = StringTable.ReadString(13381)
                                                    Case StringTable.ReadString(13384)
                                                        sValue = StringTable.ReadString(13384)
                                                    Case StringTable.ReadString(13387)
                                                        sValue = StringTable.ReadString(13387)
                                                    Case StringTable.ReadString(13390)
                                                        sValue = StringTable.ReadString(13390)
                                                    Case StringTable.ReadString(13393)
                                                        sValue = StringTable.ReadString(13393)
                                                    Case StringTable.ReadString(842347)
                                                        sValue = StringTable.ReadString(842347)
                                                    Case StringTable.ReadString(1100653)
                                                        sValue = StringTable.ReadString(1100630)
                                                    Case StringTable.ReadString(1100682)
                                                        sValue = StringTable.ReadString(1100653)
                                                    Case StringTable.ReadString(1329137)
                                                        sValue = StringTable.ReadString(1100682)
                                                End Select
                                            Case StringTable.ReadString(13390), StringTable.ReadString(95048), StringTable.ReadString(782647), StringTable.ReadString(782620), StringTable.ReadString(1713969)
                                                Select Case dt.Rows(iRow)(aColumns(iField)).ToString().Trim().ToLower()
                                                    Case StringTable.ReadString(13381)
                                                        sValue = StringTable.ReadString(13381)
                                                    Case StringTable.ReadString(13384)
                                                        sValue = StringTable.ReadString(13384)
                                                    Case StringTable.ReadString(13387)
                                                        sValue = StringTable.ReadString(13387)
                                                    Case StringTable.ReadString(13390)
                                                        sValue = StringTable.ReadString(13390)
                                                    Case StringTable.ReadString(13393)
                                                        sValue = StringTable.ReadString(13393)
                                                    Case StringTable.ReadString(842347)
                                                        sValue = StringTable.ReadString(842347)
                                                    Case StringTable.ReadString(1100630)
                                                        sValue = StringTable.ReadString(1100630)
                                                    Case StringTable.ReadString(1100653)
                                                        sValue = StringTable.ReadString(1100653)
                                                    Case StringTable.ReadString(1100707)
                                                        sValue = StringTable.ReadString(1100682)
                                                    Case StringTable.ReadString(1329137)
                                                        sValue = StringTable.ReadString(1100707)
                                                    Case StringTable.ReadString(1329151)
                                                        sValue = StringTable.ReadString(1100736)
                                                    Case StringTable.ReadString(1714067)
                                                        sValue = StringTable.ReadString(1100758)
                                                    Case StringTable.ReadString(1714074)
                                                        sValue = StringTable.ReadString(1329137)
                                                    Case StringTable.ReadString(1329172)
                                                        sValue = StringTable.ReadString(1329151)
                                                    Case StringTable.ReadString(1329195)
                                                        sValue = StringTable.ReadString(1329156)
                                                End Select
                                        End Select
                                    End If

                                    If aColumns(iField) = StringTable.ReadString(787443) Then
                                        Select Case LookupHandlers.ExtractAlphanumericToken(dt.Rows(iRow)(aColumns(iField)).ToString().Trim()).ToString().Trim()
                                            Case StringTable.ReadString(782524), StringTable.ReadString(782539), StringTable.ReadString(782546), StringTable.ReadString(13381)
                                                sValue = StringTable.ReadString(13381)
                                            Case StringTable.ReadString(782549), StringTable.ReadString(782576), StringTable.ReadString(95054), StringTable.ReadString(13384)
                                                sValue = StringTable.ReadString(13384)
                                            Case StringTable.ReadString(782581), StringTable.ReadString(782620), StringTable.ReadString(782647), StringTable.ReadString(13387)
                                                sValue = StringTable.ReadString(13387)
                                            Case StringTable.ReadString(782656), StringTable.ReadString(782669), StringTable.ReadString(782684), StringTable.ReadString(782691), StringTable.ReadString(13390)
                                                sValue = StringTable.ReadString(13390)
                                            Case StringTable.ReadString(782694), StringTable.ReadString(782715), StringTable.ReadString(782728), StringTable.ReadString(13393)
                                                sValue = StringTable.ReadString(13393)
                                            Case Else
                                                sValue = ""
                                        End Select
                                    End If

                                    If sValue.Trim() = "" Then
                                        sValue = dt.Rows(iRow)(aColumns(iField)).ToString().Trim()
                                    End If

                                    If aTypes(iField) = StringTable.ReadString(107892) Then
                                        If aColumns(iField) = StringTable.ReadString(1700886) Then
                                            sValue = CStr(LookupHandlers.FormatAmount2(sValue, StringTable.ReadString(841564), 2))
                                        Else
                                            sValue = CStr(LookupHandlers.FormatAmount2(sValue, StringTable.ReadString(841564), 2))
                                        End If
                                    ElseIf aTypes(iField) = StringTable.ReadString(107705) Then
                                        sValue = If(sValue = "", StringTable.ReadString(1025913), StringTable.ReadString(928979) & LookupHandlers.FormatDate(sValue, StringTable.ReadString(95327)) & StringTable.ReadString(892273))
                                    Else
                                        sValue = LookupHandlers.ExtractLeadingSegment(sValue, aLengths(iField), "")
                                    End If

                                    If sValue = StringTable.ReadString(841564) Then
                                        sSQL = sSQL & sValue & StringTable.ReadString(798982)
                                    ElseIf aTypes(iField) = StringTable.ReadString(107892) Then
                                        sSQL = sSQL & sValue & StringTable.ReadString(798982)
                                    ElseIf aTypes(iField) = StringTable.ReadString(107705) Then
                                        sSQL = sSQL & sValue & StringTable.ReadString(798982)
                                    Else
                                        sSQL = sSQL & StringTable.ReadString(18808) & sValue & StringTable.ReadString(827095)
                                    End If
                                Next
                                sSQL = Mid(sSQL, 1, Len(sSQL) - 2) & StringTable.ReadString(794957)
                                sLastKey1 = dt.Rows(iRow)(StringTable.ReadString(787192)).ToString().Trim().ToUpper()
                                sLastKey2 = dt.Rows(iRow)(StringTable.ReadString(787392)).ToString().Trim().ToUpper()
                            End If
                        Next

                        bAccount = False
                        bAmount = False
                        bNote = False
                        bRef2 = False
                        bRef3 = False
                        sAccount = ""
                        iDistType = 0
                        dAmount = 0D
                        dDebit = 0D
                        dCredit = 0D
                        sDistRef = ""
                        sDistCode = ""
                        sUser1 = ""
                        sUser2 = ""
                        sUser3 = ""
                        sUser4 = ""
                        sUser5 = ""
                        sNote = ""
                        sRef2 = ""
                        sRef3 = ""
                        sLastKey1 = ""
                        sLastKey2 = ""
                        iHeaderRow = 1

                        For iRow As Integer = 1 To dt.Rows.Count - 1
                            If Not (dt.Rows(iRow)(StringTable.ReadString(787492)).ToString().Trim() = "" And dt.Rows(iRow)(StringTable.ReadString(787192)).ToString().Trim() = "" And dt.Rows(iRow)(StringTable.ReadString(787392)).ToString().Trim() = "") Then
                                If dt.Rows(iRow)(StringTable.ReadString(787192)).ToString().Trim().ToUpper() <> sLastKey1 Or dt.Rows(iRow)(StringTable.ReadString(787392)).ToString().Trim().ToUpper() <> sLastKey2 Then
                                    iHeaderRow = iRow
                                End If
                            End If

                            For iLine As Integer = 1 To 100
                                bAccount = False
                                bAmount = False
                                bNote = False
                                bRef2 = False
                                bRef3 = False
                                sAccount = ""
                                iDistType = 0
                                dAmount = 0D
                                dDebit = 0D
                                dCredit = 0D
                                sDistRef = ""
                                sDistCode = ""
                                sNote = ""
                                sRef2 = ""
                                sRef3 = ""
                                sIndex = RTrim(LTrim(Str(iLine)))

                                For iCol As Integer = 0 To dt.Columns.Count - 1
                                    sColHeader = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColHeader.Contains(StringTable.ReadString(1328966) & sIndex & StringTable.ReadString(108849)) Or sColHeader.Contains(StringTable.ReadString(1714100) & sIndex & StringTable.ReadString(108849)) Or sColHeader.Contains(StringTable.ReadString(1320334) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            If Not IsNumeric(dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "")) Then
                                                Select Case dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "")
                                                    Case StringTable.ReadString(1329026)
                                                        iDistType = 1
                                                    Case StringTable.ReadString(1676466)
                                                        iDistType = 2
                                                    Case StringTable.ReadString(1126425)
                                                        iDistType = 3
                                                    Case StringTable.ReadString(1329035)
                                                        iDistType = 4
                                                    Case StringTable.ReadString(1329161), StringTable.ReadString(1328829), StringTable.ReadString(782576), StringTable.ReadString(1714133), StringTable.ReadString(782549)
                                                        iDistType = 5
                                                    Case StringTable.ReadString(1714162), StringTable.ReadString(1714173), StringTable.ReadString(1714190)
                                                        iDistType = 6
                                                    Case StringTable.ReadString(1329100)
                                                        iDistType = 7
                                                    Case StringTable.ReadString(782647)
                                                        iDistType = 8
                                                    Case StringTable.ReadString(1329111)
                                                        iDistType = 9
                                                    Case StringTable.ReadString(1329126), StringTable.ReadString(1714209)
                                                        iDistType = 10
                                                    Case StringTable.ReadString(1329055)
                                                        iDistType = 11
                                                    Case StringTable.ReadString(1329078)
                                                        iDistType = 12
                                                    Case StringTable.ReadString(1329066)
                                                        iDistType = 13
                                                    Case StringTable.ReadString(1329073)
                                                        iDistType = 14
                                                    Case StringTable.ReadString(1714216)
                                                        iDistType = 15
                                                    Case StringTable.ReadString(866516)
                                                        iDistType = 16
                                                    Case Else
                                                        iDistType = CInt(Val(dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "")))
                                                End Select
                                            Else
                                                iDistType = CInt(Val(dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "")))
                                            End If
                                        End If
                                    End If

                                    If sColHeader.Contains(StringTable.ReadString(1328904) & sIndex & StringTable.ReadString(108849)) Or sColHeader.Contains(StringTable.ReadString(1714081) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            bAccount = True
                                            sAccount = CStr(LookupHandlers.LookupAccountNumber(dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), ""), ""))
                                        End If
                                    End If
                                    If sColHeader.Contains(StringTable.ReadString(1329298) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            bAmount = True
                                            dAmount = CDec(Val(LookupHandlers.FormatAmount2(dt.Rows(iRow)(iCol).ToString(), StringTable.ReadString(13378), 2)))
                                        End If
                                    End If
                                    If sColHeader.Contains(StringTable.ReadString(1329338) & sIndex & StringTable.ReadString(108849)) Or sColHeader.Contains(StringTable.ReadString(1328818) & sIndex & StringTable.ReadString(108849)) Or sColHeader.Contains(StringTable.ReadString(1714225) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            bAmount = True
                                            dDebit = CDec(Val(LookupHandlers.FormatAmount2(dt.Rows(iRow)(iCol).ToString(), StringTable.ReadString(13378), 2)))
                                        End If
                                    End If
                                    If sColHeader.Contains(StringTable.ReadString(1329376) & sIndex & StringTable.ReadString(108849)) Or sColHeader.Contains(StringTable.ReadString(1714248) & sIndex & StringTable.ReadString(108849)) Or sColHeader.Contains(StringTable.ReadString(782715) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            bAmount = True
                                            dCredit = CDec(Val(LookupHandlers.FormatAmount2(dt.Rows(iRow)(iCol).ToString(), StringTable.ReadString(13378), 2)))
                                        End If
                                    End If

                                    sColHeader = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColHeader.Contains(StringTable.ReadString(1329418) & sIndex & StringTable.ReadString(108849)) Or sColHeader.Contains(StringTable.ReadString(1827407) & sIndex & StringTable.ReadString(108849)) Or sColHeader.Contains(StringTable.ReadString(1714273) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            sDistRef = dt.Rows(iRow)(iCol).ToString()
                                        End If
                                    End If

                                    sColHeader = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColHeader.Contains(StringTable.ReadString(1714329) & sIndex & StringTable.ReadString(108849)) Or sColHeader.Contains(StringTable.ReadString(1714348) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            sDistCode = dt.Rows(iRow)(iCol).ToString()
                                        End If
                                    End If

                                    sColHeader = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColHeader.Contains(StringTable.ReadString(888720) & sIndex & StringTable.ReadString(108849)) Or sColHeader.Contains(StringTable.ReadString(888720) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            sUser1 = dt.Rows(iRow)(iCol).ToString()
                                        End If
                                    End If

                                    sColHeader = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColHeader.Contains(StringTable.ReadString(888739) & sIndex & StringTable.ReadString(108849)) Or sColHeader.Contains(StringTable.ReadString(888739) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            sUser2 = dt.Rows(iRow)(iCol).ToString()
                                        End If
                                    End If

                                    sColHeader = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColHeader.Contains(StringTable.ReadString(888758) & sIndex & StringTable.ReadString(108849)) Or sColHeader.Contains(StringTable.ReadString(888758) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            sUser3 = dt.Rows(iRow)(iCol).ToString()
                                        End If
                                    End If

                                    sColHeader = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColHeader.Contains(StringTable.ReadString(888777) & sIndex & StringTable.ReadString(108849)) Or sColHeader.Contains(StringTable.ReadString(888777) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            sUser4 = dt.Rows(iRow)(iCol).ToString()
                                        End If
                                    End If

                                    sColHeader = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColHeader.Contains(StringTable.ReadString(888796) & sIndex & StringTable.ReadString(108849)) Or sColHeader.Contains(StringTable.ReadString(888796) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            sUser5 = dt.Rows(iRow)(iCol).ToString()
                                        End If
                                    End If
                                Next

                                If bAccount And bAmount Then
                                    sSQL = sSQL & StringTable.ReadString(1827422) & Right(StringTable.ReadString(1209933) & RTrim(LTrim(CStr(iHeaderRow))), 8) & StringTable.ReadString(794799)
                                    sSQL = CStr(sSQL + iDistType.ToString() + StringTable.ReadString(1827754) +
                                        EscapeSqlText(CStr(LookupHandlers.LookupAccountNumber(sAccount.Trim(), ""))) + StringTable.ReadString(794799) +
                                        LookupHandlers.FormatAmount2(Str(dAmount), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatAmount2(Str(dDebit), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatAmount2(Str(dCredit), StringTable.ReadString(13378), 2) + StringTable.ReadString(807734) +
                                        LookupHandlers.ExtractLeadingSegment(sDistRef.Trim(), 30, "") + StringTable.ReadString(39328) +
                                        LookupHandlers.ExtractLeadingSegment(sDistCode.Trim(), 5, "") + StringTable.ReadString(39328) +
                                        LookupHandlers.ExtractLeadingSegment(sUser1.Trim(), 50, "") + StringTable.ReadString(39328) +
                                        LookupHandlers.ExtractLeadingSegment(sUser2.Trim(), 50, "") + StringTable.ReadString(39328) +
                                        LookupHandlers.ExtractLeadingSegment(sUser3.Trim(), 50, "") + StringTable.ReadString(39328) +
                                        LookupHandlers.ExtractLeadingSegment(sUser4.Trim(), 8000, "") + StringTable.ReadString(39328) +
                                        LookupHandlers.ExtractLeadingSegment(sUser5.Trim(), 8000, "") + StringTable.ReadString(39364))
                                End If
                            Next
                            sSQL = Mid(sSQL, 1, Len(sSQL) - 2) & StringTable.ReadString(794957)
                            sLastKey1 = dt.Rows(iRow)(StringTable.ReadString(787192)).ToString().Trim().ToUpper()
                            sLastKey2 = dt.Rows(iRow)(StringTable.ReadString(787392)).ToString().Trim().ToUpper()
                        Next

                        bApplyAmount = False
                        bDiscount = False
                        bOpt1 = False
                        bReference = False
                        bOpt2 = False
                        bOpt3 = False
                        bOpt4 = False
                        bOpt5 = False
                        bOpt6 = False
                        bOpt7 = False
                        bValue1 = False
                        bValue2 = False
                        iDocCount = 0
                        iFlags = 0

                        For iRow As Integer = 1 To dt.Rows.Count - 1
                            If dt.Rows(iRow)(StringTable.ReadString(787492)).ToString().Trim() <> "" Then
                                iDocCount = iDocCount + 1
                            End If

                            For iLine As Integer = 0 To 100
                                bApplyAmount = False
                                bDiscount = False
                                bOpt1 = False
                                bReference = False
                                bNote = False
                                bRef2 = False
                                bRef3 = False
                                bOpt2 = False
                                bOpt3 = False
                                bOpt4 = False
                                bOpt5 = False
                                bOpt6 = False
                                bOpt7 = False
                                bValue1 = False
                                bValue2 = False
                                dApplyAmount = 0D
                                dDiscount = 0D
                                sReference = ""
                                sNote = ""
                                sRef2 = ""
                                sRef3 = ""
                                iNumber = 0
                                bCheck = False
                                dtDoc = CDate(StringTable.ReadString(95327))
                                iValue1 = 0
                                iValue2 = 0
                                iFlags = 0
                                sIndex = RTrim(LTrim(Str(iLine)))
                                If iLine = 0 Then
                                    sIndex = ""
                                End If

                                For iCol As Integer = 0 To dt.Columns.Count - 1
                                    sColName = CStr(LookupHandlers.ExtractAlphanumericToken(dt.Rows(0)(iCol).ToString()))
                                    If sColName.Contains(StringTable.ReadString(1827763) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            iFlags = iFlags Or 16384
                                        End If
                                    End If
                                Next
                                For iCol As Integer = 0 To dt.Columns.Count - 1
                                    sColName = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColName.Contains(StringTable.ReadString(1714512) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            bApplyAmount = True
                                            dApplyAmount = CDec(Val(LookupHandlers.FormatAmount2(dt.Rows(iRow)(iCol).ToString(), StringTable.ReadString(13378), 2)))
                                        End If
                                    End If
                                Next
                                For iCol As Integer = 0 To dt.Columns.Count - 1
                                    sColName = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColName.Contains(StringTable.ReadString(1714529) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            bDiscount = True
                                            dDiscount = CDec(Val(LookupHandlers.FormatAmount2(dt.Rows(iRow)(iCol).ToString(), StringTable.ReadString(13378), 2)))
                                        End If
                                    End If
                                Next
                                For iCol As Integer = 0 To dt.Columns.Count - 1
                                    sColName = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColName.Contains(StringTable.ReadString(1714564) & sIndex & StringTable.ReadString(108849)) Or sColName.Contains(StringTable.ReadString(1714597) & sIndex & StringTable.ReadString(108849)) Or sColName.Contains(StringTable.ReadString(1714616) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            bReference = True
                                            sReference = dt.Rows(iRow)(iCol).ToString()
                                        End If
                                    End If
                                Next
                                For iCol As Integer = 0 To dt.Columns.Count - 1
                                    sColName = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColName.Contains(StringTable.ReadString(1714663) & sIndex & StringTable.ReadString(108849)) Or sColName.Contains(StringTable.ReadString(1714663) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            bNote = True
                                            sNote = dt.Rows(iRow)(iCol).ToString()
                                        End If
                                    End If
                                Next
                                For iCol As Integer = 0 To dt.Columns.Count - 1
                                    sColName = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColName.Contains(StringTable.ReadString(1714684) & sIndex & StringTable.ReadString(108849)) Or sColName.Contains(StringTable.ReadString(1714684) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            bRef2 = True
                                            sRef2 = dt.Rows(iRow)(iCol).ToString()
                                        End If
                                    End If
                                Next
                                For iCol As Integer = 0 To dt.Columns.Count - 1
                                    sColName = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColName.Contains(StringTable.ReadString(1714701) & sIndex & StringTable.ReadString(108849)) Or sColName.Contains(StringTable.ReadString(1714701) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            bRef3 = True
                                            sRef3 = dt.Rows(iRow)(iCol).ToString()
                                        End If
                                    End If
                                Next
                                For iCol As Integer = 0 To dt.Columns.Count - 1
                                    sColName = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColName.Contains(StringTable.ReadString(1827780) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            bValue1 = True
                                            iValue1 = CInt(Val(LookupHandlers.FormatAmount2(dt.Rows(iRow)(iCol).ToString(), StringTable.ReadString(13378), 2)))
                                        End If
                                    End If
                                Next
                                For iCol As Integer = 0 To dt.Columns.Count - 1
                                    sColName = dt.Rows(0)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(108849)
                                    If sColName.Contains(StringTable.ReadString(1827815) & sIndex & StringTable.ReadString(108849)) Then
                                        If dt.Rows(iRow)(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                                            bValue2 = True
                                            iValue2 = CInt(Val(LookupHandlers.FormatAmount2(dt.Rows(iRow)(iCol).ToString(), StringTable.ReadString(13378), 2)))
                                        End If
                                    End If
                                Next

                                If bApplyAmount Or bDiscount Or bOpt1 Or bReference Or bNote Or bRef2 Or bRef3 Or bOpt2 Or bOpt3 Or bOpt4 Or bOpt5 Or bOpt6 Or bOpt7 Or bValue1 Or bValue2 Then
                                    sSQL &= StringTable.ReadString(1715226)
                                    sSQL = CStr(sSQL + StringTable.ReadString(18808) + Right(StringTable.ReadString(1209933) & RTrim(LTrim(CStr(iDocCount))), 7) + StringTable.ReadString(1827854) +
                                        LookupHandlers.FormatAmount2(dApplyAmount.ToString(), StringTable.ReadString(841564), 2) + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatAmount2(Str(dDiscount), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatAmount2(Str(iFlags), StringTable.ReadString(13378), 0) + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatQuotedSegment(sReference, 31, "") + StringTable.ReadString(96368) + "" +
                                        LookupHandlers.FormatQuotedSegment(sNote, 8000, "") + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatQuotedSegment(sRef2, 31, "") + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatQuotedSegment(sRef3, 31, "") + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatAmount2(Str(iNumber), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) +
                                        IIf(bCheck, StringTable.ReadString(13381), StringTable.ReadString(13378)) + StringTable.ReadString(96368) + "" +
                                        LookupHandlers.FormatQuotedSegment(dtDoc.ToShortDateString(), 20, "") + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatAmount2(Str(iValue1), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) +
                                        LookupHandlers.FormatAmount2(Str(iValue2), StringTable.ReadString(13378), 2) + StringTable.ReadString(794957))
                                End If
                            Next
                        Next

                        If DictionaryAddIn.ShowErrorMessages Then
                            sSQL &= StringTable.ReadString(1827863)
                            sSQL &= StringTable.ReadString(1715751)
                            sSQL &= StringTable.ReadString(1715804)
                        Else
                            sSQL = sSQL & StringTable.ReadString(1827934).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                        End If
                        sSQL &= StringTable.ReadString(1824326)
                        sSQL &= StringTable.ReadString(1706891)
                        sSQL &= StringTable.ReadString(1707033)
                        sSQL &= StringTable.ReadString(910160)

                        DictionaryAddIn.EnsureConnected(False)
                        cmd.Connection = DictionaryAddIn.Connection
                        cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = StringTable.ReadString(910211)
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = StringTable.ReadString(910425)
                        cmd.ExecuteNonQuery()

                        If DictionaryAddIn.ShowErrorMessages Then
                            cmd.CommandText = sSQL
                            Dim reader As SqlDataReader = cmd.ExecuteReader()
                            Dim frmResults As New ResultsForm2 With {._reader = reader}
                            frmResults.Show()
                            reader.Close()
                        Else
                            cmd.CommandText = sSQL
                            cmd.Parameters.Add(StringTable.ReadString(1205857), SqlDbType.DateTime)
                            cmd.Parameters(StringTable.ReadString(1205857)).Direction = ParameterDirection.Input
                            cmd.Parameters(StringTable.ReadString(1205857)).Value = Microsoft.Dexterity.Applications.Dynamics.Globals.UserDate.Value
                            cmd.Parameters.Add(StringTable.ReadString(1822105), SqlDbType.VarChar, 17)
                            cmd.Parameters(StringTable.ReadString(1822105)).Direction = ParameterDirection.Input
                            cmd.Parameters(StringTable.ReadString(1822105)).Value = CType(DictionaryAddIn.PaymentWindow.PaymentNumber, FieldReadWrite(Of String)).Value.ToString().Trim()
                            cmd.Parameters.Add(StringTable.ReadString(1822128), SqlDbType.VarChar, 17)
                            cmd.Parameters(StringTable.ReadString(1822128)).Direction = ParameterDirection.Output
                            cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                            cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                            Dim dtExecStart As Date = Now
                            DictionaryAddIn.BypassTriggers = True
                            Try
                                cmd.ExecuteNonQuery()
                            Finally
                                DictionaryAddIn.BypassTriggers = False
                            End Try
                            Dim dtEnd As Date = Now
                            DictionaryAddIn.ShowMessage(cmd.Parameters(StringTable.ReadString(912677)).Value.ToString().Trim() & StringTable.ReadString(92492), StringTable.ReadString(1848692), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                            Clipboard.Clear()
                        End If

                        cmd.CommandText = StringTable.ReadString(910211)
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(1848755), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                    End Try
                End If
            End If
        End Sub

    End Class
End Namespace
