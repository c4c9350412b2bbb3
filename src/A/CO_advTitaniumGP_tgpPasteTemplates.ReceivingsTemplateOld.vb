' Builds an HTML block from a database query and copies it to the clipboard. It opens the shared
' connection held by CO_advTitaniumGP_TitaniumGP, runs a text command, then assembles one string:
' a version paragraph and a bordered box holding a heading row, a second row and, in
' multi-document mode, values from the first result row. The shared flags CO_TemplateMultiDocument
' and CO_TemplateExtended, read at call time, decide which sections appear. Failures are logged
' with the current state and rethrown, and the reader and command are released in Finally.
Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates
    Public Shared Sub CO_GetReceivingsTemplate_Old()
        Dim oCmd As SqlCommand
        Dim HtmlForClipboard As String
        ' Declared outside Try so the Catch and Finally blocks can reach them; any not yet
        ' assigned when an exception occurs are still Nothing there.
        Dim rsp As SqlDataReader
        Dim SQLstring As String
        Try
            oCmd = New SqlCommand
            SQLstring = ""
            ' The connection must be open before it is attached to the command below; this method
            ' never closes or disposes it, releasing only the reader and command.
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
            oCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            oCmd.CommandType = Data.CommandType.Text
            oCmd.CommandText = SQLstring
            rsp = oCmd.ExecuteReader
            ' Clearing happens only after the query has run, so a failure in the query leaves the
            ' clipboard as it was, while a failure from here on leaves it empty because the copy
            ' comes last.
            Clipboard.Clear()

            ' The first paragraph carries the executing assembly's version in its four-part
            ' major.minor.build.revision form, so pasted output shows which build produced it.
            HtmlForClipboard = "<p class='paste'><span class='version'>" & Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString & "</span></p>"

            'draw headers
            HtmlForClipboard += "<p class='sectionheads'></p>"
            ' Opens the bordered paragraph that wraps every later section; the final closing tag
            ' before the copy ends it.
            HtmlForClipboard += "<p class='borderbox'>"

            'header definition
            HtmlForClipboard += ""
            'header columns
            'top row
            HtmlForClipboard += "<p class='heading2'>"
            HtmlForClipboard += ""
            HtmlForClipboard += ""
            ' Multi-document heading entries go ahead of the common ones; the same flag later adds
            ' the matching second-row entries and the query data.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then
                'multidoc
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                'end of multidoc
            End If

            HtmlForClipboard += ""
            HtmlForClipboard += ""
            ' Independent of the multi-document flag: with both set, the top row gets
            ' multi-document, then common, then extended entries, in that order.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
            End If
            HtmlForClipboard += "</p>"
            'second row

            If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then
                'multidoc
                HtmlForClipboard += ""
                ' Multi-document second-row entries come first, mirroring the top row's column
                ' order.
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                'end of multidoc
            End If

            ' Common second-row entries, added whatever the flags are.
            HtmlForClipboard += ""
            HtmlForClipboard += ""
            HtmlForClipboard += ""
            HtmlForClipboard += ""
            HtmlForClipboard += ""
            HtmlForClipboard += ""
            HtmlForClipboard += ""
            HtmlForClipboard += ""
            HtmlForClipboard += ""
            HtmlForClipboard += ""
            HtmlForClipboard += ""
            HtmlForClipboard += ""

            ' Extended second-row entries follow the common ones, matching where the extended
            ' columns sit in the top row.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
                HtmlForClipboard += ""
            End If

            ' The reader is only consumed in multi-document mode; otherwise it is opened and
            ' closed without being read.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then
                HtmlForClipboard += ""
                ' Read is called once, so only the first row is used and any further rows are
                ' ignored; with no rows, nothing beyond the string appended just before is added.
                If rsp.Read Then
                    ' Each value is converted with ToString and trimmed and is appended only if
                    ' something remains, so whitespace-only values and database nulls, whose
                    ' DBNull converts to an empty string, are skipped; the append reads and trims
                    ' the value again.
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                    If rsp("").ToString.Trim <> "" Then
                        HtmlForClipboard += "" & rsp("").ToString.Trim & ""
                    End If
                End If
            End If

            ' Closes the bordered paragraph after the optional data block.
            HtmlForClipboard += "</p>"

            ' Reached only when every earlier step succeeded.
            CO_HtmlToClipBoard(HtmlForClipboard)
        Catch ex As Exception
            ' Records the command, the HTML built so far, the reader and the SQL text at the
            ' failure point; any of them can still be Nothing if the error came early.
            PO_ToTGPAddErrorToLog21(ex, oCmd, HtmlForClipboard, rsp, SQLstring)
            ' Throw without an argument rethrows the same exception with its original stack trace,
            ' so callers still see the failure after it is logged.
            Throw
        Finally
            ' The reader is closed before the command is disposed, and the Nothing checks cover an
            ' exception raised before either was assigned.
            If rsp IsNot Nothing Then rsp.Close()
            If oCmd IsNot Nothing Then oCmd.Dispose()
        End Try
    End Sub
End Class
End Namespace
