' Prints each row of a DataTable to the debug output as one comma-separated line, and is compiled
' only when REPORT_VIEWER is not Crystal.
Imports System.IO

Namespace VelveTia.TitaniumGP
Partial Public Class CO_advTitaniumGP_tgpPaste

#If REPORT_VIEWER <> "Crystal" Then

    Private Shared Sub CO_PrintTableOrView(ByVal pData As System.Data.DataTable)
        Dim sLine As String
        Dim osw As StringWriter
        Try
            Dim drRecord As DataRow
            Dim dcColumn As DataColumn
            For Each drRecord In pData.Rows
                ' A new writer for each row keeps each printed line to that row's values.
                osw = New StringWriter

                For Each dcColumn In pData.Columns
                    osw.Write(drRecord(dcColumn).ToString & ", ")
                Next

                sLine = osw.ToString

                ' Values 1 and "a" give "1, a, ", which is trimmed to "1, a"; a table with no
                ' columns yields an empty string, which skips the trim.
                If sLine.Length > 0 Then
                    sLine = sLine.Substring(0, sLine.Length - 2)
                End If
                Debug.Print(sLine)

            Next
        Catch Exc As Exception
            Throw
        End Try

    End Sub

#End If

End Class
End Namespace
