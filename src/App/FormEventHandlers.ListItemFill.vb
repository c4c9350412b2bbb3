' Fetches one record by id on the add-in's auxiliary connection and appends every column of its
' first row to a list item as named subitems.
Imports System.Data.SqlClient
Imports System.Net.Mail

Namespace App
Partial Friend Class FormEventHandlers

    Public Shared Sub FillItemFromRow(ByVal listItem As ListViewItem, ByVal recordId As Integer)
        Dim command As New SqlCommand
        Dim rs As SqlDataReader = Nothing
        Dim sql As String = ""
        command = New SqlCommand
        command.Connection = DictionaryAddIn.AuxConnection
        command.CommandType = CommandType.Text


        Try
            ' The query text is the id placed between two stored fragments.
            sql = StringTable.ReadString(824533) & recordId.ToString & StringTable.ReadString(825867)
            command.CommandText = sql
            rs = command.ExecuteReader
            If rs.Read Then
                For i As Integer = 0 To rs.FieldCount - 1
                    ' Subitems are keyed by column name; only the first row is read, and a null
                    ' field becomes empty text.
                    listItem.SubItems.Add(rs.Item(i).ToString).Name = rs.GetName(i)
                Next

            End If


        Catch ex As Exception
            ' A failed query leaves the item without its extra columns, so the failure is shown.
            Dim messageResult As Boolean = DictionaryAddIn.ShowMessage(ex.Message, "File Extra Fields", 0, 0, "", System.Drawing.Color.Red, StringTable.ReadString(12546))
        Finally
            ' Closes the reader whether or not the query failed, so the connection is free for its
            ' next command.
            If rs IsNot Nothing Then rs.Close()
        End Try

    End Sub


End Class
End Namespace
