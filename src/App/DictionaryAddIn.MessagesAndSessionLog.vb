Namespace App
Partial Friend Class DictionaryAddIn
    Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

    Friend Shared Function GetMessage(ByVal messageKey As String) As String
        Dim messageText As String
        Dim selection As String
        messageText = ""
        selection = messageKey
        Select Case selection
            Case MessageKey01 : messageText = StringTable.ReadString(115540)
            Case MessageKey11 : messageText = StringTable.ReadString(115555)
            Case MessageKey48 : messageText = StringTable.ReadString(115809)
            Case MessageKey17 : messageText = StringTable.ReadString(116378)
            Case MessageKey46 : messageText = StringTable.ReadString(116435)
            Case MessageKey29 : messageText = StringTable.ReadString(116494)
            Case MessageKey30 : messageText = StringTable.ReadString(116325)
            Case MessageKey31 : messageText = StringTable.ReadString(116553)
            Case MessageKey19 : messageText = StringTable.ReadString(120011)
            Case MessageKey15 : messageText = StringTable.ReadString(116657)
            Case MessageKey21 : messageText = StringTable.ReadString(116181)
            Case MessageKey20 : messageText = StringTable.ReadString(116114)
            Case MessageKey22 : messageText = StringTable.ReadString(116264)
            Case MessageKey30 : messageText = StringTable.ReadString(120082)
            Case MessageKey44 : messageText = StringTable.ReadString(116852)
            Case MessageKey45 : messageText = StringTable.ReadString(116909)
            Case MessageKey12 : messageText = StringTable.ReadString(116978)
            Case MessageKey13 : messageText = StringTable.ReadString(117033)
            Case MessageKey14 : messageText = StringTable.ReadString(117108)
            Case MessageKey18 : messageText = StringTable.ReadString(116708)
            Case MessageKey10 : messageText = StringTable.ReadString(117181)
            Case MessageKey08 : messageText = StringTable.ReadString(117242)
            Case MessageKey25 : messageText = StringTable.ReadString(117313)
            Case MessageKey07 : messageText = StringTable.ReadString(117370)
            Case MessageKey51 : messageText = StringTable.ReadString(118575)
            Case MessageKey49 : messageText = StringTable.ReadString(118614)
            Case MessageKey23 : messageText = StringTable.ReadString(117703)
            Case MessageKey28 : messageText = StringTable.ReadString(120133)
            Case MessageKey24 : messageText = StringTable.ReadString(120218)
            Case MessageKey06 : messageText = StringTable.ReadString(117423)
            Case MessageKey33 : messageText = StringTable.ReadString(118050)
            Case MessageKey32 : messageText = StringTable.ReadString(118129)
            Case MessageKey34 : messageText = StringTable.ReadString(118196)
            Case MessageKey27 : messageText = StringTable.ReadString(120323)
            Case MessageKey26 : messageText = StringTable.ReadString(120394)
            Case MessageKey35 : messageText = StringTable.ReadString(118401)
            Case MessageKey52 : messageText = StringTable.ReadString(120473)
            Case MessageKey36 : messageText = StringTable.ReadString(120570)
            Case MessageKey05 : messageText = StringTable.ReadString(119024)
            Case MessageKey03 : messageText = StringTable.ReadString(118830)
            Case MessageKey16 : messageText = StringTable.ReadString(118879)
            Case MessageKey50 : messageText = StringTable.ReadString(118669)
            Case MessageKey09 : messageText = StringTable.ReadString(118928)
            Case MessageKey02 : messageText = StringTable.ReadString(118781)
            Case MessageKey04 : messageText = StringTable.ReadString(118981)
            Case MessageKey40 : messageText = StringTable.ReadString(119081)
            Case MessageKey42 : messageText = StringTable.ReadString(119210)
            Case MessageKey43 : messageText = StringTable.ReadString(119273)
            Case MessageKey39 : messageText = StringTable.ReadString(119354)
            Case MessageKey41 : messageText = StringTable.ReadString(119465)
            Case MessageKey37 : messageText = StringTable.ReadString(119500)
            Case MessageKey38 : messageText = StringTable.ReadString(119565)
            Case MessageKey12 : messageText = StringTable.ReadString(119801)
            Case MessageKey13 : messageText = StringTable.ReadString(117033)
            Case MessageKey14 : messageText = StringTable.ReadString(117108)
            Case MessageKey47 : messageText = StringTable.ReadString(119905)
        End Select
        Return messageText
    End Function

    Public Shared Sub WriteSessionLog(ByVal messageField1 As String, ByVal messageField2 As String, ByVal detailText As String, ByVal noteText As String)
        Dim command As New SqlClient.SqlCommand
        On Error Resume Next
        If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
            Dim writer As New System.IO.StreamWriter(System.IO.Path.GetTempFileName)
            writer.Write(detailText)
            writer.Close()
            Exit Sub
        End If
        If messageField1 Is Nothing Then messageField1 = StringTable.ReadString(120647)
        If messageField2 Is Nothing Then messageField2 = StringTable.ReadString(120647)
        If detailText Is Nothing Then detailText = StringTable.ReadString(120647)
        If noteText Is Nothing Then noteText = StringTable.ReadString(120647)
        Dim sqlText As String = ""
        sqlText += StringTable.ReadString(120662)
        sqlText &= StringTable.ReadString(120812) & Replace(LookupHandlers.ExtractLeadingSegment(messageField1, 65, ""), "'", "''") &
            StringTable.ReadString(39328) & Replace(LookupHandlers.ExtractLeadingSegment(messageField2, 65, ""), "'", "''") &
            StringTable.ReadString(39328) & Left(ClientName, 15).Trim &
            StringTable.ReadString(12134) & Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSessionId.Value.ToString.Trim &
            StringTable.ReadString(121012) & Replace(LookupHandlers.ExtractLeadingSegment(detailText, 1500, ""), "'", "''") &
            StringTable.ReadString(39328) & Replace(LookupHandlers.ExtractLeadingSegment(noteText + IIf(noteText.Trim = "", "", StringTable.ReadString(92492)) + StringTable.ReadString(121023) + Now.ToString.Trim, 1500, ""), "'", "''") &
            StringTable.ReadString(121034) & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString.Trim &
            StringTable.ReadString(121057)
        command.CommandText = sqlText
        command.Connection = Connection
        command.ExecuteNonQuery()
        command.Dispose()
        On Error GoTo 0
    End Sub

    Public Shared Sub LoadRecordSet()
        Dim command As New SqlClient.SqlCommand
        Dim reader As SqlClient.SqlDataReader = Nothing
        Try
            EnsureConnected(False)
            command.Connection = Connection
            command.CommandType = CommandType.Text
            command.CommandText = StringTable.ReadString(121064)
            command.CommandTimeout = 60
            reader = command.ExecuteReader
            FlaggedIndex = 0
            RecordTotal = 0
            Dim rowIndex As Integer = -1
            While reader.Read
                rowIndex += 1
                ReDim Preserve RecordIds(rowIndex)
                RecordIds(rowIndex) = reader.Item(StringTable.ReadString(121109))
                RecordTotal += reader.Item(StringTable.ReadString(121109))
                If reader.Item(StringTable.ReadString(121126)) = 1 Then FlaggedIndex = rowIndex
            End While
            RecordCount = rowIndex + 1
            reader.Close()
            command.CommandText = StringTable.ReadString(121143) & ServerName2 & StringTable.ReadString(121186) & DatabaseName & StringTable.ReadString(121241)
            command.CommandTimeout = 60
            reader = command.ExecuteReader
            If reader.Read Then
                LookupValue = reader.Item(StringTable.ReadString(121246))
            End If
            reader.Close()
            command = Nothing
        Catch ex As Exception
            RecordTotal = 0
            Throw
        Finally
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Sub

    Friend Shared Function CheckSchemaInstalled() As Boolean
        If SchemaChecked = 1 Then Return True
        Dim command As New SqlClient.SqlCommand
        Dim reader As SqlClient.SqlDataReader = Nothing
        Try
            EnsureConnected(False)
            command.CommandType = CommandType.Text
            command.CommandText = StringTable.ReadString(121263)
            command.Connection = Connection
            reader = command.ExecuteReader
            If reader.Read Then
                If reader.Item(0) = 1 Then
                    SchemaChecked = 1
                End If
            End If
            reader.Close()
            If SchemaChecked = 1 Then Return True
        Catch ex As Exception
        Finally
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Function
End Class
End Namespace
