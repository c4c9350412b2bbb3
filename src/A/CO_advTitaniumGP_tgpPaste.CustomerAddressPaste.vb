Imports Microsoft.Dexterity.Bridge
Imports System.ServiceModel.Description
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.IO.Stream
Imports System.Math

Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
  Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_CustomerAddressPaste(ByVal e As Object, ByVal g As EventArgs)
      Dim lsId As String
      Dim sCol As String
      Dim NoHeader As Boolean
      Dim Cmd As New SqlCommand
      Dim X As Integer
      Dim Cols() As String
      Dim Lens() As Integer
      Dim Typs() As String
      Dim EmptyString As String
      Dim DT As New DataTable
      Dim msgcolor As System.Drawing.Color

      NoHeader = False
      CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = True
      If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False Or CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False Then
        Dim lLicense As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("Copy and Paste License", "Contacte con su proveedor de TitaniumGP para obtener su clave.", 0, 0, CStr(0), Color.Red)
        GoTo EndOfSub
      End If

      If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(DT) Then
        Dim lResp As Boolean = CO_advTitaniumGP_tgpFunctions.CO_advTemplate("CO_GetCustomerAddressTemplate", "Clave: CO_GetCustomerAddressTemplate" & vbCrLf & _
          "Objeto: Plantillas de proceso ""Paste"" del procedimiento automatico.", 1, 0, Nothing) = 1
        If lResp Then
          CO_advTitaniumGP_tgpPasteTemplates.CO_GetCustomerAddressTemplate()
        End If
        GoTo EndOfSub
      End If
      If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then 'Algunos Menus y Opciones quedan Disabled
        CO_advTitaniumGP_TitaniumGP.CO_advMessage("Desactivar Funcionalidad", "Funcionalidad Desactivada por el Administrador", 0, 0, "", msgcolor)
        GoTo EndOfSub
      End If
      If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then 'Todo Disabled
        CO_advTitaniumGP_TitaniumGP.CO_advMessage("Desactivada en Versión Libre", "Funcionalidad Desactivada por el Administrador", 0, 0, "", msgcolor)
        GoTo EndOfSub
      End If

      CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
      If CType(CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow, WindowProxy).IsChanged Then
        Dim response As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("A D V E R T Ê N C I A !!!", _
          "A tela está em edição e isto pode provocar acúmulos no banco de dados." & vbCrLf & _
          "Para continuar é preciso salvar primeiro o endereço que está na tela", _
          0, 0, "", msgcolor)
        GoTo EndOfSub
      End If

      Try
        ReDim Cols(46)
        ReDim Typs(46)
        ReDim Lens(46)

        Cols(0) = "ADRSCODE"
        Cols(1) = "CUSTNMBR"
        Cols(2) = "ADDRESS1"
        Cols(3) = "ADDRESS2"
        Cols(4) = "ADDRESS3"
        Cols(5) = "CITY"
        Cols(6) = "STATE"
        Cols(7) = "ZIP"
        Cols(8) = "CCode"
        Cols(9) = "TAXSCHID"
        Cols(10) = "SLPRSNID"
        Cols(11) = "UPSZONE"
        Cols(12) = "SHIPMTHD"
        Cols(13) = "FIELD13"
        Cols(14) = "PHONE1"
        Cols(15) = "PHONE2"
        Cols(16) = "PHONE3"
        Cols(17) = "FIELD17"
        Cols(18) = "FIELD18"
        Cols(19) = "FIELD19"
        Cols(20) = "FIELD20"
        Cols(21) = "FIELD21"
        Cols(22) = "FIELD22"
        Cols(23) = "FIELD23"
        Cols(24) = "FIELD24"
        Cols(25) = "FIELD25"
        Cols(26) = "FIELD26"
        Cols(27) = "FIELD27"
        Cols(28) = "FIELD28"
        Cols(29) = "FIELD29"
        Cols(30) = "FIELD30"
        Cols(31) = "FIELD31"
        Cols(32) = "FIELD32"
        Cols(33) = "FIELD33"
        Cols(34) = "FIELD34"
        Cols(35) = "FIELD35"
        Cols(36) = "FIELD36"
        Cols(37) = "FIELD37"
        Cols(38) = "FIELD38"
        Cols(39) = "FIELD39"
        Cols(40) = "FIELD40"
        Cols(41) = "FIELD41"
        Cols(42) = "FIELD42"
        Cols(43) = "FIELD43"
        Cols(44) = "FIELD44"
        Cols(45) = "FIELD45"
        Cols(46) = "FIELD46"

        Typs(0) = "Char"
        Typs(1) = "Char"
        Typs(2) = "Char"
        Typs(3) = "Char"
        Typs(4) = "Char"
        Typs(5) = "Char"
        Typs(6) = "Char"
        Typs(7) = "Char"
        Typs(8) = "Char"
        Typs(9) = "Char"
        Typs(10) = "Char"
        Typs(11) = "Char"
        Typs(12) = "Char"
        Typs(13) = "Char"
        Typs(14) = "Char"
        Typs(15) = "Char"
        Typs(16) = "Char"
        Typs(17) = "Char"
        Typs(18) = "Char"
        Typs(19) = "Numeric"
        Typs(20) = "Char"
        Typs(21) = "Char"
        Typs(22) = "Char"
        Typs(23) = "Char"
        Typs(24) = "Char"
        Typs(25) = "Char"
        Typs(26) = "Numeric"
        Typs(27) = "Numeric"
        Typs(28) = "Char"
        Typs(29) = "Char"
        Typs(30) = "Char"
        Typs(31) = "Char"
        Typs(32) = "Char"
        Typs(33) = "Char"
        Typs(34) = "Char"
        Typs(35) = "Char"
        Typs(36) = "Char"
        Typs(37) = "Char"
        Typs(38) = "Char"
        Typs(39) = "Char"
        Typs(40) = "Char"
        Typs(41) = "Char"
        Typs(42) = "Char"
        Typs(43) = "Char"
        Typs(44) = "Char"
        Typs(45) = "Char"
        Typs(46) = "Char"

        Lens(0) = 15
        Lens(1) = 15
        Lens(2) = 60
        Lens(3) = 60
        Lens(4) = 60
        Lens(5) = 35
        Lens(6) = 29
        Lens(7) = 10
        Lens(8) = 11
        Lens(9) = 15
        Lens(10) = 15
        Lens(11) = 3
        Lens(12) = 15
        Lens(13) = 15
        Lens(14) = 21
        Lens(15) = 21
        Lens(16) = 21
        Lens(17) = 21
        Lens(18) = 15
        Lens(19) = 15
        Lens(20) = 15
        Lens(21) = 15
        Lens(22) = 15
        Lens(23) = 15
        Lens(24) = 15
        Lens(25) = 15
        Lens(26) = 15
        Lens(27) = 15
        Lens(28) = 15
        Lens(29) = 15
        Lens(30) = 15
        Lens(31) = 15
        Lens(32) = 15
        Lens(33) = 15
        Lens(34) = 15
        Lens(35) = 15
        Lens(36) = 15
        Lens(37) = 15
        Lens(38) = 15
        Lens(39) = 15
        Lens(40) = 15
        Lens(41) = 15
        Lens(42) = 15
        Lens(43) = 15
        Lens(44) = 15
        Lens(45) = 15
        Lens(46) = 15

        For X = 0 To DT.Columns.Count - 1
          sCol = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(DT.Rows(0)(X).ToString)
          If PastePictures.Contains(sCol) And sCol.Length > 0 Then
            Dim lPicture As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("Imagen no soportada por ahora", _
              "Se eliminan todas las columnas que contengan imagenes o pictures", _
              0, 0, "", Color.Red)
            GoTo EndOfSub
          ElseIf PASTEFix.Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD33"
            NoHeader = True
          ElseIf "ADRSCODE".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "ADRSCODE"
          ElseIf "CUSTNMBR".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "CUSTNMBR"
          ElseIf PasteZip1.Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "ADDRESS1"
          ElseIf PasteZip2.Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "ADDRESS2"
          ElseIf PasteZip3.Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "ADDRESS3"
          ElseIf PasteCity.Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "CITY"
          ElseIf PasteState.Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "STATE"
          ElseIf PasteZip.Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "ZIP"
          ElseIf PasteCountry.Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "CCode"
          ElseIf PasteTaxSchID.Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "TAXSCHID"
          ElseIf PasteSlpRSNID.Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "SLPRSNID"
          ElseIf PasteUPSZone.Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "UPSZONE"
          ElseIf PasteShipMTHD.Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "SHIPMTHD"
          ElseIf "FIELD13".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD13"
          ElseIf PastePhone1.Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "PHONE1"
          ElseIf PastePhone2.Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "PHONE2"
          ElseIf PastePhone3.Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "PHONE3"
          ElseIf "FIELD17".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD17"
          ElseIf "FIELD18".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD18"
          ElseIf "FIELD19".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD19"
          ElseIf "FIELD20".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD20"
          ElseIf "FIELD21".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD21"
          ElseIf "FIELD22".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD22"
          ElseIf "FIELD23".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD23"
          ElseIf "FIELD24".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD24"
          ElseIf "FIELD25".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD25"
          ElseIf "FIELD26".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD26"
          ElseIf "FIELD27".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD27"
          ElseIf "FIELD28".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD28"
          ElseIf "FIELD29".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD29"
          ElseIf "FIELD30".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD30"
          ElseIf "FIELD31".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD31"
          ElseIf "FIELD32".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD32"
          ElseIf "FIELD34".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD34"
          ElseIf "FIELD35".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD35"
          ElseIf "FIELD36".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD36"
          ElseIf "FIELD37".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD37"
          ElseIf "FIELD38".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD38"
          ElseIf "FIELD39".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD39"
          ElseIf "FIELD40".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD40"
          ElseIf "FIELD41".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD41"
          ElseIf "FIELD42".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD42"
          ElseIf "FIELD43".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD43"
          ElseIf "FIELD44".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD44"
          ElseIf "FIELD45".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD45"
          ElseIf "FIELD46".Contains(sCol) And sCol.Length > 0 Then
            DT.Columns(X).ColumnName = "FIELD46"
          End If
        Next

        If DT.Columns.IndexOf("ADRSCODE") = -1 Or DT.Columns.IndexOf("CUSTNMBR") = -1 Then
          CO_advTitaniumGP_TitaniumGP.CO_advMessage("Exportar a Panacea", _
            "El Contenido Copiado No Contiene Columna con Titulo Reconocible. " & _
            "Revisar Contenido, Algebra en Windows debe estar en Ingles", _
            0, 0, "", msgcolor)
          GoTo EndOfSub
        End If

        For Each item In DT.Columns
          Debug.Print(item.ColumnName)
        Next
        If NoHeader And DT.Columns.Count = 0 Then
          CO_advTitaniumGP_TitaniumGP.CO_advMessage("Exportar a Panacea", _
            "El Contenido Copiado No Contiene Columnas Reconocibles. " & _
            "Revisar Contenido, Se Permiten Maximo 16 campos para este Modulo", _
            0, 0, "", msgcolor)
          GoTo EndOfSub
        End If
        For X = 0 To Cols.Length - 1
          'Si no existe lo creamos
          If DT.Columns.IndexOf(Cols(X)) = -1 Then
            Dim dc As DataColumn = DT.Columns.Add(Cols(X))
          End If
        Next
        EmptyString = sComComCom
        EmptyString += "SET NOCOUNT ON "
        EmptyString += "SET XACT_ABORT ON "
        For lI As Integer = 1 To DT.Rows.Count - 1
          EmptyString += "INSERT INTO ##TempItem ("
          For X = 0 To Cols.Length - 1
            EmptyString = EmptyString & Cols(X).ToString.Trim & sComma
          Next
          EmptyString = Mid(EmptyString, 1, Len(EmptyString) - 1) & ") VALUES ("
          For X = 0 To Cols.Length - 1
            If (Cols(X) = "PHONE1" Or Cols(X) = "PHONE2" Or Cols(X) = "PHONE3" Or Cols(X) = "FIELD17") And Not IsDBNull(DT.Rows(lI)(Cols(X))) Then
              DT.Rows(lI)(Cols(X)) = DT.Rows(lI)(Cols(X)).Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "").Replace(".", "").ToString.ToUpper.Trim
            End If
            If Typs(X) = "Numeric" Then
              EmptyString = EmptyString + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(DT.Rows(lI)(Cols(X)).ToString.Trim, "NULL", 2) + sComma
            ElseIf Typs(X) = "Date" Then
              EmptyString = EmptyString & If(DT.Rows(lI)(Cols(X)).ToString.Trim = "", "NULL", "CONVERT(DATETIME, '" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(DT.Rows(lI)(Cols(X)).ToString.Trim, "MM/dd/yyyy") & "', 101)") & sComma
            ElseIf Typs(X) = "Char" Then
              EmptyString = EmptyString & CO_advTitaniumGP_tgpFunctions.CO_PrepString(DT.Rows(lI)(Cols(X)).ToString.Trim, Lens(X), "NULL") & sComma
            Else
              EmptyString = EmptyString & If(DT.Rows(lI)(Cols(X)).ToString.Trim = "", "NULL", "'" & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(DT.Rows(lI)(Cols(X)).ToString.Trim, Lens(X), "") & "'") & sComma
            End If
          Next
          EmptyString = Mid(EmptyString, 1, Len(EmptyString) - 1) & ")" & vbCrLf
        Next
        EmptyString += "EXEC dbo.tgpPasteCustomerAddress "
        EmptyString += "SET @Result = @@ROWCOUNT "
        EmptyString += "SET NOCOUNT OFF "
        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
        Cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
        Cmd.CommandType = CommandType.Text
        Cmd.CommandText = CO_deleteTempItem
        Cmd.ExecuteNonQuery()
        Cmd.CommandText = CO_insertTempItem
        Cmd.ExecuteNonQuery()
        Cmd.CommandText = EmptyString
        Dim p As SqlClient.SqlParameter = _
        Cmd.Parameters.Add(sParameterResult, SqlDbType.Int, 4)
        Cmd.Parameters(sParameterResult).Direction = _
          ParameterDirection.Output
        Dim lRows As Integer = Cmd.ExecuteNonQuery
        lsId = Cmd.Parameters(sParameterResult).Value.ToString
        Cmd.CommandText = CO_deleteTempItem
        Dim lDeleted As Integer = Cmd.ExecuteNonQuery
        Dim lDone As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("Actualizacion de Campos Exitosa " & lsId.Trim, _
            sRef141248, _
            0, 0, "", Color.LimeGreen)

      Catch ex As Exception
        Dim lError As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, _
        sRef142136, _
        0, 0, "", Color.Red)
      End Try
EndOfSub:

    End Sub

  End Class

End Namespace
