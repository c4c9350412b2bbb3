Imports System.Data.SqlClient
Imports System.Net.Mail

Namespace App
Partial Friend Class FormEventHandlers

    Public Shared Sub FillItemFromRow(ByVal this As ListViewItem, ByVal lId As Integer)
        Dim cm As New SqlCommand
        Dim rs As SqlDataReader = Nothing
        Dim x As String = ""
        cm = New SqlCommand
        cm.Connection = DictionaryAddIn.AuxConnection
        cm.CommandType = CommandType.Text


        Try
            ' Query text is two string-table entries with the numeric id between them.
            x = StringTable.ReadString(824533) & lId.ToString & StringTable.ReadString(825867)
            cm.CommandText = x
            rs = cm.ExecuteReader
            ' Only the first row is read; no rows adds nothing.
            If rs.Read Then
                For i As Integer = 0 To rs.FieldCount - 1
                    ' Naming each sub-item by column lets callers find values by name.
                    this.SubItems.Add(rs.Item(i).ToString).Name = rs.GetName(i)
                Next

            End If


        Catch ex As Exception

        Finally
            If rs IsNot Nothing Then rs.Close()
        End Try

    End Sub


End Class
End Namespace
