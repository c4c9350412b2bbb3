Imports TenTec.Windows.iGridLib
Imports System.Drawing.Design
Imports System.Data.Services.Client
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports System.Globalization.CultureInfo
Namespace App
Friend Class SchemaUpgrader
    ''' <summary>
    ''' Remember last command info in GP VelveTia Titanium
    ''' </summary>
    Friend Shared Function UpgradeDatabase(ByVal mode As Boolean, Cmd As String, ByRef ValidError As String, Optional ByVal Feature As String = "TGPRemember") As Integer
        Dim InParamDb As Boolean = False
        Dim SqlS As String
        Dim cmdSql As New SqlCommand
        Dim rdSql As SqlDataReader
        Dim FlagValue As String = StringTable.ReadString(91956)
        Try
            UpgradeDatabase = 2
            If Not DictionaryAddIn.SQlCnv2000 And Not DictionaryAddIn.TxtSaveLogs Then Return 3
            If Cmd.Trim() = "" Then Return 4
            DictionaryAddIn.EnsureConnected(False)
            If Cmd.Substring(0, 2) = StringTable.ReadString(3718534) Then
                Cmd = Cmd.Substring(2)
                InParamDb = True
            End If
            If Cmd.Trim() = StringTable.ReadString(3718539) Then
                ValidError = StringTable.ReadString(3718562) ' UN MENSAJE FALSO PARA QUE NO SALGA EL MENSSAJEBOX
                Return 2
            End If
            With cmdSql
                .Connection = DictionaryAddIn.AuxConnection
                .CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                .CommandType = CommandType.Text
                .CommandText = _
                StringTable.ReadString(839977) & DictionaryAddIn.DatabaseName.ToString().Trim() & _
                StringTable.ReadString(3718665) & Cmd.Trim() & _
                StringTable.ReadString(3718752) & DictionaryAddIn.ServerName2 & _
                StringTable.ReadString(3718665) & Cmd.Trim() & _
                StringTable.ReadString(3718851)
                rdSql = .ExecuteReader
                If rdSql.Read Then
                    If rdSql(0) = StringTable.ReadString(3718928) Then
                        UpgradeDatabase = 4
                        rdSql.Close()
                        Exit Function
                    ElseIf rdSql(0) = StringTable.ReadString(3718939) Then
                        InParamDb = True
                    End If
                End If
                rdSql.Close()
                If InParamDb Then DictionaryAddIn.AuxConnection.ChangeDatabase(DictionaryAddIn.ServerName2)
                .CommandText = _
                StringTable.ReadString(3718952) & Cmd.Trim() & _
                StringTable.ReadString(3719130) & FlagValue & _
                StringTable.ReadString(113195) & Cmd.Trim() & _
                StringTable.ReadString(39364)
                rdSql = .ExecuteReader
                While rdSql.Read
                    Dim storedVersion As New Version(CStr(rdSql(0)))
                    If storedVersion.CompareTo(DictionaryAddIn.TGPScriptVersion) < 0 Then
                        Dim vi As Integer = ApplyDatabaseObjects(mode, Cmd)
                        UpgradeDatabase = 5
                    End If
                End While
                rdSql.Close()
                .CommandText = _
                StringTable.ReadString(3719169) & _
                If(InParamDb, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") & _
                StringTable.ReadString(3719204) & Cmd.Trim() & _
                StringTable.ReadString(3719285) & Cmd.Trim() & _
                StringTable.ReadString(3719328)
                rdSql = .ExecuteReader
                While rdSql.Read
                    Dim applied As Integer = ApplyDatabaseObjects(mode, Cmd)
                End While
                rdSql.Close()
                .CommandText = _
                StringTable.ReadString(886141) & _
                If(InParamDb, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") & _
                StringTable.ReadString(3719369) & Cmd.Trim() & _
                StringTable.ReadString(3719450)
                rdSql = .ExecuteReader
                Dim Varl As Integer = 0
                If rdSql.Read Then Varl = CInt(rdSql(0))
                If IsDBNull(Varl) Then Varl = 0
                rdSql.Close()
                If Varl > 1 Then
                    Dim Vi As Integer = ApplyDatabaseObjects(mode, Cmd)
                End If
                .CommandText = _
                StringTable.ReadString(839977) & _
                If(InParamDb, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") & _
                StringTable.ReadString(3719489) & FlagValue & _
                StringTable.ReadString(113195) & Cmd.Trim() & _
                StringTable.ReadString(3719544)
                rdSql = .ExecuteReader 'busca el ejecutable....
                If rdSql.Read Then
                    If rdSql(0) = StringTable.ReadString(840176) Then
                        UpgradeDatabase = 0
                        rdSql.Close()
                        Exit Function
                    End If
                End If
                rdSql.Close()
                .Connection = DictionaryAddIn.AuxConnection
                SqlS = StringTable.ReadString(3719649)
                .CommandText = SqlS
                .Parameters.Add(StringTable.ReadString(3741209), SqlDbType.VarChar)
                .Parameters(StringTable.ReadString(3741209)).Direction = ParameterDirection.Input
                .Parameters(StringTable.ReadString(3741209)).Value = Cmd.Trim()
                If InParamDb Then
                    Dim fileParam As SqlParameter = .Parameters.Add(StringTable.ReadString(3741224), SqlDbType.VarChar)
                    .Parameters(StringTable.ReadString(3741224)).Value = ""
                Else
                    Dim fileParam As SqlParameter = .Parameters.Add(StringTable.ReadString(3741224), SqlDbType.VarChar)
                    .Parameters(StringTable.ReadString(3741224)).Value = ""
                End If
                .Parameters(StringTable.ReadString(3741224)).Direction = ParameterDirection.Input
                Dim modeParam As SqlParameter = .Parameters.Add(StringTable.ReadString(3741241), SqlDbType.VarChar)
                .Parameters(StringTable.ReadString(3741241)).Value = Feature
                .Parameters(StringTable.ReadString(3741241)).Direction = ParameterDirection.Input
                Dim filterParam As SqlParameter = .Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                .Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                Dim rowsAffected As Integer = .ExecuteNonQuery
                .CommandText = _
                StringTable.ReadString(839977) & _
                If(InParamDb, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") & _
                StringTable.ReadString(3719489) & FlagValue & _
                StringTable.ReadString(113195) & Cmd.Trim() & _
                StringTable.ReadString(3719544)
                rdSql = .ExecuteReader
                If rdSql.Read Then
                    If rdSql(0) = StringTable.ReadString(840176) Then
                        UpgradeDatabase = 1
                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(91956), StringTable.ReadString(3741258), "", StringTable.ReadString(3741281) & Cmd.Trim() & StringTable.ReadString(3741306))
                    Else
                        UpgradeDatabase = 2
                    End If
                End If
                rdSql.Close()
                ' SAVE VERSION
                .CommandText = _
                StringTable.ReadString(3741339) & DictionaryAddIn.TGPScriptVersion.ToString() & _
                StringTable.ReadString(3741458) & Cmd.Trim() & _
                StringTable.ReadString(3741620) & FlagValue & _
                StringTable.ReadString(113195) & Cmd.Trim() & _
                StringTable.ReadString(18808)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(3741701), StringTable.ReadString(3741736), Cmd, ex.Message)
            ValidError = ex.Message
            Return 2
        Finally
            If InParamDb Then DictionaryAddIn.AuxConnection.ChangeDatabase(DictionaryAddIn.DatabaseName.Trim())
        End Try
    End Function

    '''<summary>
    ''' Update serie in GP VelveTia Titanium Remember
    ''' </summary>
    ''' <returns>1 found; 0 not found; 2 error</returns>
    Friend Shared Function ApplyDatabaseObjects(ByVal mode As Boolean, Cmd As String) As Integer
        Dim Exists As Boolean = False
        Dim cmdSql As New SqlCommand
        Dim rdSql As SqlDataReader
        Dim Who As String = ""
        Dim Switched As Boolean = False
        Try
            ApplyDatabaseObjects = 0
            DictionaryAddIn.EnsureConnected(False)
            Exists = False
            With cmdSql
                .Connection = DictionaryAddIn.FourthConnection
                .CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                .CommandType = CommandType.Text
                .CommandText = _
                StringTable.ReadString(3741761) & Cmd.Trim() & _
                StringTable.ReadString(3718752) & DictionaryAddIn.ServerName2 & _
                StringTable.ReadString(3718665) & Cmd.Trim() & _
                StringTable.ReadString(3718851)
                rdSql = .ExecuteReader
                If rdSql.Read Then
                    If rdSql(0) = StringTable.ReadString(3718939) Then
                        Exists = True
                    End If
                End If
                rdSql.Close()
                '
                If Exists Then DictionaryAddIn.FourthConnection.ChangeDatabase(DictionaryAddIn.ServerName2)
                Switched = Exists
                If Cmd.ToUpper.Substring(0, 2) = StringTable.ReadString(3718534) Then
                    DictionaryAddIn.FourthConnection.ChangeDatabase(DictionaryAddIn.ServerName2)
                    Switched = True
                    Cmd = Cmd.Substring(2)
                End If
                .CommandText = _
                StringTable.ReadString(839977) & _
                If(Exists, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") & _
                StringTable.ReadString(3741893) & Cmd.Trim() & _
                StringTable.ReadString(3719544)
                rdSql = .ExecuteReader
                If rdSql.Read Then
                    If rdSql(0) = StringTable.ReadString(840176) Then
                        ApplyDatabaseObjects = 1
                        Who = StringTable.ReadString(3741964) & Cmd.Trim()
                    End If
                End If
                rdSql.Close()
                .CommandText = _
                StringTable.ReadString(98391) & _
                If(Exists, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") & _
                StringTable.ReadString(3741981) & Cmd.Trim() & _
                StringTable.ReadString(3742050) & Cmd.Trim() & _
                StringTable.ReadString(114462)
                Dim rowsAffected As Integer = .ExecuteNonQuery
                .CommandText = _
                StringTable.ReadString(839977) & _
                If(Exists, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") & _
                StringTable.ReadString(3742141) & Cmd.Trim() & _
                StringTable.ReadString(3719544)
                rdSql = .ExecuteReader
                If rdSql.Read Then
                    If rdSql(0) = StringTable.ReadString(840176) Then
                        ApplyDatabaseObjects = 1
                        Who = StringTable.ReadString(3742220) & Cmd.Trim()
                    End If
                End If
                rdSql.Close()
                .CommandText = _
                StringTable.ReadString(98391) & _
                If(Exists, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") & _
                StringTable.ReadString(3742245) & Cmd.Trim() & _
                StringTable.ReadString(3742322) & Cmd.Trim() & _
                StringTable.ReadString(114462)
                rowsAffected = .ExecuteNonQuery
                .CommandText = _
                StringTable.ReadString(839977) & _
                If(Exists, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") & _
                StringTable.ReadString(3742421) & Cmd.Trim() & _
                StringTable.ReadString(3719544)
                rdSql = .ExecuteReader
                If rdSql.Read Then
                    If rdSql(0) = StringTable.ReadString(840176) Then
                        ApplyDatabaseObjects = 1
                        Who = StringTable.ReadString(3742500) & Cmd.Trim()
                    End If
                End If
                rdSql.Close()
                .CommandText = _
                StringTable.ReadString(98391) & _
                If(Exists, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") & _
                StringTable.ReadString(3742525) & Cmd.Trim() & _
                StringTable.ReadString(3742602) & Cmd.Trim() & _
                StringTable.ReadString(114462)
                rowsAffected = .ExecuteNonQuery
                DictionaryAddIn.EnsureConnected(False)
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(91956), StringTable.ReadString(3741258), "", StringTable.ReadString(3742701) & Who & StringTable.ReadString(3742738) & Cmd.Trim() & StringTable.ReadString(108849))
            End With
        Catch ex As Exception
            ApplyDatabaseObjects = 2
        Finally
            If Switched Then DictionaryAddIn.FourthConnection.ChangeDatabase(DictionaryAddIn.DatabaseName.Trim())
        End Try
        Return ApplyDatabaseObjects
    End Function

    Friend Shared Sub InitializeSchema()
        Dim LoadStored As String
        Dim CmdVerMstNew As New SqlCommand
        If Not DictionaryAddIn.IsAdminBypass Then
            Dim exit_f As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3742765), StringTable.ReadString(807550), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If
        Try
            LoadStored = StringTable.ReadString(3742868)

            CmdVerMstNew.Connection = DictionaryAddIn.Connection
            CmdVerMstNew.CommandType = CommandType.Text
            CmdVerMstNew.CommandText = LoadStored
            Dim rowsAffected As Integer = CmdVerMstNew.ExecuteNonQuery()

            LoadStored = _
            StringTable.ReadString(74489) & DictionaryAddIn.ServerName2 & _
            StringTable.ReadString(3743678) & DictionaryAddIn.ServerName2 & _
            StringTable.ReadString(3743818)

            CmdVerMstNew.Connection = DictionaryAddIn.Connection
            CmdVerMstNew.CommandType = CommandType.Text
            CmdVerMstNew.CommandText = LoadStored
            rowsAffected = CmdVerMstNew.ExecuteNonQuery()

            LoadStored = StringTable.ReadString(3744436)

            CmdVerMstNew.Connection = DictionaryAddIn.Connection
            CmdVerMstNew.CommandType = CommandType.Text
            CmdVerMstNew.CommandText = LoadStored
            rowsAffected = CmdVerMstNew.ExecuteNonQuery()

            CmdVerMstNew.CommandText = StringTable.ReadString(3744738)
            CmdVerMstNew.Connection = DictionaryAddIn.Connection
            Dim rdSql As SqlDataReader = CmdVerMstNew.ExecuteReader()
            rdSql.Read()
            If rdSql.HasRows Then
                If rdSql(0) = StringTable.ReadString(10595) Then
                    rdSql.Close()
                    LoadStored = StringTable.ReadString(3744966)
                    CmdVerMstNew.Connection = DictionaryAddIn.Connection
                    CmdVerMstNew.CommandType = CommandType.Text
                    CmdVerMstNew.CommandText = LoadStored
                    rowsAffected = CmdVerMstNew.ExecuteNonQuery()
                Else
                    rdSql.Close()
                End If
            Else
                rdSql.Close()
            End If

            LoadStored = StringTable.ReadString(3745100)

            CmdVerMstNew.Connection = DictionaryAddIn.Connection
            CmdVerMstNew.CommandType = CommandType.Text
            CmdVerMstNew.CommandText = LoadStored
            CmdVerMstNew.ExecuteNonQuery()

            LoadStored = StringTable.ReadString(3745376)

            CmdVerMstNew.Connection = DictionaryAddIn.Connection
            CmdVerMstNew.CommandType = CommandType.Text
            CmdVerMstNew.CommandText = LoadStored
            CmdVerMstNew.ExecuteNonQuery()

            LoadStored = StringTable.ReadString(3746042)

            CmdVerMstNew.Connection = DictionaryAddIn.Connection
            CmdVerMstNew.CommandType = CommandType.Text
            CmdVerMstNew.CommandText = LoadStored
            rowsAffected = CmdVerMstNew.ExecuteNonQuery()

            LoadStored = StringTable.ReadString(3746714)

            CmdVerMstNew.Connection = DictionaryAddIn.Connection
            CmdVerMstNew.CommandType = CommandType.Text
            CmdVerMstNew.CommandText = LoadStored
            rowsAffected = CmdVerMstNew.ExecuteNonQuery()

            LoadStored = StringTable.ReadString(3747362)

            CmdVerMstNew.Connection = DictionaryAddIn.Connection
            CmdVerMstNew.CommandType = CommandType.Text
            CmdVerMstNew.CommandText = LoadStored
            rowsAffected = CmdVerMstNew.ExecuteNonQuery()

            LoadStored = _
            StringTable.ReadString(98391) & DictionaryAddIn.ServerName2 & _
            StringTable.ReadString(3748086) & DictionaryAddIn.ServerName2 & _
            StringTable.ReadString(3748220) & DictionaryAddIn.ServerName2 & _
            StringTable.ReadString(3748303) & DictionaryAddIn.DatabaseName.ToString() & _
            StringTable.ReadString(100603)

            CmdVerMstNew.Connection = DictionaryAddIn.Connection
            CmdVerMstNew.CommandType = CommandType.Text
            CmdVerMstNew.CommandText = LoadStored
            CmdVerMstNew.ExecuteNonQuery()

            LoadStored = _
            StringTable.ReadString(3748374) & DictionaryAddIn.ServerName2 & _
            StringTable.ReadString(3748431) & DictionaryAddIn.ServerName2 & _
            StringTable.ReadString(3748653)

            CmdVerMstNew.Connection = DictionaryAddIn.Connection
            CmdVerMstNew.CommandType = CommandType.Text
            CmdVerMstNew.CommandText = LoadStored
            rowsAffected = CmdVerMstNew.ExecuteNonQuery()

            LoadStored = _
            StringTable.ReadString(3749049) & DictionaryAddIn.ServerName2 & _
            StringTable.ReadString(3749106) & DictionaryAddIn.ServerName2 & _
            StringTable.ReadString(3749330)

            CmdVerMstNew.Connection = DictionaryAddIn.Connection
            CmdVerMstNew.CommandType = CommandType.Text
            CmdVerMstNew.CommandText = LoadStored
            rowsAffected = CmdVerMstNew.ExecuteNonQuery()

        Catch ex As Exception
            Dim exit_e As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3749728) & ex.Message, StringTable.ReadString(807550), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub
End Class
End Namespace
