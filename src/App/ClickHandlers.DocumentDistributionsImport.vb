Option Explicit On

Imports System.Data.SqlClient
Imports System.Data
Imports TenTec.Windows.iGridLib
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Security.AccessControl

Namespace App
  Partial Class ClickHandlers
    Public Shared Sub ImportDocumentDistributions(sender As Object, e As EventArgs)
      Dim comando2 As New SqlCommand()
      Dim sSqlAdiciona As String = ""
      Dim dtClipBoardMatriz As New Data.DataTable
      Dim sClipBoardCol, sResultado As String
      Dim sUltimoDoc As String = ""
      Dim FirstI As DateTime = Now
      If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
        DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
      ElseIf Not LookupHandlers.PasteClipboardIntoTable(dtClipBoardMatriz) Then
        If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1318893), StringTable.ReadString(1319155), 0, 4, 16) = 6 Then
          ClipboardReporter.CopyFullReport2()
        End If
      ElseIf DictionaryAddIn.HasErrors Then
        DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
      ElseIf DictionaryAddIn.IsProcessing Then
        DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
      ElseIf DictionaryAddIn.CurrentWindow.IsChanged Then
        DictionaryAddIn.ShowMessage(StringTable.ReadString(1319218), StringTable.ReadString(1319307), 0, 16, "", Nothing, StringTable.ReadString(12546))
      Else
        Dim iLinhaDoc As Integer
        Dim acolumn(77) As String
        Dim aTamanho(77) As Integer
        Dim atype(77) As String
        acolumn(0) = StringTable.ReadString(787375)
        acolumn(1) = StringTable.ReadString(787392)
        acolumn(2) = StringTable.ReadString(1154591)
        acolumn(3) = StringTable.ReadString(787492)
        acolumn(4) = StringTable.ReadString(787107)
        acolumn(5) = StringTable.ReadString(1319342)
        acolumn(6) = StringTable.ReadString(1319357)
        acolumn(7) = StringTable.ReadString(1319372)
        acolumn(8) = StringTable.ReadString(786958)
        acolumn(9) = StringTable.ReadString(787241)
        acolumn(10) = StringTable.ReadString(787258)
        acolumn(11) = StringTable.ReadString(1319389)
        acolumn(12) = StringTable.ReadString(1319406)
        acolumn(13) = StringTable.ReadString(1319423)
        acolumn(14) = StringTable.ReadString(1319440)
        acolumn(15) = StringTable.ReadString(917835)
        acolumn(16) = StringTable.ReadString(1319457)
        acolumn(17) = StringTable.ReadString(918538)
        acolumn(18) = StringTable.ReadString(1319474)
        acolumn(19) = StringTable.ReadString(916180)
        acolumn(20) = StringTable.ReadString(1319491)
        acolumn(21) = StringTable.ReadString(1319508)
        acolumn(22) = StringTable.ReadString(1319525)
        acolumn(23) = StringTable.ReadString(1319542)
        acolumn(24) = StringTable.ReadString(1319559)
        acolumn(25) = StringTable.ReadString(1319576)
        acolumn(26) = StringTable.ReadString(1319593)
        acolumn(27) = StringTable.ReadString(1319610)
        acolumn(28) = StringTable.ReadString(1319627)
        acolumn(29) = StringTable.ReadString(1319644)
        acolumn(30) = StringTable.ReadString(1319661)
        acolumn(31) = StringTable.ReadString(1319678)
        acolumn(32) = StringTable.ReadString(1319695)
        acolumn(33) = StringTable.ReadString(1319712)
        acolumn(34) = StringTable.ReadString(1319729)
        acolumn(35) = StringTable.ReadString(1319746)
        acolumn(36) = StringTable.ReadString(1319763)
        acolumn(37) = StringTable.ReadString(1319780)
        acolumn(38) = StringTable.ReadString(1319797)
        acolumn(39) = StringTable.ReadString(1319814)
        acolumn(40) = StringTable.ReadString(1319831)
        acolumn(41) = StringTable.ReadString(1319848)
        acolumn(42) = StringTable.ReadString(1319865)
        acolumn(43) = StringTable.ReadString(787969)
        acolumn(44) = StringTable.ReadString(1319882)
        acolumn(45) = StringTable.ReadString(1319899)
        acolumn(46) = StringTable.ReadString(1319916)
        acolumn(47) = StringTable.ReadString(1319933)
        acolumn(48) = StringTable.ReadString(1319950)
        acolumn(49) = StringTable.ReadString(1319967)
        acolumn(50) = StringTable.ReadString(1319982)
        acolumn(51) = StringTable.ReadString(1320009)
        acolumn(52) = StringTable.ReadString(1320024)
        acolumn(53) = StringTable.ReadString(787761)
        acolumn(54) = StringTable.ReadString(1320041)
        acolumn(55) = StringTable.ReadString(1320058)
        acolumn(56) = StringTable.ReadString(916379)
        acolumn(57) = StringTable.ReadString(1320075)
        acolumn(58) = StringTable.ReadString(1320092)
        acolumn(59) = StringTable.ReadString(1320109)
        acolumn(60) = StringTable.ReadString(1320126)
        acolumn(61) = StringTable.ReadString(1320143)
        acolumn(62) = StringTable.ReadString(1320160)
        acolumn(63) = StringTable.ReadString(1320177)
        acolumn(64) = StringTable.ReadString(1320194)
        acolumn(65) = StringTable.ReadString(1320211)
        acolumn(66) = StringTable.ReadString(1320228)
        acolumn(67) = StringTable.ReadString(1320245)
        acolumn(68) = StringTable.ReadString(1320256)
        acolumn(69) = StringTable.ReadString(1320273)
        acolumn(70) = StringTable.ReadString(916354)
        acolumn(71) = StringTable.ReadString(1320290)
        acolumn(72) = StringTable.ReadString(1320311)
        acolumn(73) = StringTable.ReadString(888720)
        acolumn(74) = StringTable.ReadString(888739)
        acolumn(75) = StringTable.ReadString(888758)
        acolumn(76) = StringTable.ReadString(888777)
        acolumn(77) = StringTable.ReadString(888796)
        atype(0) = StringTable.ReadString(107892)
        atype(1) = StringTable.ReadString(95057)
        atype(2) = StringTable.ReadString(107705)
        atype(3) = StringTable.ReadString(95057)
        atype(4) = StringTable.ReadString(95057)
        atype(5) = StringTable.ReadString(107892)
        atype(6) = StringTable.ReadString(107892)
        atype(7) = StringTable.ReadString(95057)
        atype(8) = StringTable.ReadString(95057)
        atype(9) = StringTable.ReadString(95057)
        atype(10) = StringTable.ReadString(95057)
        atype(11) = StringTable.ReadString(95057)
        atype(12) = StringTable.ReadString(95057)
        atype(13) = StringTable.ReadString(95057)
        atype(14) = StringTable.ReadString(107892)
        atype(15) = StringTable.ReadString(107892)
        atype(16) = StringTable.ReadString(107892)
        atype(17) = StringTable.ReadString(107892)
        atype(18) = StringTable.ReadString(107892)
        atype(19) = StringTable.ReadString(107892)
        atype(20) = StringTable.ReadString(107892)
        atype(21) = StringTable.ReadString(107892)
        atype(22) = StringTable.ReadString(107892)
        atype(23) = StringTable.ReadString(107892)
        atype(24) = StringTable.ReadString(95057)
        atype(25) = StringTable.ReadString(107705)
        atype(26) = StringTable.ReadString(95057)
        atype(27) = StringTable.ReadString(107892)
        atype(28) = StringTable.ReadString(95057)
        atype(29) = StringTable.ReadString(95057)
        atype(30) = StringTable.ReadString(95057)
        atype(31) = StringTable.ReadString(107705)
        atype(32) = StringTable.ReadString(95057)
        atype(33) = StringTable.ReadString(107892)
        atype(34) = StringTable.ReadString(95057)
        atype(35) = StringTable.ReadString(95057)
        atype(36) = StringTable.ReadString(107705)
        atype(37) = StringTable.ReadString(95057)
        atype(38) = StringTable.ReadString(107892)
        atype(39) = StringTable.ReadString(107892)
        atype(40) = StringTable.ReadString(107892)
        atype(41) = StringTable.ReadString(107892)
        atype(42) = StringTable.ReadString(107892)
        atype(43) = StringTable.ReadString(95057)
        atype(44) = StringTable.ReadString(107892)
        atype(45) = StringTable.ReadString(107892)
        atype(46) = StringTable.ReadString(107892)
        atype(47) = StringTable.ReadString(95057)
        atype(48) = StringTable.ReadString(95057)
        atype(49) = StringTable.ReadString(95057)
        atype(50) = StringTable.ReadString(95057)
        atype(51) = StringTable.ReadString(107705)
        atype(52) = StringTable.ReadString(107705)
        atype(53) = StringTable.ReadString(95057)
        atype(54) = StringTable.ReadString(107892)
        atype(55) = StringTable.ReadString(95057)
        atype(56) = StringTable.ReadString(107705)
        atype(57) = StringTable.ReadString(107705)
        atype(58) = StringTable.ReadString(95057)
        atype(59) = StringTable.ReadString(95057)
        atype(60) = StringTable.ReadString(107892)
        atype(61) = StringTable.ReadString(107892)
        atype(62) = StringTable.ReadString(107892)
        atype(63) = StringTable.ReadString(107892)
        atype(64) = StringTable.ReadString(107892)
        atype(65) = StringTable.ReadString(107892)
        atype(66) = StringTable.ReadString(107892)
        atype(67) = StringTable.ReadString(107705)
        atype(68) = StringTable.ReadString(107892)
        atype(69) = StringTable.ReadString(107892)
        atype(70) = StringTable.ReadString(107892)
        atype(71) = StringTable.ReadString(107892)
        atype(72) = StringTable.ReadString(95057)
        atype(73) = StringTable.ReadString(95057)
        atype(74) = StringTable.ReadString(95057)
        atype(75) = StringTable.ReadString(95057)
        atype(76) = StringTable.ReadString(95057)
        atype(77) = StringTable.ReadString(95057)
        aTamanho(0) = 2
        aTamanho(1) = 17
        aTamanho(2) = 16
        aTamanho(3) = 15
        aTamanho(4) = 15
        aTamanho(5) = 21
        aTamanho(6) = 21
        aTamanho(7) = 30
        aTamanho(8) = 15
        aTamanho(9) = 15
        aTamanho(10) = 15
        aTamanho(11) = 15
        aTamanho(12) = 15
        aTamanho(13) = 20
        aTamanho(14) = 21
        aTamanho(15) = 21
        aTamanho(16) = 2
        aTamanho(17) = 21
        aTamanho(18) = 21
        aTamanho(19) = 21
        aTamanho(20) = 21
        aTamanho(21) = 21
        aTamanho(22) = 21
        aTamanho(23) = 21
        aTamanho(24) = 15
        aTamanho(25) = 16
        aTamanho(26) = 20
        aTamanho(27) = 21
        aTamanho(28) = 15
        aTamanho(29) = 15
        aTamanho(30) = 20
        aTamanho(31) = 16
        aTamanho(32) = 20
        aTamanho(33) = 21
        aTamanho(34) = 15
        aTamanho(35) = 20
        aTamanho(36) = 16
        aTamanho(37) = 20
        aTamanho(38) = 21
        aTamanho(39) = 21
        aTamanho(40) = 21
        aTamanho(41) = 21
        aTamanho(42) = 21
        aTamanho(43) = 20
        aTamanho(44) = 21
        aTamanho(45) = 21
        aTamanho(46) = 21
        aTamanho(47) = 15
        aTamanho(48) = 15
        aTamanho(49) = 30
        aTamanho(50) = 15
        aTamanho(51) = 16
        aTamanho(52) = 16
        aTamanho(53) = 15
        aTamanho(54) = 21
        aTamanho(55) = 15
        aTamanho(56) = 16
        aTamanho(57) = 16
        aTamanho(58) = 30
        aTamanho(59) = 50
        aTamanho(60) = 2
        aTamanho(61) = 2
        aTamanho(62) = 21
        aTamanho(63) = 2
        aTamanho(64) = 2
        aTamanho(65) = 2
        aTamanho(66) = 2
        aTamanho(67) = 16
        aTamanho(68) = 21
        aTamanho(69) = 2
        aTamanho(70) = 2
        aTamanho(71) = 2
        aTamanho(72) = 8
        aTamanho(73) = 50
        aTamanho(74) = 50
        aTamanho(75) = 50
        aTamanho(76) = 8000
        aTamanho(77) = 8000
        Dim acolKey(9) As String
        Dim atypeKey(9) As String
        acolKey(0) = StringTable.ReadString(787392)
        acolKey(1) = StringTable.ReadString(1320334)
        acolKey(2) = StringTable.ReadString(106183)
        acolKey(3) = StringTable.ReadString(1320351)
        acolKey(4) = StringTable.ReadString(1320364)
        acolKey(5) = StringTable.ReadString(888720)
        acolKey(6) = StringTable.ReadString(888739)
        acolKey(7) = StringTable.ReadString(888758)
        acolKey(8) = StringTable.ReadString(888777)
        acolKey(9) = StringTable.ReadString(888796)
        atypeKey(0) = StringTable.ReadString(95057)
        atypeKey(1) = StringTable.ReadString(107892)
        atypeKey(2) = StringTable.ReadString(95057)
        atypeKey(3) = StringTable.ReadString(107892)
        atypeKey(4) = StringTable.ReadString(95057)
        atypeKey(5) = StringTable.ReadString(95057)
        atypeKey(6) = StringTable.ReadString(95057)
        atypeKey(7) = StringTable.ReadString(95057)
        atypeKey(8) = StringTable.ReadString(95057)
        atypeKey(9) = StringTable.ReadString(95057)
        Dim sIndice As String
        For i As Integer = 0 To dtClipBoardMatriz.Columns.Count - 1
          sClipBoardCol = CStr(LookupHandlers.ExtractAlphanumericToken(dtClipBoardMatriz.Rows(0).Item(i).ToString()))
          If StringTable.ReadString(1320383).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(787375)
          ElseIf StringTable.ReadString(1320446).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(787392)
          ElseIf StringTable.ReadString(1320549).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1154591)
          ElseIf StringTable.ReadString(1320604).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(787492)
          ElseIf StringTable.ReadString(1320669).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(787107)
          ElseIf StringTable.ReadString(1320809).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319342)
          ElseIf StringTable.ReadString(1320892).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319357)
          ElseIf StringTable.ReadString(1320953).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319372)
          ElseIf StringTable.ReadString(1321068).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(786958)
          ElseIf StringTable.ReadString(1321187).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(787241)
          ElseIf StringTable.ReadString(1321260).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(787258)
          ElseIf StringTable.ReadString(1321355).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319389)
          ElseIf StringTable.ReadString(1321428).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319406)
          ElseIf StringTable.ReadString(1321501).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(787761)
          ElseIf StringTable.ReadString(1321562).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319423)
          ElseIf StringTable.ReadString(1321716).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319440)
          ElseIf StringTable.ReadString(1321775).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(917835)
          ElseIf StringTable.ReadString(1321864).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(918538)
          ElseIf StringTable.ReadString(1321927).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319474)
          ElseIf StringTable.ReadString(1322016).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(916180)
          ElseIf StringTable.ReadString(1322063).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319542)
          ElseIf StringTable.ReadString(1322122).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319559)
          ElseIf StringTable.ReadString(1322171).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319576)
          ElseIf StringTable.ReadString(1322194).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319593)
          ElseIf StringTable.ReadString(1322275).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(787969)
          ElseIf StringTable.ReadString(1322417).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319610)
          ElseIf StringTable.ReadString(1322462).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319627)
          ElseIf StringTable.ReadString(1322513).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319644)
          ElseIf StringTable.ReadString(1322574).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319661)
          ElseIf StringTable.ReadString(1322637).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319678)
          ElseIf StringTable.ReadString(1322678).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319695)
          ElseIf StringTable.ReadString(1322761).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319712)
          ElseIf StringTable.ReadString(1322816).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319729)
          ElseIf StringTable.ReadString(1322867).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319746)
          ElseIf StringTable.ReadString(1322964).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319763)
          ElseIf StringTable.ReadString(1323015).Contains(sClipBoardCol) And sClipBoardCol.Length > 2 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1320311)
          ElseIf StringTable.ReadString(1323064).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(1319780)
          ElseIf StringTable.ReadString(1323135).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(888720)
          ElseIf StringTable.ReadString(1323184).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(888739)
          ElseIf StringTable.ReadString(1323233).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(888758)
          ElseIf StringTable.ReadString(1323282).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(888777)
          ElseIf StringTable.ReadString(1323331).Contains(sClipBoardCol) And sClipBoardCol.Length > 1 Then
            dtClipBoardMatriz.Columns(i).ColumnName = StringTable.ReadString(888796)
          End If
        Next
        If dtClipBoardMatriz.Columns.IndexOf(StringTable.ReadString(787492)) = -1 Or dtClipBoardMatriz.Columns.IndexOf(StringTable.ReadString(787375)) = -1 Or dtClipBoardMatriz.Columns.IndexOf(StringTable.ReadString(1154591)) = -1 Then
          DictionaryAddIn.ShowMessage(StringTable.ReadString(1323380), StringTable.ReadString(1319155), 0, 16, "", Nothing, StringTable.ReadString(12546))
        Else
          For i As Integer = 0 To acolumn.Length - 1
            If dtClipBoardMatriz.Columns.IndexOf(acolumn(i)) = -1 Then
              dtClipBoardMatriz.Columns.Add(acolumn(i))
            End If
          Next
          Try
            sSqlAdiciona = StringTable.ReadString(96495)
            sSqlAdiciona += StringTable.ReadString(1323620)
            sSqlAdiciona += StringTable.ReadString(1323747)
            sSqlAdiciona += StringTable.ReadString(1323889)
            sSqlAdiciona += StringTable.ReadString(1327973)
            Dim Scampo As String = ""
            Dim bHaConta, bHaTipo, bHaValor As Boolean
            Dim sConta As String
            Dim iTipo As Integer
            Dim dValor1, dValor2, dValor3 As Decimal
            Dim sDescricao As String
            Dim xValor As String
            For iLin As Integer = 1 To dtClipBoardMatriz.Rows.Count - 1
              If sUltimoDoc <> "" And dtClipBoardMatriz.Rows(iLin).Item(StringTable.ReadString(787392)).ToString().Trim() = "" Then
              End If
              If Not (dtClipBoardMatriz.Rows(iLin).Item(StringTable.ReadString(787492)).ToString().Trim() = "" And dtClipBoardMatriz.Rows(iLin).Item(StringTable.ReadString(787107)).ToString().Trim() = "") Then
                sUltimoDoc = dtClipBoardMatriz.Rows(iLin).Item(StringTable.ReadString(787392)).ToString().Trim()
                sSqlAdiciona += StringTable.ReadString(1328715)
                For iCol As Integer = 0 To acolumn.Length - 1
                  sSqlAdiciona = sSqlAdiciona & acolumn(iCol).ToString().Trim() & StringTable.ReadString(798982)
                Next
                sSqlAdiciona = Mid(sSqlAdiciona, 1, Len(sSqlAdiciona) - 2) & StringTable.ReadString(928945) & Right(StringTable.ReadString(1209933) & RTrim(LTrim(CStr(iLin))), 8) & StringTable.ReadString(794799)
                For iRegra As Integer = 0 To acolumn.Length - 1
                  If atype(iRegra) = StringTable.ReadString(107892) Then
                    Scampo = CStr(LookupHandlers.FormatAmount2(dtClipBoardMatriz.Rows(iLin).Item(acolumn(iRegra)).ToString().Trim(), StringTable.ReadString(13378), 2))
                    If (acolumn(iRegra) = StringTable.ReadString(1319882) Or acolumn(iRegra) = StringTable.ReadString(1319899) Or acolumn(iRegra) = StringTable.ReadString(1319916)) And dtClipBoardMatriz.Rows(iLin).Item(acolumn(iRegra)).ToString().Trim() = "" Then
                      Scampo = LookupHandlers.ExtractLeadingSegment(dtClipBoardMatriz.Rows(iLin).Item(acolumn(iRegra)).ToString().Trim(), aTamanho(iRegra), StringTable.ReadString(841564))
                      If Scampo = "" Then
                        Scampo = StringTable.ReadString(841564)
                      End If
                    End If
                  ElseIf atype(iRegra) = StringTable.ReadString(107705) Then
                    If dtClipBoardMatriz.Rows(iLin).Item(acolumn(iRegra)).ToString().Trim() = "" Then
                      Scampo = StringTable.ReadString(1025913)
                    Else
                      Scampo = StringTable.ReadString(928979) & LookupHandlers.FormatDate(dtClipBoardMatriz.Rows(iLin).Item(acolumn(iRegra)).ToString().Trim(), StringTable.ReadString(95327)) & StringTable.ReadString(892273)
                    End If
                  Else
                    Scampo = LookupHandlers.ExtractLeadingSegment(dtClipBoardMatriz.Rows(iLin).Item(acolumn(iRegra)).ToString().Trim(), aTamanho(iRegra), "")
                    If acolumn(iRegra) = StringTable.ReadString(787969) And dtClipBoardMatriz.Rows(iLin).Item(acolumn(iRegra)).ToString().Trim() = "" Then
                      Scampo = LookupHandlers.ExtractLeadingSegment(dtClipBoardMatriz.Rows(iLin).Item(acolumn(iRegra)).ToString().Trim(), aTamanho(iRegra), StringTable.ReadString(841564))
                      If Scampo = "" Then
                        Scampo = StringTable.ReadString(841564)
                      End If
                    End If
                  End If
                  If acolumn(iRegra) = StringTable.ReadString(787375) Then
                    xValor = UCase(Replace(Replace(Scampo, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                    Select Case xValor
                      Case StringTable.ReadString(1328774), StringTable.ReadString(782524), StringTable.ReadString(782539), StringTable.ReadString(782546), StringTable.ReadString(13381)
                        Scampo = StringTable.ReadString(13381)
                      Case StringTable.ReadString(1328799), StringTable.ReadString(1328818), StringTable.ReadString(107705), StringTable.ReadString(13387)
                        Scampo = StringTable.ReadString(13387)
                      Case StringTable.ReadString(782549), StringTable.ReadString(1328829), StringTable.ReadString(782576), StringTable.ReadString(95054), StringTable.ReadString(13390)
                        Scampo = StringTable.ReadString(13390)
                      Case StringTable.ReadString(1328842), StringTable.ReadString(881908), StringTable.ReadString(1328869), StringTable.ReadString(1328882), StringTable.ReadString(95057), StringTable.ReadString(13393)
                        Scampo = StringTable.ReadString(13393)
                      Case StringTable.ReadString(1328887), StringTable.ReadString(95051), StringTable.ReadString(842347)
                        Scampo = StringTable.ReadString(842347)
                      Case StringTable.ReadString(782694), StringTable.ReadString(782715), StringTable.ReadString(782728), StringTable.ReadString(1100630)
                        Scampo = StringTable.ReadString(1100630)
                      Case StringTable.ReadString(782656), StringTable.ReadString(782669), StringTable.ReadString(782684), StringTable.ReadString(782691), StringTable.ReadString(1100653)
                        Scampo = StringTable.ReadString(1100653)
                    End Select
                  End If
                  If acolumn(iRegra) = StringTable.ReadString(1320311) Then
                    Dim xTaxa As String = UCase(Replace(Replace(Scampo, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                    Select Case xTaxa
                      Case StringTable.ReadString(870129), StringTable.ReadString(1160277), StringTable.ReadString(13381), ""
                        Scampo = StringTable.ReadString(870129)
                      Case StringTable.ReadString(821403), StringTable.ReadString(1236031)
                        Scampo = StringTable.ReadString(821403)
                      Case StringTable.ReadString(94529), StringTable.ReadString(107892)
                        Scampo = StringTable.ReadString(94529)
                    End Select
                  End If
                  If atype(iRegra) = StringTable.ReadString(107892) Then
                    sSqlAdiciona = sSqlAdiciona & Scampo & StringTable.ReadString(798982)
                  ElseIf atype(iRegra) = StringTable.ReadString(107705) Then
                    sSqlAdiciona = sSqlAdiciona & Scampo & StringTable.ReadString(798982)
                  ElseIf Scampo = StringTable.ReadString(841564) Then
                    sSqlAdiciona = sSqlAdiciona & Scampo & StringTable.ReadString(798982)
                  Else
                    sSqlAdiciona = sSqlAdiciona & StringTable.ReadString(18808) & EscapeSqlText(Scampo) & StringTable.ReadString(827095)
                  End If
                Next
                sSqlAdiciona = Mid(sSqlAdiciona, 1, Len(sSqlAdiciona) - 2) & StringTable.ReadString(794957)
              End If
            Next
            bHaConta = False
            bHaTipo = False
            bHaValor = False
            sConta = ""
            iTipo = 0
            dValor1 = 0
            dValor2 = 0
            dValor3 = 0
            sDescricao = ""
            iLinhaDoc = 1
            For iLin As Integer = 1 To dtClipBoardMatriz.Rows.Count - 1
              If Not (dtClipBoardMatriz.Rows(iLin).Item(StringTable.ReadString(787492)).ToString().Trim() = "" And dtClipBoardMatriz.Rows(iLin).Item(StringTable.ReadString(787107)).ToString().Trim() = "") Then
                iLinhaDoc = iLin
              End If
              For iDist As Integer = 1 To 100
                sIndice = RTrim(LTrim(Str(iDist)))
                bHaConta = False
                bHaTipo = False
                bHaValor = False
                sConta = ""
                dValor1 = 0
                dValor2 = 0
                dValor3 = 0
                sDescricao = ""
                For iCol As Integer = 0 To dtClipBoardMatriz.Columns.Count - 1
                  If dtClipBoardMatriz.Rows(0).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "").Contains(StringTable.ReadString(1328904) & sIndice) Or dtClipBoardMatriz.Rows(0).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "").Contains(StringTable.ReadString(1328941) & sIndice) Then
                    If dtClipBoardMatriz.Rows(iLin).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                      bHaConta = True
                      sConta = CStr(LookupHandlers.LookupAccountNumber(dtClipBoardMatriz.Rows(iLin).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), ""), ""))
                    End If
                  End If
                Next
                For iCol As Integer = 0 To dtClipBoardMatriz.Columns.Count - 1
                  If dtClipBoardMatriz.Rows(0).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "").Contains(StringTable.ReadString(1328966) & sIndice) Or dtClipBoardMatriz.Rows(0).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "").Contains(StringTable.ReadString(1328999) & sIndice) Then
                    If dtClipBoardMatriz.Rows(iLin).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                      bHaTipo = True
                      If Not IsNumeric(dtClipBoardMatriz.Rows(iLin).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "")) Then
                        Dim xTipo As String = dtClipBoardMatriz.Rows(iLin).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "")
                        Select Case xTipo
                          Case StringTable.ReadString(1329026), StringTable.ReadString(13381)
                            iTipo = 1
                          Case StringTable.ReadString(1329035), StringTable.ReadString(13384)
                            iTipo = 2
                          Case StringTable.ReadString(1329046), StringTable.ReadString(13387)
                            iTipo = 3
                          Case StringTable.ReadString(1329055), StringTable.ReadString(13390)
                            iTipo = 4
                          Case StringTable.ReadString(1126425), StringTable.ReadString(13393)
                            iTipo = 5
                          Case StringTable.ReadString(1329066), StringTable.ReadString(842347)
                            iTipo = 6
                          Case StringTable.ReadString(1329073), StringTable.ReadString(1100630)
                            iTipo = 7
                          Case StringTable.ReadString(1329078), StringTable.ReadString(1100653)
                            iTipo = 8
                          Case StringTable.ReadString(1329089), StringTable.ReadString(1100682)
                            iTipo = 9
                          Case StringTable.ReadString(1329100), StringTable.ReadString(1100707)
                            iTipo = 10
                          Case StringTable.ReadString(1329111), StringTable.ReadString(1100736)
                            iTipo = 11
                          Case StringTable.ReadString(782647), StringTable.ReadString(1100758)
                            iTipo = 12
                          Case StringTable.ReadString(1329126), StringTable.ReadString(1329137)
                            iTipo = 13
                          Case StringTable.ReadString(1329142), StringTable.ReadString(1329151)
                            iTipo = 14
                          Case StringTable.ReadString(782539), StringTable.ReadString(1329156)
                            iTipo = 15
                          Case StringTable.ReadString(1329161), StringTable.ReadString(1329172)
                            iTipo = 16
                          Case StringTable.ReadString(782669), StringTable.ReadString(1329177)
                            iTipo = 17
                          Case StringTable.ReadString(1329182), StringTable.ReadString(1329195)
                            iTipo = 18
                          Case StringTable.ReadString(1329200), StringTable.ReadString(1329213)
                            iTipo = 19
                          Case StringTable.ReadString(881908), StringTable.ReadString(16902)
                            iTipo = 20
                          Case StringTable.ReadString(1329218), StringTable.ReadString(1329233)
                            iTipo = 21
                          Case StringTable.ReadString(1329238), StringTable.ReadString(1329253)
                            iTipo = 22
                          Case StringTable.ReadString(1329258), StringTable.ReadString(1329273)
                            iTipo = 23
                          Case StringTable.ReadString(1329278), StringTable.ReadString(1329293)
                            iTipo = 24
                          Case Else
                            iTipo = CInt(Val(dtClipBoardMatriz.Rows(iLin).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "")))
                        End Select
                      Else
                        iTipo = CInt(Val(dtClipBoardMatriz.Rows(iLin).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "")))
                      End If
                    End If
                  End If
                Next
                For iCol As Integer = 0 To dtClipBoardMatriz.Columns.Count - 1
                  If (dtClipBoardMatriz.Rows(0).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "") & StringTable.ReadString(108849)).Replace(StringTable.ReadString(96365), "").Contains(StringTable.ReadString(1329298) & sIndice & StringTable.ReadString(108849)) Or (dtClipBoardMatriz.Rows(0).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "") & StringTable.ReadString(108849)).Replace(StringTable.ReadString(96365), "").Contains(StringTable.ReadString(1329321) & sIndice & StringTable.ReadString(108849)) Then
                    If dtClipBoardMatriz.Rows(iLin).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                      bHaValor = True
                      dValor1 = CDec(Val(LookupHandlers.FormatAmount2(dtClipBoardMatriz.Rows(iLin).Item(iCol).ToString(), StringTable.ReadString(13378), 2)))
                    End If
                  End If
                  If (dtClipBoardMatriz.Rows(0).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "") & StringTable.ReadString(108849)).Replace(StringTable.ReadString(96365), "").Contains(StringTable.ReadString(1329338) & sIndice & StringTable.ReadString(108849)) Or (dtClipBoardMatriz.Rows(0).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "") & StringTable.ReadString(108849)).Replace(StringTable.ReadString(96365), "").Contains(StringTable.ReadString(1329359) & sIndice & StringTable.ReadString(108849)) Then
                    If dtClipBoardMatriz.Rows(iLin).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                      bHaValor = True
                      dValor2 = CDec(Val(LookupHandlers.FormatAmount2(dtClipBoardMatriz.Rows(iLin).Item(iCol).ToString(), StringTable.ReadString(13378), 2)))
                    End If
                  End If
                  If (dtClipBoardMatriz.Rows(0).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "") & StringTable.ReadString(108849)).Replace(StringTable.ReadString(96365), "").Contains(StringTable.ReadString(1329376) & sIndice & StringTable.ReadString(108849)) Or (dtClipBoardMatriz.Rows(0).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "") & StringTable.ReadString(108849)).Replace(StringTable.ReadString(96365), "").Contains(StringTable.ReadString(1329399) & sIndice & StringTable.ReadString(108849)) Then
                    If dtClipBoardMatriz.Rows(iLin).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                      bHaValor = True
                      dValor3 = CDec(Val(LookupHandlers.FormatAmount2(dtClipBoardMatriz.Rows(iLin).Item(iCol).ToString(), StringTable.ReadString(13378), 2)))
                    End If
                  End If
                Next
                For iCol As Integer = 0 To dtClipBoardMatriz.Columns.Count - 1
                  If (dtClipBoardMatriz.Rows(0).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "") & StringTable.ReadString(108849)).Replace(StringTable.ReadString(96365), "").Contains(StringTable.ReadString(1329418) & sIndice & StringTable.ReadString(108849)) Or (dtClipBoardMatriz.Rows(0).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "") & StringTable.ReadString(108849)).Replace(StringTable.ReadString(96365), "").Contains(StringTable.ReadString(1329447) & sIndice & StringTable.ReadString(108849)) Then
                    If dtClipBoardMatriz.Rows(iLin).Item(iCol).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim() <> "" Then
                      sDescricao = dtClipBoardMatriz.Rows(iLin).Item(iCol).ToString()
                    End If
                  End If
                Next
                If bHaConta And bHaTipo And bHaValor Then
                  sSqlAdiciona = sSqlAdiciona & StringTable.ReadString(1329464) & Right(StringTable.ReadString(1209933) & RTrim(LTrim(CStr(iLinhaDoc))), 8) & StringTable.ReadString(794799)
                  sSqlAdiciona = sSqlAdiciona + iTipo.ToString() + StringTable.ReadString(807734) +
                    EscapeSqlText(CStr(LookupHandlers.LookupAccountNumber(sConta.Trim(), ""))) + StringTable.ReadString(794799) +
                    LookupHandlers.FormatAmount2(Str(dValor1), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) +
                    LookupHandlers.FormatAmount2(Str(dValor2), StringTable.ReadString(13378), 2) + StringTable.ReadString(96368) +
                    LookupHandlers.FormatAmount2(Str(dValor3), StringTable.ReadString(13378), 2) + StringTable.ReadString(807734) +
                    EscapeSqlText(LookupHandlers.ExtractLeadingSegment(sDescricao.Trim(), 30, "")) + StringTable.ReadString(39364)
                End If
              Next
              sSqlAdiciona = Mid(sSqlAdiciona, 1, Len(sSqlAdiciona) - 2) & StringTable.ReadString(794957)
            Next
            sSqlAdiciona = sSqlAdiciona & StringTable.ReadString(1329660).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
            sSqlAdiciona += StringTable.ReadString(1323620)
            sSqlAdiciona += StringTable.ReadString(1323747)
            sSqlAdiciona += StringTable.ReadString(1052672)
            DictionaryAddIn.EnsureConnected(False)
            comando2.Connection = DictionaryAddIn.Connection
            comando2.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
            comando2.CommandType = CommandType.Text
            comando2.CommandText = StringTable.ReadString(910211)
            comando2.ExecuteNonQuery()
            comando2.CommandText = StringTable.ReadString(910425)
            comando2.ExecuteNonQuery()
            comando2.CommandText = sSqlAdiciona
            comando2.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
            comando2.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
            DictionaryAddIn.BypassTriggers = True
            comando2.ExecuteNonQuery()
            DictionaryAddIn.BypassTriggers = False
            sResultado = comando2.Parameters(StringTable.ReadString(912677)).Value.ToString()
            comando2.CommandText = StringTable.ReadString(910211)
            comando2.ExecuteNonQuery()
            DictionaryAddIn.ShowMessage(StringTable.ReadString(1391640) & sResultado.Trim(), StringTable.ReadString(1391745), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
            Clipboard.Clear()
          Catch ex As Exception
            DictionaryAddIn.BypassTriggers = False
            Try
              comando2.CommandText = StringTable.ReadString(910211)
              comando2.ExecuteNonQuery()
            Catch
            End Try
            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(1391802), 0, 16, "", Color.Red, StringTable.ReadString(12546))
          End Try
        End If
      End If
      comando2.Dispose()
    End Sub

    Private Shared Function EscapeSqlText(value As String) As String
      If value Is Nothing Then
        Return ""
      End If
      Return value.Replace("'", "''")
    End Function
  End Class
End Namespace
