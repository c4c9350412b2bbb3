Imports System.Data.SqlClient

Namespace App
Partial Friend Class ClickHandlers

#Region "Graphic Grid Events"

  Public Shared Sub PasteBomTransaction(ByVal sender As Object, ByVal e As EventArgs)
    Dim mensajeDeError As String = ""
    Dim strDetalle As String
    Dim strSangria As String
    Dim Comando As SqlCommand = New SqlCommand()
    Dim DataReader1 As SqlDataReader
    Dim strValores As String
    Dim RetMessage As String
    Dim dtResult As DataTable = New DataTable
    Dim strColumna As String
    Dim RetValue As String
    Dim iCol As Integer
    Dim i As Integer
    Dim LastRow As Integer = 0

    If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
      DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
      Exit Sub
    End If

    If Not LookupHandlers.PasteClipboardIntoTable(dtResult) Then
      If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1205984), StringTable.ReadString(1206228), 0, 4, 16) = 6 Then
        ClipboardReporter.GeneraLayout()
        Exit Sub
      End If
    Else
      If DictionaryAddIn.HasErrors Then
        DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
        Exit Sub
      End If
      If DictionaryAddIn.IsProcessing Then
        DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
        Exit Sub
      End If

      Dim bCambios As Boolean = DictionaryAddIn.TrxWindow.IsChanged

      Try
        Dim strValor As String
        Dim remCol(15) As String
        Dim longitudCampo(15) As Integer
        Dim TipodeCampo(15) As String

        remCol(0) = StringTable.ReadString(787699)
        remCol(1) = StringTable.ReadString(1124328)
        remCol(2) = StringTable.ReadString(787141)
        remCol(3) = StringTable.ReadString(787492)
        remCol(4) = StringTable.ReadString(1206275)
        remCol(5) = StringTable.ReadString(1206300)
        remCol(6) = StringTable.ReadString(1206335)
        remCol(7) = StringTable.ReadString(787124)
        remCol(8) = StringTable.ReadString(1206362)
        remCol(9) = StringTable.ReadString(787341)
        remCol(10) = StringTable.ReadString(1154460)
        remCol(11) = StringTable.ReadString(1206391)
        remCol(12) = StringTable.ReadString(916379)
        remCol(13) = StringTable.ReadString(1154574)
        remCol(14) = StringTable.ReadString(1206406)
        remCol(15) = StringTable.ReadString(1206431)

        TipodeCampo(0) = StringTable.ReadString(95057)
        TipodeCampo(1) = StringTable.ReadString(107705)
        TipodeCampo(2) = StringTable.ReadString(95057)
        TipodeCampo(3) = StringTable.ReadString(95057)
        TipodeCampo(4) = StringTable.ReadString(95057)
        TipodeCampo(5) = StringTable.ReadString(107892)
        TipodeCampo(6) = StringTable.ReadString(107892)
        TipodeCampo(7) = StringTable.ReadString(95057)
        TipodeCampo(8) = StringTable.ReadString(107892)
        TipodeCampo(9) = StringTable.ReadString(95057)
        TipodeCampo(10) = StringTable.ReadString(107892)
        TipodeCampo(11) = StringTable.ReadString(107705)
        TipodeCampo(12) = StringTable.ReadString(107705)
        TipodeCampo(13) = StringTable.ReadString(107705)
        TipodeCampo(14) = StringTable.ReadString(95057)
        TipodeCampo(15) = StringTable.ReadString(107892)

        longitudCampo(0) = 19
        longitudCampo(1) = 9
        longitudCampo(2) = 11
        longitudCampo(3) = 15
        longitudCampo(4) = 31
        longitudCampo(5) = 9
        longitudCampo(6) = 9
        longitudCampo(7) = 31
        longitudCampo(8) = 9
        longitudCampo(9) = 21
        longitudCampo(10) = 9
        longitudCampo(11) = 8
        longitudCampo(12) = 8
        longitudCampo(13) = 8
        longitudCampo(14) = 21
        longitudCampo(15) = 9

        LastRow = 0 : strValor = ""

        For iCol = 0 To dtResult.Columns.Count - 1
          strColumna = CStr(LookupHandlers.ExtractAlphanumericToken(dtResult.Rows(0).Item(iCol).ToString()))
          If strColumna = "" Then Continue For

          If StringTable.ReadString(1206456).Contains(strColumna) And strColumna.Length > 2 Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(787699)
          ElseIf StringTable.ReadString(1206535).Contains(strColumna) Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(1124328)
          ElseIf StringTable.ReadString(1206628).Contains(strColumna) Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(787141)
          ElseIf StringTable.ReadString(1206719).Contains(strColumna) Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(787492)
          ElseIf StringTable.ReadString(1206768).Contains(strColumna) Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(1206275)
          ElseIf StringTable.ReadString(1206841).Contains(strColumna) Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(1206300)
          ElseIf StringTable.ReadString(1206914).Contains(strColumna) Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(1206335)
          ElseIf StringTable.ReadString(1206959).Contains(strColumna) Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(1206406)
          ElseIf StringTable.ReadString(1207211).Contains(strColumna) Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(1206431)
          ElseIf StringTable.ReadString(1207561).Contains(strColumna) And strColumna.Length > 2 Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(787124)
          ElseIf StringTable.ReadString(1207676).Contains(strColumna) Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(1206362)
          ElseIf StringTable.ReadString(1207737).Contains(strColumna) Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(787341)
          ElseIf StringTable.ReadString(1207917).Contains(strColumna) Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(1154460)
          ElseIf StringTable.ReadString(1208071).Contains(strColumna) Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(1206391)
          ElseIf StringTable.ReadString(1208134).Contains(strColumna) Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(916379)
          ElseIf StringTable.ReadString(1208189).Contains(strColumna) And strColumna.Length > 2 Then
            dtResult.Columns(iCol).ColumnName = StringTable.ReadString(1154574)
          End If
        Next

        If (dtResult.Columns.IndexOf(StringTable.ReadString(787141)) = -1) Or (dtResult.Columns.IndexOf(StringTable.ReadString(1206275)) = -1) Or (dtResult.Columns.IndexOf(StringTable.ReadString(787124)) = -1) Then
          DictionaryAddIn.ShowMessage(StringTable.ReadString(1208236), StringTable.ReadString(1206228), 0, 16, "", Nothing, StringTable.ReadString(12546))
          Exit Sub
        End If

        For iCol = 0 To remCol.Length - 1
          If (dtResult.Columns.IndexOf(remCol(iCol)) = -1) Then
            dtResult.Columns.Add(remCol(iCol))
          End If
        Next

        Comando.Connection = DictionaryAddIn.Connection
        Comando.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
        Comando.CommandType = CommandType.Text

        dtResult.Rows(0).Delete()

        strValores = StringTable.ReadString(1061910)
        strValores = strValores & StringTable.ReadString(1208436)
        strValores = strValores & StringTable.ReadString(1208608)
        strValores = strValores & StringTable.ReadString(1063538)

        Dim iRow As Integer
        Dim strDato As String

        For iRow = 0 To dtResult.Rows.Count - 1
          If dtResult.Rows(iRow).Item(StringTable.ReadString(1206275)).ToString().Trim() <> "" Then
            LastRow = LastRow + 1
          End If

          strValores = strValores & StringTable.ReadString(1209854)

          For iCol = 0 To remCol.Length - 1
            strValores = strValores & remCol(iCol).ToString().Trim() & StringTable.ReadString(798982)
          Next

          strValores = Mid(strValores, 1, Len(strValores) - 2) & StringTable.ReadString(928945) & Right(StringTable.ReadString(1209933) & LastRow.ToString().Trim(), 8) & StringTable.ReadString(794799)

          For iCol = 0 To remCol.Length - 1
            If remCol(iCol) = StringTable.ReadString(1206335) Then
              strDato = dtResult.Rows(iRow).Item(remCol(iCol)).ToString().ToUpper().Trim()
              Select Case strDato
                Case StringTable.ReadString(1209950)
                  dtResult.Rows(iRow).Item(remCol(iCol)) = StringTable.ReadString(13381)
                Case StringTable.ReadString(1209957), StringTable.ReadString(1209980)
                  dtResult.Rows(iRow).Item(remCol(iCol)) = StringTable.ReadString(13384)
                Case StringTable.ReadString(1209985), StringTable.ReadString(782691), ""
                  dtResult.Rows(iRow).Item(remCol(iCol)) = StringTable.ReadString(13387)
              End Select
            End If

            If remCol(iCol) = StringTable.ReadString(1124328) And dtResult.Rows(iRow).Item(remCol(iCol)).ToString().Trim() = "" Then
              dtResult.Rows(iRow).Item(remCol(iCol)) = LookupHandlers.FormatDate(dtResult.Rows(iRow).Item(remCol(iCol)).ToString().Trim(), Today.ToShortDateString())
            End If
            If remCol(iCol) = StringTable.ReadString(1206300) And dtResult.Rows(iRow).Item(remCol(iCol)).ToString().Trim() = "" Then
              dtResult.Rows(iRow).Item(remCol(iCol)) = StringTable.ReadString(13381)
            End If
            If remCol(iCol) = StringTable.ReadString(1206362) And dtResult.Rows(iRow).Item(remCol(iCol)).ToString().Trim() = "" Then
              dtResult.Rows(iRow).Item(remCol(iCol)) = StringTable.ReadString(13381)
            End If
            If remCol(iCol) = StringTable.ReadString(1206431) And dtResult.Rows(iRow).Item(remCol(iCol)).ToString().Trim() = "" Then
              dtResult.Rows(iRow).Item(remCol(iCol)) = StringTable.ReadString(13381)
            End If
            If remCol(iCol) = StringTable.ReadString(1154460) And dtResult.Rows(iRow).Item(remCol(iCol)).ToString().Trim() = "" Then
              dtResult.Rows(iRow).Item(remCol(iCol)) = StringTable.ReadString(13381)
            End If

            If TipodeCampo(iCol) = StringTable.ReadString(107892) Then
              RetValue = CStr(LookupHandlers.FormatAmount2(dtResult.Rows(iRow).Item(remCol(iCol)).ToString().Trim(), StringTable.ReadString(13378), 2))
            ElseIf TipodeCampo(iCol) = StringTable.ReadString(107705) Then
              RetValue = If(dtResult.Rows(iRow).Item(remCol(iCol)).ToString().Trim() = "", StringTable.ReadString(841538), StringTable.ReadString(928979) & LookupHandlers.FormatDate(dtResult.Rows(iRow).Item(remCol(iCol)).ToString().Trim(), StringTable.ReadString(95327)) & StringTable.ReadString(892273))
            ElseIf TipodeCampo(iCol) = StringTable.ReadString(95057) Then
              RetValue = If(dtResult.Rows(iRow).Item(remCol(iCol)).ToString().Trim() = "", StringTable.ReadString(841538), LookupHandlers.FormatQuotedSegment(dtResult.Rows(iRow).Item(remCol(iCol)).ToString().Trim(), longitudCampo(iCol), ""))
            Else
              RetValue = If(dtResult.Rows(iRow).Item(remCol(iCol)).ToString().Trim() = "", StringTable.ReadString(841538), LookupHandlers.ExtractLeadingSegment(dtResult.Rows(iRow).Item(remCol(iCol)).ToString().Trim(), longitudCampo(iCol), ""))
            End If

            If RetValue = StringTable.ReadString(841564) Then
              strValores = strValores & RetValue & StringTable.ReadString(798982)
            ElseIf TipodeCampo(iCol) = StringTable.ReadString(107892) Then
              strValores = strValores & RetValue & StringTable.ReadString(798982)
            ElseIf TipodeCampo(iCol) = StringTable.ReadString(107705) Then
              strValores = strValores & RetValue & StringTable.ReadString(798982)
            ElseIf TipodeCampo(iCol) = StringTable.ReadString(95057) Then
              strValores = strValores & RetValue & StringTable.ReadString(798982)
            Else
              strValores = strValores & StringTable.ReadString(18808) & RetValue & StringTable.ReadString(827095)
            End If
          Next

          strValores = Mid(strValores, 1, Len(strValores) - 2) & StringTable.ReadString(794957)
        Next

        strValores = strValores & StringTable.ReadString(1063644)
        strValores = strValores & StringTable.ReadString(1063663)
        strValores = strValores & StringTable.ReadString(1063690)
        strValores = strValores & StringTable.ReadString(1063924)
        strValores = strValores & StringTable.ReadString(96495)
        strValores = strValores & StringTable.ReadString(1210002).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
        strValores = strValores & StringTable.ReadString(1227162)
        strValores = strValores & StringTable.ReadString(910160)

        With Comando
          .Connection = DictionaryAddIn.Connection
          .CommandType = CommandType.Text
          .CommandText = strValores

          Dim strTrxId As String = DictionaryAddIn.TrxWindow.TrxId.Value.ToString().Trim()

          .Parameters.AddWithValue(StringTable.ReadString(1227332), DictionaryAddIn.TrxWindow.TrxId.Value.ToString().Trim())
          .Parameters(StringTable.ReadString(1227332)).Direction = ParameterDirection.Input
          .Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
          .Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output

          DictionaryAddIn.WriteSessionLog(StringTable.ReadString(1083769), StringTable.ReadString(1227347), mensajeDeError, "")

          DictionaryAddIn.BypassTriggers = True
          Try
            DataReader1 = .ExecuteReader()
          Finally
            DictionaryAddIn.BypassTriggers = False
          End Try
        End With

        dtResult.Clear()
        Try
          dtResult.Load(DataReader1)
        Finally
          DataReader1.Close()
        End Try

        RetMessage = Comando.Parameters(StringTable.ReadString(912677)).Value.ToString().Trim()

        If RetMessage <> "" Then
          DictionaryAddIn.ShowMessage(RetMessage, StringTable.ReadString(1227384), 0, 0, "", Color.Red, StringTable.ReadString(12546))
          Exit Sub
        End If

        mensajeDeError = ""
        strValor = ""

        mensajeDeError += StringTable.ReadString(1227447)
        mensajeDeError += StringTable.ReadString(1227593)

        i = 1

        For Each rows As DataRow In dtResult.Rows
          If strValor <> rows(StringTable.ReadString(1227743)) And (strValor <> "") Then
            mensajeDeError += StringTable.ReadString(1227756)
            mensajeDeError += StringTable.ReadString(1227904)
            mensajeDeError += StringTable.ReadString(1228056)
            mensajeDeError += StringTable.ReadString(1228123)
            i = 1
          End If

          If strValor <> rows(StringTable.ReadString(1227743)) Then
            mensajeDeError += StringTable.ReadString(1227756)

            If rows(StringTable.ReadString(1124328)).ToString().Trim() <> "" Then
              mensajeDeError += StringTable.ReadString(1228194)
              mensajeDeError = mensajeDeError & StringTable.ReadString(1228255) & CDate(rows(StringTable.ReadString(1124328))).ToString(StringTable.ReadString(1057101)) & StringTable.ReadString(1056540)
            End If

            mensajeDeError += StringTable.ReadString(1228318)
            mensajeDeError = mensajeDeError & StringTable.ReadString(1228389) & rows(StringTable.ReadString(787141)).ToString().Trim() & StringTable.ReadString(1056540)
            mensajeDeError += StringTable.ReadString(1228462)
            mensajeDeError = mensajeDeError & StringTable.ReadString(1228531) & rows(StringTable.ReadString(787492)).ToString().Trim() & StringTable.ReadString(1056540)
            mensajeDeError += StringTable.ReadString(1228602)
            mensajeDeError = mensajeDeError & StringTable.ReadString(1228669) & rows(StringTable.ReadString(1206275)).ToString().Trim() & StringTable.ReadString(1056540)
            mensajeDeError += StringTable.ReadString(1228738)
            mensajeDeError = mensajeDeError & StringTable.ReadString(1228817) & CInt(rows(StringTable.ReadString(1206300)) * rows(StringTable.ReadString(1053557))).ToString().Trim() & StringTable.ReadString(852650)
            mensajeDeError += StringTable.ReadString(1228896)

            Dim strEstado As String = rows(StringTable.ReadString(1206335)).ToString().ToUpper().Replace(StringTable.ReadString(108849), "").Trim()
            Select Case strEstado
              Case StringTable.ReadString(1209950), StringTable.ReadString(13381)
                mensajeDeError += StringTable.ReadString(1228999)
              Case StringTable.ReadString(1209957), StringTable.ReadString(13384)
                mensajeDeError += StringTable.ReadString(1229106)
              Case StringTable.ReadString(1209985), StringTable.ReadString(13387)
                mensajeDeError += StringTable.ReadString(1229231)
            End Select

            If rows(StringTable.ReadString(1206406)).ToString().Trim() <> "" Then
              mensajeDeError += StringTable.ReadString(1227756)
              mensajeDeError += StringTable.ReadString(1229348)
              mensajeDeError += StringTable.ReadString(1229435)
              mensajeDeError += StringTable.ReadString(1229526)
              mensajeDeError += StringTable.ReadString(1229710)
              mensajeDeError = mensajeDeError & StringTable.ReadString(1229898) & rows(StringTable.ReadString(1206406)).ToString().Trim() & StringTable.ReadString(1056540)
              mensajeDeError += StringTable.ReadString(1229965)
              mensajeDeError = mensajeDeError & StringTable.ReadString(1230034) & CInt(rows(StringTable.ReadString(1206431)) * rows(StringTable.ReadString(1053557))).ToString().Trim() & StringTable.ReadString(1056540)
              mensajeDeError += StringTable.ReadString(1230105)
              mensajeDeError += StringTable.ReadString(1230176)
              mensajeDeError += StringTable.ReadString(1230251)
              mensajeDeError += StringTable.ReadString(1230318)
              mensajeDeError += StringTable.ReadString(1227756)
              mensajeDeError += StringTable.ReadString(1227904)
            End If
          End If

          strValor = CStr(rows(StringTable.ReadString(1227743)))

          mensajeDeError += StringTable.ReadString(1084300)
          mensajeDeError += StringTable.ReadString(1084403)
          mensajeDeError += StringTable.ReadString(1230389)
          mensajeDeError += StringTable.ReadString(1230492)

          strSangria = ""
          strDetalle = ""

          Dim iTipo As Integer = CInt(rows(StringTable.ReadString(1053574)))

          If iTipo = 2 And rows(StringTable.ReadString(787341)).ToString().Trim() <> "" Then
            strDetalle += StringTable.ReadString(1230599)
            strDetalle += StringTable.ReadString(1230684)
            strDetalle += StringTable.ReadString(1230773)
            strDetalle += StringTable.ReadString(1230955)
            strDetalle += StringTable.ReadString(1231141)
            strDetalle += StringTable.ReadString(1231222)
            strDetalle += StringTable.ReadString(1231307)
            strDetalle += StringTable.ReadString(1231437)
            strDetalle += StringTable.ReadString(1230773)
            strDetalle += StringTable.ReadString(1231484)
            strDetalle = strDetalle & StringTable.ReadString(1231553) & rows(StringTable.ReadString(787341)).ToString().Trim() & StringTable.ReadString(1057825)
            strDetalle += StringTable.ReadString(1231622)
            strDetalle += StringTable.ReadString(1231691)
            strDetalle += StringTable.ReadString(1231764)
            strDetalle += StringTable.ReadString(1231829)
            strDetalle += StringTable.ReadString(1227447)
            strDetalle += StringTable.ReadString(1231898)
          End If

          If iTipo = 3 And rows(StringTable.ReadString(787341)).ToString().Trim() <> "" Then
            strDetalle += StringTable.ReadString(1230599)
            strDetalle += StringTable.ReadString(1230684)
            strDetalle += StringTable.ReadString(1230773)
            strDetalle += StringTable.ReadString(1230955)
            strDetalle += StringTable.ReadString(1231141)
            strDetalle += StringTable.ReadString(1231222)
            strDetalle += StringTable.ReadString(1231307)
            strDetalle += StringTable.ReadString(1231437)
            strDetalle += StringTable.ReadString(1230773)
            strDetalle += StringTable.ReadString(1232046)
            strDetalle = strDetalle & StringTable.ReadString(1090449) & rows(StringTable.ReadString(787341)).ToString().Trim() & StringTable.ReadString(1057825)
            strDetalle += StringTable.ReadString(1232109)
            strDetalle = strDetalle & StringTable.ReadString(1088252) & CInt(rows(StringTable.ReadString(1154460)) * rows(StringTable.ReadString(1053557))).ToString().Trim() & StringTable.ReadString(1057825)
            strDetalle += StringTable.ReadString(1231622)
            strDetalle += StringTable.ReadString(1231691)
            strDetalle += StringTable.ReadString(1231764)
            strDetalle += StringTable.ReadString(1231829)
            strDetalle += StringTable.ReadString(1227447)
            strDetalle += StringTable.ReadString(1227593)
          End If

          If strDetalle.Trim() <> "" Then
            If i < 8 Then
              strSangria = strSangria & StringTable.ReadString(1084510) & i.ToString() & StringTable.ReadString(1232176)
            Else
              For iCol = 8 To i
                strSangria += StringTable.ReadString(1232273)
                strSangria += StringTable.ReadString(1232403)
                strSangria += StringTable.ReadString(1232494)
              Next
            End If
          End If

          mensajeDeError = mensajeDeError & strSangria & strDetalle
          mensajeDeError += StringTable.ReadString(1232587)

          i = i + 1
        Next

        If strValor <> "" Then
          mensajeDeError += StringTable.ReadString(1227756)
          mensajeDeError += StringTable.ReadString(1227904)
          mensajeDeError += StringTable.ReadString(1228056)
          mensajeDeError += StringTable.ReadString(1228123)
        End If

        If DictionaryAddIn.ShowErrorMessages Then
          DictionaryAddIn.ShowMessage(mensajeDeError, StringTable.ReadString(1232680), 0, 0, "", Nothing, StringTable.ReadString(12546))
        Else
          LookupHandlers.ShowTextInExternalTool(mensajeDeError)
        End If

      Catch ex As Exception

        DictionaryAddIn.ShowMessage(StringTable.ReadString(1232721) & ex.Message, StringTable.ReadString(847159), 0, 0, "", Color.Red, StringTable.ReadString(12546))

      End Try
    End If

  End Sub

#End Region

End Class
End Namespace
