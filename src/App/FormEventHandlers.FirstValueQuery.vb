Imports System.Data.SqlClient

Namespace App
Partial Friend Class FormEventHandlers

    Private Shared Function QueryFirstValue(ByVal docType As String, ByVal keyValue As String) As String
        Dim result As String
        Dim description As String

        description = GetDescription(docType)

        Dim Cmd As New SqlCommand
        Dim CmdRec As SqlDataReader = Nothing

        Dim StrSQL As String = ""
        Try
            StrSQL = StringTable.ReadString(833783)
            StrSQL = StrSQL & StringTable.ReadString(833852) & description & StringTable.ReadString(18808)
            StrSQL = StrSQL & StringTable.ReadString(833895)
            StrSQL = StrSQL & StringTable.ReadString(833930)
            StrSQL = StrSQL & StringTable.ReadString(834005)
            StrSQL = StrSQL & StringTable.ReadString(834106)
            StrSQL = StrSQL & StringTable.ReadString(834248)
            StrSQL = StrSQL & StringTable.ReadString(834402)
            StrSQL = StrSQL & StringTable.ReadString(834608)
            StrSQL = StrSQL & StringTable.ReadString(834677)
            StrSQL = StrSQL & StringTable.ReadString(834897)
            StrSQL = StrSQL & StringTable.ReadString(835020)
            StrSQL = StrSQL & StringTable.ReadString(835089) & Replace(keyValue, "'", "''") & StringTable.ReadString(835142)
            StrSQL = StrSQL & StringTable.ReadString(835151)
            StrSQL = StrSQL & StringTable.ReadString(835214)
            Cmd.Connection = DictionaryAddIn.AuxConnection

            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = StrSQL

            CmdRec = Cmd.ExecuteReader

            If CmdRec.Read() Then
                Select Case 1
                    Case 1
                        result = Trim(CmdRec(0))
                    Case Else
                        result = ""
                End Select
            Else
                result = ""
            End If
        Catch ex As Exception
            If DictionaryAddIn.AuditEnabled Then
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(785863), StringTable.ReadString(835243), StrSQL, StringTable.ReadString(785939) & DictionaryAddIn.LastRunTime.ToString.Trim)
            End If
            result = ""
        Finally
            If CmdRec IsNot Nothing Then CmdRec.Close()
            Cmd.Dispose()
        End Try
        Return result
    End Function

End Class
End Namespace
