' Reads the Dynamics GP version from the system database, reports whether a GP company is logged
' in, and turns the contents of an advRichTextBox into HTML in two different ways. The version
' lookup opens the shared CO_sConn through CO_sConnOpen before querying DYNAMICS. It is the only
' member that uses SQL. Both converters scan the text by selecting one character at a time and
' reading that selection's font (and, in CO_ConvertToHTML, color). This moves the control's
' selection as a side effect. CO_ConvertToHTML ends by selecting the whole text, while CO_FromRtf
' leaves the last character selected.
Imports System.ServiceModel.MsmqIntegration
Imports System.Windows.Forms
Imports System.Security
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports Microsoft
Imports System.Resources
Imports System.Data.SqlClient
Imports System.Data.sqlTypes
Imports System.Drawing
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge


Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions
#Region "Retrieval of GP-Related Information"
    ''' <summary>
    ''' Returns VERSION from the first row of dbo.DYNAMICS in the database named by
    ''' CO_TGPSystemDatabase. It returns an empty string when there are no rows or a SqlException is
    ''' raised, and a message box is shown for any other error.
    ''' </summary>
    Public Shared Function CO_GetGPVersion() As String
        Try
            Dim sCommand As System.Data.SqlClient.SqlCommand
            Dim rsReader As System.Data.SqlClient.SqlDataReader
            Dim strSelect As String
            Dim szGPVersion As String
            Dim exSql As System.Data.SqlClient.SqlException
            Dim exSystem As System.Exception
            sCommand = New System.Data.SqlClient.SqlCommand

            ' This call must come before CO_sConn is handed to the command, so the command runs on
            ' an open connection.
            Call CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False) ' "False" = do not re-open the connection, if it is already open

            szGPVersion = ""
            sCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            Try
                ' The trimmed database name is spliced into the command text itself, not passed as
                ' a parameter.
                strSelect = "SELECT VERSION FROM " & _
                    CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase.Trim & ".dbo.DYNAMICS "
                sCommand.CommandType = CommandType.Text
                sCommand.CommandText = strSelect
                ' A timeout of 0 makes ExecuteReader wait with no time limit.
                sCommand.CommandTimeout = 0
                rsReader = sCommand.ExecuteReader()
                ' The result of Read is ignored; HasRows decides whether VERSION is read, so an
                ' empty table leaves the empty string.
                rsReader.Read()
                If rsReader.HasRows() Then
                    Select Case True
                        Case Else
                            szGPVersion = rsReader("VERSION").ToString
                    End Select
                Else
                    szGPVersion = ""
                End If
                rsReader.Close()
                sCommand.Dispose()
                sCommand = Nothing
            Catch exSql
            Catch exSystem
                ' The message box result is not used; control falls through to Finally and the
                ' function still returns.
                Select Case MessageBox.Show(exSystem.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Select
            Finally
                ' Assigning here in Finally means every path through the inner Try sets the return
                ' value, including both Catch blocks.
                CO_GetGPVersion = szGPVersion
            End Try
CO_GetGPVersion_Exit:
            Exit Function
        Catch
            Throw
        End Try

    End Function
    ''' <summary>
    ''' Treats any non-empty Dynamics.Globals.IntercompanyId as connected; an empty value leaves the
    ''' initial False.
    ''' </summary>
    Public Shared Function CO_IsConnectedToGP() As Boolean

        Try

            CO_IsConnectedToGP = False

            Select Case True
                Case Dynamics.Globals.IntercompanyId.Value <> ""
                    Select Case True
                        Case Else
                            CO_IsConnectedToGP = True
                    End Select
            End Select
CO_IsConnectedToGP_Exit:
        Catch
            Throw

        End Try

    End Function

    ''' <summary>
    ''' Emits an opening tag when bold, italic or underline turns on compared with the previous
    ''' character, and a closing tag when it turns off. A change of font family or point size writes
    ''' a new FONT tag. Because szCurrFont starts as "" and the size as 0, the first character
    ''' always writes two FONT tags. For Arial 10pt these are SIZE='0' and then SIZE='10'.
    ''' </summary>
    Public Shared Function CO_FromRtf(ByVal rt As daltaDex.advRichTextBox) As String
        ' Convert a Rich Text Format Field to Html
        Try
            Dim szCurrFont As String
            Dim bInBold, bInItalic, bInUnder As Boolean
            Dim i As Integer
            Dim nCurrFontSize As Integer
            Dim sResult As String
            Dim sHtml As String

            bInBold = False
            bInItalic = False
            bInUnder = False

            szCurrFont = ""
            nCurrFontSize = 0


            sHtml = String.Format("<HTML><BODY><FONT face='{0}'>", "Arial")

            i = 0




            ' Each pass selects exactly one character at index i and appends its HTML form.
            Do While i < rt.Text.Length

                Dim sText As String

                rt.Select(i, 1) 'select next character

                Select Case True
                    Case rt.SelectionFont.Bold AndAlso Not bInBold
                        'Turn it on
                        sHtml &= "<B>"
                        bInBold = True
                    Case Else
                        If (rt.SelectionFont.Bold = False) And _
                            bInBold Then
                            sHtml &= "</B>"
                            bInBold = False
                        End If
                End Select

                Select Case True
                    Case rt.SelectionFont.Italic AndAlso Not bInItalic
                        'Turn it on
                        sHtml &= "<I>"
                        bInItalic = True
                    Case Else
                        If (rt.SelectionFont.Italic = False) And _
                            (bInItalic) Then
                            sHtml = sHtml & "</I>"
                            bInItalic = False
                        End If
                End Select

                Select Case True
                    Case rt.SelectionFont.Underline AndAlso Not bInUnder
                        'Turn It on 
                        sHtml = sHtml & "<U>"
                        bInUnder = True
                    Case Else
                        Select Case True
                            Case (rt.SelectionFont.Underline = False) And _
                                bInUnder
                                sHtml = sHtml & "</U>"
                                bInUnder = False
                            Case Else
                                ' Leave it "Off"
                        End Select
                End Select

                Select Case True
                    Case (Not szCurrFont = rt.SelectionFont.FontFamily.Name)
                        ' nCurrFontSize still holds the previous size here, so a family change
                        ' writes the old size; the size check below then adds another tag if
                        ' needed.
                        sHtml = sHtml & String.Format("</FONT><FONT face='{0}' SIZE='{1}'>", rt.SelectionFont.FontFamily.Name, nCurrFontSize)
                        szCurrFont = rt.SelectionFont.FontFamily.Name
                    Case Else
                        ' Let it be.
                End Select


                Select Case True
                    Case (nCurrFontSize <> rt.SelectionFont.SizeInPoints)
                        sHtml = sHtml & String.Format("</FONT><FONT face='{0}' SIZE='{1}'>", _
                            szCurrFont, rt.SelectionFont.SizeInPoints)
                        ' CInt rounds to even, so a 10.5pt font is stored as 10. The next 10.5pt
                        ' character then differs again, and a FONT tag is written for every such
                        ' character.
                        nCurrFontSize = CInt(rt.SelectionFont.SizeInPoints)
                    Case Else
                        ' LET IT BE.
                End Select

                sText = rt.SelectedText
                ' Only the listed characters are replaced by entities or <BR>; every other
                ' character is appended unchanged.
                Select Case sText
                    Case CO_Constants.CO_vbCrLf, _
                            CO_Constants.CO_vbNewLine
                        sText = "<BR>"

                    Case " "
                        sText = "&nbsp;"

                    Case ">"
                        sText = "&gt;"

                    Case "<"
                        sText = "&lt;"
                    Case """"
                        sText = "&quot;"
                End Select

                sHtml &= sText

                i += 1

            Loop

            ' The format string has no placeholder, so this only appends the fixed closing tags.
            sResult = sHtml & String.Format("</FONT></BODY></HTML>", "Arial")

            'Return our formatted version of the text
            Return sResult
CO_FromRtf_Exit:
        Catch
            Throw

        End Try
    End Function


#End Region
#Region "Procedures for Manipulating Rich Text"
    ''' <summary>
    '''   Converts Rich Text Format to HTML. 
    ''' </summary>
    Public Shared Function CO_ConvertToHTML(ByVal rtfMode As daltaDex.advRichTextBox) As String
        ' local vars
        Dim bInBold, bInItalic As Boolean
        Dim sHtml As String
        Dim i As Integer
        Dim nSel As Long, nLen As Long
        Dim nCurrFontSize As Short
        Dim sCurrFont As String, nCurrCol As String

        ' get text len
        Try
            ' optimize a bit
            If rtfMode.Text.Length = 0 Then
                ' An empty text returns here before any selection change; the Substring(0, 1)
                ' below needs at least one character.
                CO_ConvertToHTML = ""
                Exit Function
            End If

            ' nSel and nLen are used only for the final Select call, which selects all the text.
            nSel = 0
            nLen = rtfMode.TextLength

            ' A zero-length selection at position 0 reports the formatting at the start of the
            ' text, which becomes the baseline.
            rtfMode.Select(0, 0)
            sHtml = "<FONT face=""Arial"" color=""000000"">"
            With rtfMode
                ' Colors are compared by KnownColor name. Any color that is not a known color
                ' gives "0", so two different custom colors compare as equal.
                nCurrCol = .SelectionColor.ToKnownColor.ToString()
                bInBold = .SelectionFont.Bold
                bInItalic = .SelectionFont.Italic
                sCurrFont = .SelectionFont.FontFamily.Name
                ' CShort rounds to even, so 8.25pt is stored as 8. The Size comparison in the loop
                ' (8.25 <> 8) is then true for every character, and each one gets its own FONT
                ' tag.
                nCurrFontSize = CShort(.SelectionFont.Size)
            End With

            ' we assume that the default font for the rtf control is
            ' the same as in the beginning of our <FONT> tag...
            sHtml = sHtml & "<B><I><U><FONT face=""" & sCurrFont & """ size=""" & CStr(nCurrFontSize) & """ color=""" & nCurrCol & """>"

            ' now scan the whole text
            If (bInBold = True) Then
                sHtml = sHtml & "<B>"
            End If

            If (bInItalic = True) Then
                sHtml = sHtml & "<I>"
            End If
            ' map string
            sHtml = sHtml & rtfMode.Text.Substring(0, 1)

            ' i is 1-based for Mid$. Select(i - 1, 1) picks the same character by its 0-based
            ' index. The first character was appended above without any format check.
            For i = 2 To rtfMode.Text.Length
                rtfMode.Select(i - 1, 1)
                ' A line feed gets <BR> placed in front of it, and the line feed itself is still
                ' appended below.
                If (rtfMode.Text.Substring(i - 1, 1) = CStr(Convert.ToChar(10))) Then
                    sHtml = sHtml & "<BR>"
                End If

                ' if chars are different
                If (rtfMode.SelectionColor().ToKnownColor.ToString() <> nCurrCol) Or _
                        (rtfMode.SelectionFont.FontFamily.Name <> sCurrFont) Or _
                            (rtfMode.SelectionFont.Size <> nCurrFontSize) Then

                    ' add open/close tags at the right point
                    sHtml = String.Concat(
                        sHtml,
                        "</FONT><FONT face=""",
                        rtfMode.SelectionFont.FontFamily.Name, """ size=""", CStr(rtfMode.SelectionFont.Size), """ color=""", rtfMode.SelectionColor.ToKnownColor.ToString(), """>"
                      )
                End If

                ' check for "major" style changes (bold, italic)
                If (rtfMode.SelectionFont.Bold <> bInBold) Then
                    ' bInBold holds the previous character's state, refreshed at the end of each
                    ' pass, so a tag is written only on a transition.
                    If (rtfMode.SelectionFont.Bold = True) Then
                        sHtml = sHtml & "<B>"
                    Else
                        sHtml = sHtml & "</B>"
                    End If
                End If

                If (rtfMode.SelectionFont.Italic <> bInItalic) Then
                    If (rtfMode.SelectionFont.Italic = True) Then
                        sHtml = sHtml & "<I>"
                    Else
                        sHtml = sHtml & "</I>"
                    End If
                End If

                ' map string
                sHtml = sHtml & Mid$(rtfMode.Text, i, 1)

                ' save last settings
                With rtfMode
                    nCurrCol = .SelectionColor.ToKnownColor.ToString()
                    bInBold = .SelectionFont.Bold
                    bInItalic = .SelectionFont.Italic
                    sCurrFont = .SelectionFont.FontFamily.Name
                    nCurrFontSize = CShort(.SelectionFont.Size)
                End With
            Next i

            ' be sure to close all "open" tags
            If bInBold = True Then
                ' These branches append nothing; the fixed closing sequence below ends the
                ' document.
                sHtml = sHtml & ""
            End If

            If bInItalic = True Then
                sHtml = sHtml & ""
            End If

            sHtml = sHtml & "</FONT></B></I></U></BODY></HTML>"
            ' Now we're ready to display our HTML text

            rtfMode.Select(CInt(nSel), CInt(nLen))

            Return sHtml
CO_ConvertToHTML_Exit:
        Catch
            Throw
        End Try
    End Function

#End Region
End Class
End Namespace
