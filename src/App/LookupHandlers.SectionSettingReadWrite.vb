Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices

Namespace App

    Partial Friend Class LookupHandlers

        Public Shared Function LookupValue(ByRef pSection As String, ByRef pKey As String, Optional pSubKey As String = "", Optional pDefault As String = "", Optional pReturnSql As Boolean = False, Optional pIgnoreDisabled As Boolean = False) As String
            Dim sSQL As String = ""
            Dim sValue As String = ""
            If DictionaryAddIn.SkipDatabase And Not pIgnoreDisabled Then
                If pReturnSql Then
                    LookupValue = ""
                Else
                    LookupValue = StringTable.ReadString(89498)
                End If
            Else
                Try
                    If (DictionaryAddIn.SharedSections.Contains(pSection.ToUpper().Trim() & StringTable.ReadString(836873)) Or DictionaryAddIn.SharedKeys.Contains(pKey.ToUpper().Trim() & StringTable.ReadString(836873))) And DictionaryAddIn.IsCloseSucceeded Then
                        sSQL = StringTable.ReadString(791655) & DictionaryAddIn.ServerName2 & StringTable.ReadString(93509) & DictionaryAddIn.ServerName2 & StringTable.ReadString(836878)
                        sSQL = sSQL & StringTable.ReadString(838983) & pSection.Replace(StringTable.ReadString(108849), "") & StringTable.ReadString(98022) & DictionaryAddIn.ServerName2 & StringTable.ReadString(837010) & pSection.ToUpper().Replace("'", "''") & StringTable.ReadString(837117) & RTrim(pKey).ToUpper().Replace("'", "''") & StringTable.ReadString(121241) & If(RTrim(pSubKey.ToUpper()) = "", "", StringTable.ReadString(837164) & RTrim(pSubKey).ToUpper().Replace("'", "''") & StringTable.ReadString(839036)) & StringTable.ReadString(16995)
                    Else
                        sSQL = StringTable.ReadString(837404)
                        sSQL = sSQL & StringTable.ReadString(838983) & pSection.Replace(StringTable.ReadString(108849), "") & StringTable.ReadString(837713) & pSection.ToUpper().Trim().Replace("'", "''") & StringTable.ReadString(837836) & pKey.ToUpper().Trim().Replace("'", "''") & StringTable.ReadString(121241) & If(RTrim(pSubKey.ToUpper()) = "", "", StringTable.ReadString(837164) & RTrim(pSubKey).ToUpper().Replace("'", "''") & StringTable.ReadString(839036)) & StringTable.ReadString(16995)
                    End If
                    If Not pReturnSql Then
                        Dim cmd As New SqlCommand()
                        DictionaryAddIn.EnsureConnected(False)
                        If DictionaryAddIn.FourthConnection.State <> ConnectionState.Open Then
                            sValue = StringTable.ReadString(89498)
                            Exit Function
                        End If
                        cmd.Connection = DictionaryAddIn.FourthConnection
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sSQL
                        cmd.CommandTimeout = 60
                        Using reader As SqlDataReader = cmd.ExecuteReader()
                        Dim bFound As Boolean = reader.Read()
                        If reader.HasRows Then
                            If IsDBNull(reader(0)) Then
                                sValue = pDefault
                            Else
                                sValue = reader(0).ToString()
                                If sValue.ToString().Trim().ToUpper() = StringTable.ReadString(39355) Then
                                    sValue = StringTable.ReadString(39355)
                                End If
                                If sValue.ToString().Trim().ToUpper() = StringTable.ReadString(89498) Then
                                    sValue = StringTable.ReadString(89498)
                                End If
                            End If
                        Else
                            sValue = pDefault
                        End If
                        reader.Close()
                        End Using
                        cmd.Dispose()
                        cmd = Nothing
                    Else
                        sValue = sSQL
                    End If
                Catch ex As SqlException
                    DictionaryAddIn.WriteSessionLog(StringTable.ReadString(837897), pSection, pKey, StringTable.ReadString(837920) & ex.Message)
                Catch ex As Exception
                    DictionaryAddIn.WriteSessionLog(StringTable.ReadString(837897), pSection, pKey, StringTable.ReadString(95348) & ex.Message)
                Finally
                    LookupValue = sValue
                End Try
            End If
        End Function

        Public Shared Function SaveRecord(ByRef pSection As String, ByRef pKey As String, Optional pSubKey As String = "", Optional pValue As String = "", Optional pReturnSql As Boolean = False) As String
            If DictionaryAddIn.SkipDatabase Then
                SaveRecord = CStr(False)
            Else
                Dim cmd As New SqlCommand()
                If Not pReturnSql Then
                    DictionaryAddIn.EnsureConnected(False)
                    cmd.Connection = DictionaryAddIn.FourthConnection
                End If
                Try
                    If pValue.ToString().Trim().ToUpper() = StringTable.ReadString(39355) Then
                        pValue = StringTable.ReadString(39355)
                    End If
                    If pValue.ToString().Trim().ToUpper() = StringTable.ReadString(89498) Then
                        pValue = StringTable.ReadString(89498)
                    End If
                    Dim sSQL As String
                    If (DictionaryAddIn.SharedSections.Contains(pSection.ToUpper().Trim() & StringTable.ReadString(836873)) Or DictionaryAddIn.SharedKeys.Contains(pKey.ToUpper().Trim() & StringTable.ReadString(836873))) And DictionaryAddIn.IsCloseSucceeded Then
                        sSQL = StringTable.ReadString(837941) & DictionaryAddIn.ServerName2 & StringTable.ReadString(838000) & pSection.Replace("'", "''") & StringTable.ReadString(39131) & RTrim(pKey).Replace("'", "''") & StringTable.ReadString(121241) & If(RTrim(pSubKey) = "", "", StringTable.ReadString(838065) & pSubKey.Replace("'", "''") & StringTable.ReadString(39364)) & StringTable.ReadString(826771) & DictionaryAddIn.ServerName2 & StringTable.ReadString(838142) & pSection.Replace("'", "''") & StringTable.ReadString(835741) & RTrim(pKey).Replace("'", "''") & StringTable.ReadString(835741) & RTrim(pSubKey).Replace("'", "''") & StringTable.ReadString(838253) & DictionaryAddIn.ServerName2 & StringTable.ReadString(838284) & pValue.Trim().Replace("'", "''") & StringTable.ReadString(838343) & pSection.Replace("'", "''") & StringTable.ReadString(39131) & RTrim(pKey).Replace("'", "''") & StringTable.ReadString(121241) & If(RTrim(pSubKey) = "", "", StringTable.ReadString(838065) & pSubKey.Replace("'", "''") & StringTable.ReadString(39364))
                    Else
                        sSQL = StringTable.ReadString(838458) & pSection.Replace("'", "''") & StringTable.ReadString(39131) & RTrim(pKey).Replace("'", "''") & StringTable.ReadString(121241) & If(RTrim(pSubKey) = "", "", StringTable.ReadString(838065) & pSubKey.Replace("'", "''") & StringTable.ReadString(39364)) & StringTable.ReadString(838571) & pSection.Replace("'", "''") & StringTable.ReadString(835741) & RTrim(pKey).Replace("'", "''") & StringTable.ReadString(835741) & RTrim(pSubKey).Replace("'", "''") & StringTable.ReadString(838701) & pValue.Trim().Replace("'", "''") & StringTable.ReadString(838343) & pSection.Replace("'", "''") & StringTable.ReadString(39131) & RTrim(pKey).Replace("'", "''") & StringTable.ReadString(121241) & If(RTrim(pSubKey) = "", "", StringTable.ReadString(838065) & pSubKey.Replace("'", "''") & StringTable.ReadString(39364))
                    End If
                    If Not pReturnSql Then
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sSQL
                        cmd.CommandTimeout = 60
                        cmd.ExecuteNonQuery()
                        SaveRecord = StringTable.ReadString(838780)
                    Else
                        SaveRecord = StringTable.ReadString(838789)
                    End If
                Catch ex As SqlException
                    SaveRecord = CStr(False)
                Catch ex As Exception
                    SaveRecord = CStr(False)
                Finally
                    cmd.Dispose()
                End Try
            End If
        End Function

        Public Shared Function RemoveRecord(ByRef pSection As String, ByRef pKey As String, Optional pSubKey As String = "", Optional pValue As String = "", Optional pReturnSql As Boolean = False) As String
            If DictionaryAddIn.SkipDatabase Then
                RemoveRecord = StringTable.ReadString(838789)
            Else
                Dim cmd As New SqlCommand()
                If Not pReturnSql Then
                    DictionaryAddIn.EnsureConnected(False)
                    cmd.Connection = DictionaryAddIn.FourthConnection
                End If
                Try
                    If pSection = "" Or pKey = "" Then
                        RemoveRecord = StringTable.ReadString(89498)
                        Exit Function
                    End If
                    If pValue.ToString().Trim().ToUpper() = StringTable.ReadString(39355) Then
                        pValue = StringTable.ReadString(39355)
                    End If
                    If pValue.ToString().Trim().ToUpper() = StringTable.ReadString(89498) Then
                        pValue = StringTable.ReadString(89498)
                    End If
                    Dim sSQL As String
                    If (DictionaryAddIn.SharedSections.Contains(pSection.ToUpper().Trim() & StringTable.ReadString(836873)) Or DictionaryAddIn.SharedKeys.Contains(pKey.ToUpper().Trim() & StringTable.ReadString(836873))) And DictionaryAddIn.IsCloseSucceeded Then
                        sSQL = StringTable.ReadString(98297) & DictionaryAddIn.ServerName2 & StringTable.ReadString(838800) & pSection.Replace("'", "''") & StringTable.ReadString(39131) & RTrim(pKey).Replace("'", "''") & StringTable.ReadString(121241) & If(RTrim(pSubKey) = "", "", StringTable.ReadString(838065) & pSubKey.Replace("'", "''") & StringTable.ReadString(39364)) & If(RTrim(pValue) = "", "", StringTable.ReadString(838861) & pValue.Replace("'", "''") & StringTable.ReadString(121241))
                    Else
                        sSQL = StringTable.ReadString(838904) & pSection.Replace("'", "''") & StringTable.ReadString(39131) & RTrim(pKey).Replace("'", "''") & StringTable.ReadString(121241) & If(RTrim(pSubKey) = "", "", StringTable.ReadString(838065) & pSubKey.Replace("'", "''") & StringTable.ReadString(39364)) & If(RTrim(pValue) = "", "", StringTable.ReadString(838861) & pValue.Replace("'", "''") & StringTable.ReadString(121241))
                    End If
                    If Not pReturnSql Then
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = sSQL
                        cmd.CommandTimeout = 60
                        Dim iRows As Integer = cmd.ExecuteNonQuery()
                        RemoveRecord = StringTable.ReadString(838780)
                    Else
                        RemoveRecord = StringTable.ReadString(838789)
                    End If
                Catch ex As SqlException
                    RemoveRecord = StringTable.ReadString(838789)
                Catch ex As Exception
                    RemoveRecord = StringTable.ReadString(838789)
                Finally
                    cmd.Dispose()
                End Try
            End If
        End Function

        Public Shared Function ReadScalar() As String
            Dim cmd As New SqlCommand()
            DictionaryAddIn.EnsureConnected(False)
            Dim reader As SqlDataReader = Nothing
            Dim sSQL As String
            Dim sValue As String = ""
            cmd.Connection = DictionaryAddIn.FourthConnection
            Try
                sSQL = StringTable.ReadString(839101) & DictionaryAddIn.ServerName2.Trim() & StringTable.ReadString(839387)
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sSQL
                cmd.CommandTimeout = 60
                reader = cmd.ExecuteReader()
                reader.Read()
                If reader.HasRows Then
                    sValue = reader(0).ToString()
                Else
                    sValue = ""
                End If
                reader.Close()
                cmd.Dispose()
                cmd = Nothing
            Catch ex As SqlException
            Catch ex As Exception
                Dim dlgResult As DialogResult = MessageBox.Show(ex.Message, StringTable.ReadString(839490), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Finally
                If reader IsNot Nothing Then reader.Close()
                If cmd IsNot Nothing Then cmd.Dispose()
                ReadScalar = sValue
            End Try
        End Function

    End Class

End Namespace
