' Text-cleanup helpers for lookup filters, each taking a raw string and returning the cleaned
' value as Object. FormatAmount and NormalizeKey first test for blank text or the sentinel in
' StringTable entry 841564 and return the caller's default in that case. Otherwise they upper-case
' and trim the text, strip a fixed chain of table strings, and map entry 108101 to entry 13378.
' ExtractAlphanumericToken and StripMatchedText both delete matches of the regex patterns in
' entries 842020 and 842039. No fields are shared, and each call reads its strings from
' StringTable again.
Namespace App

    Partial Friend Class LookupHandlers

        ' --------------------------------------------------------------------------
        ' Strings.Extensions:
        ' --------------------------------------------------------------------------


        ''' <summary>
        ''' Formatea un valor como numero con la cantidad de digitos indicada
        ''' </summary>
        ''' <param name="cFiltroLetra"> Valor a formatear </param>
        ''' <param name="cDefecto">     Indica el valor predeterminado </param>
        ''' <param name="nDigitos">     Indica la cantidad de Digitos. Por Defecto 2 </param>
        ''' <returns>
        ''' </returns>
        Public Shared Function FormatAmount(ByVal cFiltroLetra As String, Optional ByVal cDefecto As String = "0", Optional ByVal nDigitos As Int32 = 2) As Object

            ' Any failure in the cleanup lands in the Catch, including a Nothing argument failing
            ' on the first Replace and FormatNumber rejecting non-numeric text.
            Try

                Dim cValor As String = cFiltroLetra.Replace(StringTable.ReadString(16282), StringTable.ReadString(841390))
                Dim cValorNewMatriz As String = cFiltroLetra.Replace(StringTable.ReadString(87886), StringTable.ReadString(841395))
                Dim cValorComodin As String = cFiltroLetra.Replace(StringTable.ReadString(840723), StringTable.ReadString(841400))
                Dim cValorComodin2 As String = cFiltroLetra.Replace(StringTable.ReadString(795737), StringTable.ReadString(841405))
                Dim cValorListaNo As String = cFiltroLetra.Replace(StringTable.ReadString(841496), StringTable.ReadString(841499))


                ' Or does not short-circuit, so both tests run. The default is formatted only when
                ' numeric: with default "0" and two digits, the result is "0.00" under a culture
                ' whose decimal separator is a period, while a non-numeric default comes back
                ' unchanged.
                If cFiltroLetra.Trim = "" Or cFiltroLetra.Trim = StringTable.ReadString(841564) Then
                    cFiltroLetra = cDefecto
                    FormatAmount = cFiltroLetra
                    If IsNumeric(cFiltroLetra) Then FormatAmount = FormatNumber(cFiltroLetra, nDigitos, TriState.True, TriState.False, TriState.False)
                    Exit Function
                End If
                ' The text is upper-cased before the removals, so the table strings are matched
                ' against its upper-case form.
                cFiltroLetra = cFiltroLetra.ToUpper.Trim

                ' Each Replace works on the output of the one before, so removing one string can
                ' join neighbouring characters into a later target.
                cFiltroLetra = cFiltroLetra.Replace(StringTable.ReadString(795734), "").Replace(StringTable.ReadString(842010), "").Replace(StringTable.ReadString(841986), "").Replace(StringTable.ReadString(841989), "").Replace(StringTable.ReadString(827015), "").Replace(StringTable.ReadString(841994), "").Replace(StringTable.ReadString(841999), "").Replace(StringTable.ReadString(827020), "").Replace(StringTable.ReadString(842004), "").Replace(StringTable.ReadString(842007), "")

                ' The comparison is exact and runs after stripping. The replacement value still
                ' goes through FormatNumber below.
                If cFiltroLetra = StringTable.ReadString(108101) Then cFiltroLetra = StringTable.ReadString(13378)

                ' Leading zero on, no parentheses for negatives and no digit grouping: "-1234.5"
                ' with two digits gives "-1234.50". A non-numeric string throws here and goes to
                ' the Catch.
                cFiltroLetra = FormatNumber(cFiltroLetra, nDigitos, TriState.True, TriState.False, TriState.False)
                Return cFiltroLetra

            Catch ex As Exception
                ' The Catch sees cFiltroLetra as far as it was cleaned. Text that is non-numeric
                ' and differs from the default becomes entry 13378, and anything else is returned
                ' unformatted.
                If Not (IsNumeric(cFiltroLetra)) And cFiltroLetra <> cDefecto Then cFiltroLetra = StringTable.ReadString(13378)
                Return cFiltroLetra
            End Try

        End Function

        ''' <summary>
        ''' Normaliza un valor en mayusculas y sin espacios
        ''' </summary>
        ''' <param name="cFiltroLetra"> Valor a normalizar </param>
        ''' <param name="cDefecto">     Indica el valor predeterminado </param>
        ''' <returns>
        ''' </returns>
        Public Shared Function NormalizeKey(ByVal cFiltroLetra As String, Optional ByVal cDefecto As String = "") As Object
            ' There is no Try in this method, so a Nothing argument throws to the caller.
            Dim cValor As String = cFiltroLetra.Replace(StringTable.ReadString(16282), StringTable.ReadString(841390))
            Dim cValorNewMatriz As String = cFiltroLetra.Replace(StringTable.ReadString(87886), StringTable.ReadString(841395))
            Dim cValorComodin As String = cFiltroLetra.Replace(StringTable.ReadString(840723), StringTable.ReadString(841400))
            Dim cValorComodin2 As String = cFiltroLetra.Replace(StringTable.ReadString(795737), StringTable.ReadString(841405))
            Dim cValorListaNo As String = cFiltroLetra.Replace(StringTable.ReadString(841496), StringTable.ReadString(841499))

            ' The default is returned as given, with no numeric formatting.
            If cFiltroLetra.Trim = "" Or cFiltroLetra.Trim = StringTable.ReadString(841564) Then
                cFiltroLetra = cDefecto
                Return cFiltroLetra

            Else
                cFiltroLetra = cFiltroLetra.Trim.ToUpper

                ' The removal set differs from FormatAmount's: it lacks entries 795734 and 842010
                ' and adds 842013, so the two methods clean text differently.
                cFiltroLetra = cFiltroLetra.Replace(StringTable.ReadString(841986), "").Replace(StringTable.ReadString(841989), "").Replace(StringTable.ReadString(827015), "").Replace(StringTable.ReadString(841994), "").Replace(StringTable.ReadString(841999), "").Replace(StringTable.ReadString(827020), "").Replace(StringTable.ReadString(842004), "").Replace(StringTable.ReadString(842007), "").Replace(StringTable.ReadString(842013), "")

                If cFiltroLetra = StringTable.ReadString(108101) Then
                    cFiltroLetra = StringTable.ReadString(13378)
                End If

                Return cFiltroLetra

            End If

        End Function

        ''' <summary>
        ''' Devuelve una Cadena de String de solo Letras y Números
        ''' </summary>
        ''' <param name="sQueryText">   String a filtrar </param>
        ''' <returns>
        ''' </returns>
        Public Shared Function ExtractAlphanumericToken(ByVal sQueryText As String) As Object


            ' Upper-casing first lets the A–Z range check below keep letters that arrived in lower
            ' case.
            sQueryText = sQueryText.ToUpper.Trim
            Dim regex As New System.Text.RegularExpressions.Regex(StringTable.ReadString(842020))
            Dim retorno As New System.Text.RegularExpressions.Regex(StringTable.ReadString(842039))

            ' Replace deletes every occurrence of a matched value, not only the one at the match
            ' position.
            For Each Coincidencia As System.Text.RegularExpressions.Match In regex.Matches(sQueryText)
                sQueryText = sQueryText.Replace(Coincidencia.Value, "")
            Next

            ' The second pattern runs on text already stripped by the first.
            For Each Coincidencia As System.Text.RegularExpressions.Match In retorno.Matches(sQueryText)
                sQueryText = sQueryText.Replace(Coincidencia.Value, "")
            Next


            Dim leftToReturn As String = ""
            For i As Integer = 0 To sQueryText.Length - 1

                ' And binds tighter than Or, so only codes 48–57 (digits) and 65–90 (capitals) are
                ' kept. If neither pattern touches "ab-12 c", the result is "AB12C".
                If Asc(sQueryText.Substring(i, 1)) >= 48 And Asc(sQueryText.Substring(i, 1)) <= 57 Or
                   Asc(sQueryText.Substring(i, 1)) >= 65 And Asc(sQueryText.Substring(i, 1)) <= 90 Then leftToReturn += sQueryText.Substring(i, 1)

            Next

            ' An empty result is replaced by entry 842058, so the delimiters never enclose
            ' nothing.
            If leftToReturn.Trim = "" Then leftToReturn = StringTable.ReadString(842058)

            Return StringTable.ReadString(108849) + leftToReturn + StringTable.ReadString(108849)

        End Function

        ''' <summary>
        ''' Filtrar un string quitando las coincidencias de las expresiones regulares
        ''' </summary>
        ''' <param name="cExpRegEx">    String que se va a Filtrar </param>
        ''' <returns>
        ''' </returns>
        Public Shared Function StripMatchedText(ByVal cExpRegEx As String) As Object

            ' The patterns match the same as in ExtractAlphanumericToken, but the text keeps its
            ' original case here.
            Dim Reg As New System.Text.RegularExpressions.Regex(StringTable.ReadString(842020))
            Dim Reg2 As New System.Text.RegularExpressions.Regex(StringTable.ReadString(842039))

            For Each Coincidencia As System.Text.RegularExpressions.Match In Reg.Matches(cExpRegEx)
                cExpRegEx = cExpRegEx.Replace(Coincidencia.Value, "")
            Next

            For Each Coincidencia As System.Text.RegularExpressions.Match In Reg2.Matches(cExpRegEx)
                cExpRegEx = cExpRegEx.Replace(Coincidencia.Value, "")
            Next

            ' LTrim and RTrim remove only space characters, not tabs or line breaks.
            Return LTrim(RTrim(cExpRegEx))

        End Function

    End Class

End Namespace
