Imports System.Data.SqlClient

Namespace App
Partial Friend Class LookupHandlers

    Public Shared Function LookupValue2(ByRef TableName As String, ByRef KeyName As String, Optional ByVal Filter As String = "" _
                                        , Optional ByVal DefaultValue As String = "", Optional ByVal DryRun As Boolean = False _
                                        , Optional ByVal Force As Boolean = False) As String
        Dim _Result As String = Nothing
        Dim _Query As String = ""
        Dim _Value As String = ""
        If DictionaryAddIn.IsOffline And Not Force Then
            If DryRun Then
                _Result = ""
            Else
                _Result = StringTable.ReadString(89498)
            End If
        Else
            Try
                If (DictionaryAddIn.LinkedTables.Contains(TableName.ToUpper.Trim & StringTable.ReadString(836873)) Or DictionaryAddIn.LinkedKeys.Contains(KeyName.ToUpper.Trim & StringTable.ReadString(836873))) And DictionaryAddIn.IsCloseSucceeded Then
                    _Query = StringTable.ReadString(791655) & DictionaryAddIn.ServerName2 & StringTable.ReadString(93509) & DictionaryAddIn.ServerName2 & StringTable.ReadString(836878)
                    _Query = _Query & StringTable.ReadString(836963) & TableName.Replace(StringTable.ReadString(108849), "") & StringTable.ReadString(98022) & DictionaryAddIn.ServerName2 _
                            & StringTable.ReadString(837010) & TableName.ToUpper.Replace("'", "''") & StringTable.ReadString(837117) & RTrim(KeyName).ToUpper.Replace("'", "''") & StringTable.ReadString(121241) _
                            & If(RTrim(Filter.ToUpper) = "", StringTable.ReadString(837292), StringTable.ReadString(837164) & RTrim(Filter).ToUpper.Replace("'", "''") & StringTable.ReadString(837225)) _
                            & StringTable.ReadString(837355)
                Else
                    _Query = StringTable.ReadString(837404)
                    _Query = _Query & StringTable.ReadString(837664) & TableName.Replace(StringTable.ReadString(108849), "") & StringTable.ReadString(837713) & TableName.ToUpper.Trim.Replace("'", "''") _
                            & StringTable.ReadString(837836) & KeyName.ToUpper.Trim.Replace("'", "''") & StringTable.ReadString(121241) _
                            & If(RTrim(Filter.ToUpper) = "", StringTable.ReadString(837292), StringTable.ReadString(837164) & RTrim(Filter).ToUpper.Replace("'", "''") & StringTable.ReadString(837225)) _
                            & StringTable.ReadString(837355)
                End If
                If Not DryRun Then
                    Dim _SqlCommand As New SqlClient.SqlCommand
                    DictionaryAddIn.EnsureConnected(False)
                    If DictionaryAddIn.FourthConnection.State <> ConnectionState.Open Then
                        _Value = StringTable.ReadString(89498)
                        Exit Try
                    End If
                    _SqlCommand.Connection = DictionaryAddIn.FourthConnection
                    _SqlCommand.CommandType = CommandType.Text
                    _SqlCommand.CommandText = _Query
                    _SqlCommand.CommandTimeout = 60
                    Using reader As SqlDataReader = _SqlCommand.ExecuteReader()
                    reader.Read()
                    If reader.HasRows Then
                        If IsDBNull(reader(0)) Then
                            _Value = DefaultValue
                        Else
                            _Value = reader(0).ToString
                            If _Value.ToString.Trim.ToUpper = StringTable.ReadString(39355) Then
                                _Value = StringTable.ReadString(39355)
                            End If
                            If _Value.ToString.Trim.ToUpper = StringTable.ReadString(89498) Then
                                _Value = StringTable.ReadString(89498)
                            End If
                        End If
                    Else
                        _Value = DefaultValue
                    End If
                    reader.Close()
                    End Using
                    _SqlCommand.Dispose()
                    _SqlCommand = Nothing
                Else
                    _Value = _Query
                End If
            Catch ex As SqlException
                _Value = StringTable.ReadString(89498)
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(837897), TableName, KeyName, StringTable.ReadString(837920) & ex.Message)
            Catch ex As Exception
                _Value = StringTable.ReadString(89498)
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(837897), TableName, KeyName, StringTable.ReadString(95348) & ex.Message)
            Finally
                _Result = _Value
            End Try
        End If
        Return _Result
    End Function

    Public Shared Function ExecuteWrite(ByRef TableName As String, ByRef KeyName As String, Optional ByVal Filter As String = "" _
                                        , Optional ByVal NewValue As String = "", Optional ByVal DryRun As Boolean = False) As String
        Dim _Result As String
        If DictionaryAddIn.IsOffline Then
            _Result = CStr(False)
        Else
            Dim _SqlCommand As New SqlClient.SqlCommand
            If Not DryRun Then
                DictionaryAddIn.EnsureConnected(False)
                _SqlCommand.Connection = DictionaryAddIn.FourthConnection
            End If
            Try
                If NewValue.ToString.Trim.ToUpper = StringTable.ReadString(39355) Then
                    NewValue = StringTable.ReadString(39355)
                End If
                If NewValue.ToString.Trim.ToUpper = StringTable.ReadString(89498) Then
                    NewValue = StringTable.ReadString(89498)
                End If
                Dim _Query As String
                If (DictionaryAddIn.LinkedTables.Contains(TableName.ToUpper.Trim & StringTable.ReadString(836873)) Or DictionaryAddIn.LinkedKeys.Contains(KeyName.ToUpper.Trim & StringTable.ReadString(836873))) And DictionaryAddIn.IsCloseSucceeded Then
                    _Query = StringTable.ReadString(837941) & DictionaryAddIn.ServerName2 & StringTable.ReadString(838000) & TableName.Replace("'", "''") & StringTable.ReadString(39131) & RTrim(KeyName).Replace("'", "''") & StringTable.ReadString(121241) _
                            & If(RTrim(Filter) = "", "", StringTable.ReadString(838065) & Filter.Replace("'", "''") & StringTable.ReadString(39364)) _
                            & StringTable.ReadString(826771) & DictionaryAddIn.ServerName2 & StringTable.ReadString(838142) & TableName.Replace("'", "''") & StringTable.ReadString(835741) & RTrim(KeyName).Replace("'", "''") _
                            & StringTable.ReadString(835741) & RTrim(Filter).Replace("'", "''") & StringTable.ReadString(838253) & DictionaryAddIn.ServerName2 & StringTable.ReadString(838284) & NewValue.Trim.Replace("'", "''") _
                            & StringTable.ReadString(838343) & TableName.Replace("'", "''") & StringTable.ReadString(39131) & RTrim(KeyName).Replace("'", "''") & StringTable.ReadString(121241) _
                            & If(RTrim(Filter) = "", StringTable.ReadString(838409), StringTable.ReadString(838376) & Filter.Replace("'", "''") & StringTable.ReadString(39364))
                Else
                    _Query = StringTable.ReadString(838458) & TableName.Replace("'", "''") & StringTable.ReadString(39131) & RTrim(KeyName).Replace("'", "''") & StringTable.ReadString(121241) _
                            & If(RTrim(Filter) = "", StringTable.ReadString(838409), StringTable.ReadString(838376) & Filter.Replace("'", "''") & StringTable.ReadString(790795)) _
                            & StringTable.ReadString(838571) & TableName.Replace("'", "''") & StringTable.ReadString(835741) & RTrim(KeyName).Replace("'", "''") & StringTable.ReadString(835741) & RTrim(Filter).Replace("'", "''") _
                            & StringTable.ReadString(838701) & NewValue.Trim.Replace("'", "''") & StringTable.ReadString(838343) & TableName.Replace("'", "''") & StringTable.ReadString(39131) & RTrim(KeyName).Replace("'", "''") & StringTable.ReadString(121241) _
                            & If(RTrim(Filter) = "", StringTable.ReadString(838409), StringTable.ReadString(838376) & Filter.Replace("'", "''") & StringTable.ReadString(121241))
                End If
                If Not DryRun Then
                    _SqlCommand.CommandType = CommandType.Text
                    _SqlCommand.CommandText = _Query
                    _SqlCommand.CommandTimeout = 60
                    Dim _Rows As Integer = _SqlCommand.ExecuteNonQuery()
                    _Result = StringTable.ReadString(838780)
                Else
                    _Result = StringTable.ReadString(838789)
                End If
            Catch ex As SqlException
                _Result = CStr(False)
            Catch ex As Exception
                _Result = CStr(False)
            End Try
        End If
        Return _Result
    End Function

    Public Shared Function ExecuteGuardedWrite(ByRef TableName As String, ByRef KeyName As String, Optional ByVal Filter As String = "" _
                                               , Optional ByVal NewValue As String = "", Optional ByVal DryRun As Boolean = False) As String
        Dim _Result As String
        If DictionaryAddIn.IsOffline Then
            _Result = StringTable.ReadString(838789)
        Else
            Dim _SqlCommand As New SqlClient.SqlCommand
            If Not DryRun Then
                DictionaryAddIn.EnsureConnected(False)
                _SqlCommand.Connection = DictionaryAddIn.FourthConnection
            End If
            Try
                If TableName = "" Or KeyName = "" Then
                    _Result = StringTable.ReadString(89498)
                    Return _Result
                End If
                If NewValue.ToString.Trim.ToUpper = StringTable.ReadString(39355) Then
                    NewValue = StringTable.ReadString(39355)
                End If
                If NewValue.ToString.Trim.ToUpper = StringTable.ReadString(89498) Then
                    NewValue = StringTable.ReadString(89498)
                End If
                Dim _Query As String
                If (DictionaryAddIn.LinkedTables.Contains(TableName.ToUpper.Trim & StringTable.ReadString(836873)) Or DictionaryAddIn.LinkedKeys.Contains(KeyName.ToUpper.Trim & StringTable.ReadString(836873))) And DictionaryAddIn.IsCloseSucceeded Then
                    _Query = StringTable.ReadString(98297) & DictionaryAddIn.ServerName2 & StringTable.ReadString(838800) & TableName.Replace("'", "''") & StringTable.ReadString(39131) & RTrim(KeyName).Replace("'", "''") & StringTable.ReadString(121241) _
                            & If(RTrim(Filter) = "", "", StringTable.ReadString(838065) & Filter.Replace("'", "''") & StringTable.ReadString(39364)) _
                            & If(RTrim(NewValue) = "", "", StringTable.ReadString(838861) & NewValue.Replace("'", "''") & StringTable.ReadString(121241))
                Else
                    _Query = StringTable.ReadString(838904) & TableName.Replace("'", "''") & StringTable.ReadString(39131) & RTrim(KeyName).Replace("'", "''") & StringTable.ReadString(121241) _
                            & If(RTrim(Filter) = "", "", StringTable.ReadString(838065) & Filter.Replace("'", "''") & StringTable.ReadString(39364)) _
                            & If(RTrim(NewValue) = "", "", StringTable.ReadString(838861) & NewValue.Replace("'", "''") & StringTable.ReadString(121241))
                End If
                If Not DryRun Then
                    _SqlCommand.CommandType = CommandType.Text
                    _SqlCommand.CommandText = _Query
                    _SqlCommand.CommandTimeout = 60
                    Dim _Rows As Integer = _SqlCommand.ExecuteNonQuery()
                    _Result = StringTable.ReadString(838780)
                Else
                    _Result = StringTable.ReadString(838789)
                End If
            Catch ex As SqlException
                _Result = StringTable.ReadString(838789)
            Catch ex As Exception
                _Result = StringTable.ReadString(838789)
            End Try
        End If
        Return _Result
    End Function

End Class
End Namespace
