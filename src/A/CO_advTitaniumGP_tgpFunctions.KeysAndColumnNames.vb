' Two independent shared helpers normalize text: CO_PrepKey turns a key into an upper-case string
' without certain symbols, with a fallback for blank input, and CO_FixColumnName reduces a value
' to the capital letters used as a column name. Neither keeps state or calls the other. Both
' return strings through an Object return type and let any exception propagate, such as the one
' from a Nothing argument.
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports System.Text.RegularExpressions
Imports System.Data.OleDb
Imports System.Windows.Forms


Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions

    '---------------------------------------------------------
    'AGREGADO 05022014 (si la llave es nula cambiamos por otra llave que nunca puede ser utilizada durante el proceso)
    '---------------------------------------------------------
    Public Shared Function CO_PrepKey(ByVal _strKey As String, Optional ByVal _strAltKey As String = "") As Object
        Try
            Dim _strLlave = _strKey.Replace("'", "")
            _strKey.Replace("""", """")
            Dim _strLlave_DQ = _strKey.Replace("""", "")
            Dim _strLlave_SL = _strKey.Replace("/", "")
            _strKey.Replace("\", "")
            ' Blank or whitespace-only input returns _strAltKey exactly as given, without trimming
            ' or upper-casing it.
            If _strKey.Trim() = "" Or _strKey.Trim() = Chr(10) Then
                _strKey = _strAltKey
                Return _strKey
            Else
                _strKey = _strKey.Trim().ToUpper()
                ' Only these nine symbols are dropped; other punctuation and inner spaces stay, so
                ' " a-b$ c" becomes "AB C".
                _strKey = _
                    _strKey.Replace("-", "").Replace("*", "").Replace("&", "").Replace("#", "").Replace("!", "") _
                        .Replace("@", "").Replace("$", "").Replace("%", "").Replace("`", "")
                ' This check runs after the symbols are stripped, so "nu-ll" also becomes "", and
                ' the result is an empty string rather than _strAltKey.
                If _strKey = "NULL" Then _strKey = ""
                Return _strKey
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    '********************************************************************************************
    '** INICIA: 20120919
    '** NUMERACION DE COLUMNAS
    '********************************************************************************************
    Public Shared Function CO_FixColumnName(ByVal _strColum As String) As Object
        '-----------------------------------------------
        'Parametros
        '-----------------------------------------------
        Dim _strValor As String : Dim _strNewVal As String
        Dim _regExp_First_Invalid_Chars As Regex : Dim _regExp_Other_Invalid_Chars As Regex
        Dim _match_First_Invalid_Chars As Match : Dim _match_Other_Invalid_Chars As Match

        Dim _intcont As Integer

        Try
            '-----------------------------------------------
            'Inicalizacion de variables
            '-----------------------------------------------
            _strValor = _strColum.ToUpper.Trim()

            _regExp_First_Invalid_Chars = New Regex("^[\d,]+")
            _regExp_Other_Invalid_Chars = New Regex("[^_A-Z0-9]")

            ' Replace deletes every occurrence of the matched leading text, not just the leading
            ' one, so "1A1" becomes "A".
            For Each _match_First_Invalid_Chars In _regExp_First_Invalid_Chars.Matches(_strValor)
                _strValor = _strValor.Replace(_match_First_Invalid_Chars.Value, "")
            Next

            ' Each disallowed character is removed wherever it appears, leaving only underscores,
            ' A-Z and 0-9.
            For Each _match_Other_Invalid_Chars In _regExp_Other_Invalid_Chars.Matches(_strValor)
                _strValor = _strValor.Replace(_match_Other_Invalid_Chars.Value, "")
            Next

            _strNewVal = ""
            For _intcont = 0 To _strValor.Length - 1
                ' And binds tighter than Or, so this keeps codes 40-47 and 65-90. After the regex
                ' passes only A-Z can match, so digits and underscores are dropped: "2_col9"
                ' becomes "_COL9", then "COL".
                If Asc(_strValor.Substring(_intcont, 1)) < 48 And _
                    Asc(_strValor.Substring(_intcont, 1)) > 39 Or _
                        Asc(_strValor.Substring(_intcont, 1)) < 91 And _
                        Asc(_strValor.Substring(_intcont, 1)) > 64 Then
                    _strNewVal = _strNewVal & _strValor.Substring(_intcont, 1)

                End If
            Next

            ' Input with no letters, such as "123", gives "CAMPO_SIN_NOMBRE".
            If _strNewVal.Trim() <> "" Then _strValor = _strNewVal Else _strValor = "CAMPO_SIN_NOMBRE"

            '-----------------------------------------------
            'return del valor
            '-----------------------------------------------
            Return _strValor
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
End Namespace
