Imports System.Data.SqlClient
Imports System.Threading
Imports System.IO

Namespace App
Partial Class FormEventHandlers
	#Region "Methods"

    Public Shared Function SaveForm(frmForm As daltaDex.frmElastic, bLimitColumns As Boolean, Optional sTableName As String = "", Optional sValue1 As String = "", Optional sValue2 As String = "", Optional sValue3 As String = "", Optional sValue4 As String = "", Optional sValue5 As String = "", Optional sValue6 As String = "")

        Dim _TabCDesc As String = ""

        Dim _GPCmd As New SqlCommand
        Dim _DataCmd As New SqlCommand
        Dim _UpdateCmd As New SqlCommand
        Dim _GPUpdateCmd As New SqlCommand

        Dim _Reader As SqlDataReader = Nothing
        Dim _DataReader As SqlDataReader = Nothing
        Dim _GPReader As SqlDataReader = Nothing

        Dim _ErrorMessage As String = ""

        Dim _Mstream As MemoryStream = New MemoryStream()

        Dim tmpTabCDesc As TabControl

        Dim _Component1 As String
        Dim _Component2 As String
        Dim _Component3 As String
        Dim _Component4 As String
        Dim _Component5 As String
        Dim _Component6 As String

        Dim _Component1Updated As Boolean
        Dim _Component2Updated As Boolean
        Dim _Component3Updated As Boolean
        Dim _Component4Updated As Boolean
        Dim _Component5Updated As Boolean
        Dim _Component6Updated As Boolean

        Dim _i2TabNo As Integer = 0
        Dim _i2App As Integer = 0

        Dim _ReplacementIdTag As String
        Dim _DataSQLstmt As String = ""

        _Component1 = ""
        _Component2 = ""
        _Component3 = ""
        _Component4 = ""
        _Component5 = ""
        _Component6 = ""

        SaveForm = False

        Try
            If IsNothing(frmForm) Then
                Exit Function
            End If

            DictionaryAddIn.EnsureConnected(False)

            _GPCmd.Connection = DictionaryAddIn.Connection
            _DataCmd.Connection = DictionaryAddIn.ReportConnection

            tmpTabCDesc = New TabControl

            tmpTabCDesc = CType(frmForm.Controls(StringTable.ReadString(783426)), TabControl)

            _TabCDesc = Replace(frmForm.Text, StringTable.ReadString(110276), "")

            _i2App = 5

            Select Case _TabCDesc

                Case DictionaryAddIn.MessageKey01
                    _Component1 = StringTable.ReadString(786901)

                Case DictionaryAddIn.MessageKey11
                    _Component1 = StringTable.ReadString(786916)
                    _Component2 = StringTable.ReadString(786939)
                    _Component3 = StringTable.ReadString(786958)

                Case DictionaryAddIn.Choice42
                    _Component1 = StringTable.ReadString(106183)

                Case DictionaryAddIn.Choice44
                    _Component1 = StringTable.ReadString(787075)
                    _Component2 = StringTable.ReadString(787090)

                Case DictionaryAddIn.MessageKey48, DictionaryAddIn.ScreenTitleIndexC
                    _Component1 = StringTable.ReadString(786975)
                    _Component2 = StringTable.ReadString(786992)
                    _Component3 = StringTable.ReadString(787007)
                    _i2App = 1
                    _i2TabNo = 5

                Case DictionaryAddIn.Choice05
                    _Component1 = StringTable.ReadString(787024)
                    _Component2 = StringTable.ReadString(787041)
                    _Component3 = StringTable.ReadString(786992)
                    _Component4 = StringTable.ReadString(787058)
                    _i2App = 2
                    _i2TabNo = 3

                Case DictionaryAddIn.MessageKey05
                    _Component1 = StringTable.ReadString(787107)

                Case DictionaryAddIn.MessageKey03
                    _Component1 = StringTable.ReadString(787107)

                Case DictionaryAddIn.MessageKey16
                    _Component1 = StringTable.ReadString(787124)

                Case DictionaryAddIn.ScreenTitleProcB
                    _Component1 = StringTable.ReadString(787124)
                    _Component2 = StringTable.ReadString(787141)
                    _Component3 = StringTable.ReadString(787158)

                Case DictionaryAddIn.ScreenTitleProcC
                    _Component1 = StringTable.ReadString(787124)
                    _Component2 = StringTable.ReadString(787175)

                Case DictionaryAddIn.MessageKey50
                    _Component1 = StringTable.ReadString(787192)

                Case DictionaryAddIn.MessageKey09
                    _Component1 = StringTable.ReadString(787209)

                Case DictionaryAddIn.MessageKey02
                    _Component1 = StringTable.ReadString(787107)
                    _Component2 = StringTable.ReadString(786958)

                Case DictionaryAddIn.MessageKey40
                    _Component1 = StringTable.ReadString(787226)

                Case DictionaryAddIn.MessageKey04
                    _Component1 = StringTable.ReadString(787107)
                    _Component2 = StringTable.ReadString(787124)

                Case DictionaryAddIn.MessageKey39
                    _Component1 = StringTable.ReadString(787241)

                Case DictionaryAddIn.MessageKey41
                    _Component1 = StringTable.ReadString(787258)

                Case DictionaryAddIn.MessageKey42
                    _Component1 = StringTable.ReadString(787290)
                    _Component2 = StringTable.ReadString(787275)
                    _Component3 = StringTable.ReadString(787107)
                    _Component4 = StringTable.ReadString(787124)
                    _Component5 = StringTable.ReadString(787307)
                    _Component6 = StringTable.ReadString(787324)
                    _i2App = 1
                    sValue6 = CStr(LookupHandlers.ReadRecordValue(CInt(Val(sValue2)), sValue1))
                    _i2TabNo = 5

                Case DictionaryAddIn.ScreenTitleProcD
                    _Component1 = StringTable.ReadString(787290)
                    _Component2 = StringTable.ReadString(787275)
                    _Component3 = StringTable.ReadString(787124)
                    _Component4 = StringTable.ReadString(787341)
                    _Component5 = StringTable.ReadString(787358)
                    _Component6 = StringTable.ReadString(787307)
                    _i2App = 1
                    _i2TabNo = 5

                Case DictionaryAddIn.MessageKey43
                    _Component1 = StringTable.ReadString(787290)
                    _Component2 = StringTable.ReadString(787275)
                    _Component3 = StringTable.ReadString(787107)

                Case DictionaryAddIn.Choice50
                    _Component1 = StringTable.ReadString(787275)
                    _Component2 = StringTable.ReadString(787290)
                    _Component3 = StringTable.ReadString(787124)
                    _Component4 = StringTable.ReadString(787307)
                    _Component5 = StringTable.ReadString(787341)
                    _Component6 = StringTable.ReadString(787358)
                    _i2App = 2
                    _i2TabNo = 6

                Case DictionaryAddIn.Choice14, DictionaryAddIn.Choice16
                    _Component1 = StringTable.ReadString(787375)
                    _Component2 = StringTable.ReadString(787392)
                    _Component3 = StringTable.ReadString(787107)

                Case DictionaryAddIn.Choice15
                    _Component1 = StringTable.ReadString(787107)
                    _Component2 = StringTable.ReadString(787409)
                    _Component3 = StringTable.ReadString(787426)

                Case DictionaryAddIn.MessageKey23
                    _Component1 = StringTable.ReadString(787443)
                    _Component2 = StringTable.ReadString(787458)
                    _Component3 = StringTable.ReadString(787192)
                    _i2App = 2

                Case DictionaryAddIn.MessageKey24, DictionaryAddIn.ScreenTitleSkipAu
                    _Component1 = StringTable.ReadString(787443)
                    _Component2 = StringTable.ReadString(787475)
                    _Component3 = StringTable.ReadString(106183)
                    _Component4 = StringTable.ReadString(787058)
                    _i2App = 2
                    _i2TabNo = 4

                Case DictionaryAddIn.MessageKey06
                    _Component1 = StringTable.ReadString(787492)
                    _Component2 = StringTable.ReadString(787192)
                    _Component3 = StringTable.ReadString(787475)

                Case DictionaryAddIn.MessageKey51
                    _Component1 = StringTable.ReadString(787192)

                Case DictionaryAddIn.MessageKey49
                    _Component1 = StringTable.ReadString(787192)
                    _Component2 = StringTable.ReadString(786958)

                Case DictionaryAddIn.MessageKey33, DictionaryAddIn.ScreenTitleSkipAt
                    _Component1 = StringTable.ReadString(787509)
                    _Component2 = StringTable.ReadString(787124)
                    _Component3 = StringTable.ReadString(787550)
                    _Component4 = StringTable.ReadString(787571)
                    _i2App = 1
                    _i2TabNo = 4

                Case DictionaryAddIn.MessageKey32, DictionaryAddIn.MessageKey34
                    _Component1 = StringTable.ReadString(787578)
                    _Component2 = StringTable.ReadString(787192)
                    _Component3 = StringTable.ReadString(787124)
                    _Component4 = StringTable.ReadString(787550)
                    _Component5 = StringTable.ReadString(787571)
                    _i2App = 1
                    _i2TabNo = 5

                Case DictionaryAddIn.MessageKey35, DictionaryAddIn.MessageKey52, DictionaryAddIn.MessageKey36
                    _Component1 = StringTable.ReadString(787595)
                    _Component2 = StringTable.ReadString(787192)
                    _Component3 = StringTable.ReadString(787124)
                    _Component4 = StringTable.ReadString(787612)
                    _i2App = 1
                    _i2TabNo = 4

                Case DictionaryAddIn.ScreenTitleSkipAp
                    _Component1 = StringTable.ReadString(787595)
                    _Component2 = StringTable.ReadString(106183)
                    _Component3 = StringTable.ReadString(787629)
                    _i2App = 1
                    _i2TabNo = 3

                Case DictionaryAddIn.Choice45
                    _Component1 = StringTable.ReadString(787595)
                    _Component2 = StringTable.ReadString(787612)
                    _Component3 = StringTable.ReadString(787124)
                    _Component4 = StringTable.ReadString(787341)
                    _Component5 = StringTable.ReadString(787358)
                    _i2App = 1
                    _i2TabNo = 5

                Case DictionaryAddIn.ScreenTitleSkipAq, DictionaryAddIn.ScreenTitleSkipAr
                    _Component1 = StringTable.ReadString(787595)
                    _Component2 = StringTable.ReadString(787192)
                    _Component3 = StringTable.ReadString(787124)
                    _Component4 = StringTable.ReadString(787578)
                    _Component5 = StringTable.ReadString(787646)
                    _Component6 = StringTable.ReadString(787612)
                    _i2App = 1
                    _i2TabNo = 6

                Case DictionaryAddIn.MessageKey17
                    _Component1 = StringTable.ReadString(787124)

                Case DictionaryAddIn.MessageKey46
                    _Component1 = StringTable.ReadString(787663)
                    _Component2 = StringTable.ReadString(787124)

                Case DictionaryAddIn.MessageKey29
                    _Component1 = StringTable.ReadString(787124)
                    _Component2 = StringTable.ReadString(787682)

                Case DictionaryAddIn.MessageKey30, DictionaryAddIn.MessageKey31
                    _Component1 = StringTable.ReadString(787699)
                    _Component2 = StringTable.ReadString(787124)

                Case DictionaryAddIn.MessageKey44
                    _Component1 = StringTable.ReadString(787141)

                Case DictionaryAddIn.MessageKey45
                    _Component1 = StringTable.ReadString(787124)
                    _Component2 = StringTable.ReadString(787141)
                    _Component3 = StringTable.ReadString(787778)
                    _Component4 = StringTable.ReadString(787793)

                Case DictionaryAddIn.MessageKey18
                    _Component1 = StringTable.ReadString(787124)
                    _Component2 = StringTable.ReadString(787141)

                Case DictionaryAddIn.MessageKey20, DictionaryAddIn.MessageKey21
                    _Component1 = StringTable.ReadString(787836)
                    _Component2 = StringTable.ReadString(787819)
                    _Component3 = StringTable.ReadString(787124)
                    _Component4 = StringTable.ReadString(787853)
                    _i2App = 2
                    _i2TabNo = 4

                Case DictionaryAddIn.MessageKey22
                    _Component1 = StringTable.ReadString(787836)
                    _Component2 = StringTable.ReadString(787819)
                    _Component3 = StringTable.ReadString(787124)
                    _Component4 = StringTable.ReadString(787853)
                    _i2App = 2
                    _i2TabNo = 4

                Case DictionaryAddIn.ScreenTitleSkipT, DictionaryAddIn.ScreenTitleSkipU
                    _Component1 = StringTable.ReadString(787836)
                    _Component2 = StringTable.ReadString(787819)
                    _Component3 = StringTable.ReadString(787124)
                    _Component4 = StringTable.ReadString(787853)
                    _Component5 = StringTable.ReadString(787341)
                    _i2App = 2
                    _i2TabNo = 4

                Case DictionaryAddIn.ScreenTitleSkipR, DictionaryAddIn.ScreenTitleSkipS
                    _Component1 = StringTable.ReadString(787836)
                    _Component2 = StringTable.ReadString(787819)
                    _Component3 = StringTable.ReadString(787124)
                    _Component4 = StringTable.ReadString(787853)
                    _Component5 = StringTable.ReadString(787341)
                    _Component6 = StringTable.ReadString(787358)
                    _i2App = 2
                    _i2TabNo = 4

                Case DictionaryAddIn.ScreenTitleSkipAh, DictionaryAddIn.ScreenTitleSkipAi
                    _Component1 = StringTable.ReadString(787870)
                    _Component2 = StringTable.ReadString(787124)
                    _Component3 = StringTable.ReadString(787141)
                    _Component4 = StringTable.ReadString(787909)
                    _Component5 = StringTable.ReadString(787924)

                Case DictionaryAddIn.ScreenTitleSkipAd, DictionaryAddIn.ScreenTitleSkipAe, DictionaryAddIn.ScreenTitleSkipAf, DictionaryAddIn.ScreenTitleSkipAg
                    _Component1 = StringTable.ReadString(787870)
                    _Component2 = StringTable.ReadString(787124)
                    _Component3 = StringTable.ReadString(787341)
                    _Component4 = StringTable.ReadString(787629)
                    _Component5 = StringTable.ReadString(787909)
                    _Component6 = StringTable.ReadString(787924)
                    _i2TabNo = 4

                Case DictionaryAddIn.ScreenTitleSkipBn
                    _Component1 = StringTable.ReadString(787141)
                    _Component2 = StringTable.ReadString(787812)
                    _i2TabNo = 2

                Case DictionaryAddIn.MessageKey10
                    _Component1 = StringTable.ReadString(787209)

                Case DictionaryAddIn.MessageKey08
                    _Component1 = StringTable.ReadString(787209)
                    _Component2 = StringTable.ReadString(787935)

                Case DictionaryAddIn.MessageKey07
                    _Component1 = StringTable.ReadString(787209)
                    _Component2 = StringTable.ReadString(787954)

                Case DictionaryAddIn.MessageKey47
                    _Component1 = StringTable.ReadString(787969)

                Case DictionaryAddIn.ScreenTitleMain
                    _Component1 = StringTable.ReadString(787986)

                Case DictionaryAddIn.Choice46
                    _Component1 = StringTable.ReadString(787999)

                Case DictionaryAddIn.Choice47
                    _Component1 = StringTable.ReadString(788034)
                    _Component2 = StringTable.ReadString(788049)

                Case DictionaryAddIn.Choice48
                    _Component1 = StringTable.ReadString(787107)

                Case DictionaryAddIn.Choice06
                    _Component1 = StringTable.ReadString(788076)
                    _Component2 = StringTable.ReadString(788093)

                Case DictionaryAddIn.Choice43
                    _Component1 = StringTable.ReadString(788118)
                    _Component2 = StringTable.ReadString(788133)

                Case DictionaryAddIn.MessageKey37
                    _Component1 = StringTable.ReadString(788158)
                    _Component2 = StringTable.ReadString(787107)
                    _Component3 = StringTable.ReadString(787124)
                    _i2App = 1

                Case DictionaryAddIn.MessageKey38
                    _Component1 = StringTable.ReadString(788175)
                    _Component2 = StringTable.ReadString(787192)
                    _Component3 = StringTable.ReadString(787124)
                    _i2App = 1

                Case DictionaryAddIn.Choice53
                    _Component1 = StringTable.ReadString(788175)
                    _Component2 = StringTable.ReadString(787124)
                    _Component3 = StringTable.ReadString(788196)
                    _i2App = 1

                Case DictionaryAddIn.Choice54
                    _Component1 = StringTable.ReadString(788175)
                    _Component2 = StringTable.ReadString(787192)
                    _Component3 = StringTable.ReadString(787124)
                    _Component4 = StringTable.ReadString(788196)
                    _i2App = 1

                Case DictionaryAddIn.Choice55
                    _Component1 = StringTable.ReadString(788175)
                    _Component2 = StringTable.ReadString(787192)
                    _Component3 = StringTable.ReadString(787124)
                    _i2App = 1

                Case DictionaryAddIn.MessageKey12
                    _Component1 = StringTable.ReadString(788213)
                    _Component2 = StringTable.ReadString(788230)
                    _Component3 = StringTable.ReadString(787141)
                    _Component4 = StringTable.ReadString(787124)
                    _Component5 = StringTable.ReadString(787307)
                    _i2App = 1

                Case DictionaryAddIn.MessageKey13
                    _Component1 = StringTable.ReadString(788247)
                    _Component2 = StringTable.ReadString(787124)
                    _Component3 = StringTable.ReadString(787107)
                    _Component4 = StringTable.ReadString(787192)

                Case DictionaryAddIn.MessageKey14
                    _Component1 = StringTable.ReadString(788262)

                Case DictionaryAddIn.ScreenTitleSkipAm
                    _Component1 = StringTable.ReadString(788299)
                    _Component2 = StringTable.ReadString(787124)

                Case DictionaryAddIn.ScreenTitleSkipAn
                    _Component1 = StringTable.ReadString(787124)

                Case DictionaryAddIn.ScreenTitleSkipAo
                    _Component1 = StringTable.ReadString(787124)

                Case DictionaryAddIn.ScreenTitleSkipAk
                    _Component1 = StringTable.ReadString(787124)
                    _Component2 = StringTable.ReadString(788336)
                    _Component3 = StringTable.ReadString(788353)
                    _Component4 = StringTable.ReadString(788372)
                    _Component5 = StringTable.ReadString(788403)

                Case DictionaryAddIn.ScreenTitleSkipAj
                    _Component1 = StringTable.ReadString(787124)
                    _Component2 = StringTable.ReadString(788336)
                    _Component3 = StringTable.ReadString(788353)
                    _Component4 = StringTable.ReadString(788372)
                    _Component5 = StringTable.ReadString(788403)

                Case DictionaryAddIn.ScreenTitleSkipAl
                    _Component1 = StringTable.ReadString(788299)
                    _Component2 = StringTable.ReadString(787124)
                    _Component3 = StringTable.ReadString(788430)

                Case DictionaryAddIn.Choice56
                    _Component1 = StringTable.ReadString(788441)
                    _Component2 = StringTable.ReadString(787107)

                Case DictionaryAddIn.Choice57
                    _Component1 = StringTable.ReadString(788458)
                    _Component2 = StringTable.ReadString(788441)

            End Select

            DictionaryAddIn.LastRunTime = Now

            If _i2TabNo = 1 And RTrim(sValue1) <> "" And IsNumeric(sValue1) Then
                Dim iTemp As Integer = Convert.ToInt32(Val(sValue1))
                sValue1 = iTemp.ToString
            End If

            If _i2TabNo = 2 And RTrim(sValue2) <> "" And IsNumeric(sValue2) Then
                Dim iTemp As Integer = Convert.ToInt32(Val(sValue2))
                sValue2 = iTemp.ToString
            End If

            If _i2TabNo = 3 And RTrim(sValue3) <> "" And IsNumeric(sValue3) Then
                Dim iTemp As Integer = Convert.ToInt32(Val(sValue3))
                sValue3 = iTemp.ToString
            End If

            If _i2TabNo = 4 And RTrim(sValue4) <> "" And IsNumeric(sValue4) Then
                Dim iTemp As Integer = Convert.ToInt32(Val(sValue4))
                sValue4 = iTemp.ToString
            End If

            If _i2TabNo = 5 And RTrim(sValue5) <> "" And IsNumeric(sValue5) Then
                Dim iTemp As Integer = Convert.ToInt32(Val(sValue5))
                sValue5 = iTemp.ToString
            End If

            If _i2TabNo = 6 And RTrim(sValue6) <> "" And IsNumeric(sValue6) Then
                Dim iTemp As Integer = Convert.ToInt32(Val(sValue6))
                sValue6 = iTemp.ToString
            End If

            If Trim(_Component1) + Trim(_Component2) + Trim(_Component3) + Trim(_Component4) + Trim(_Component5) + Trim(_Component6) = "" Then
                SaveForm = False
                Exit Function
            End If

            'Build SQL String
            _DataSQLstmt = StringTable.ReadString(828667) + IIf(sTableName.Trim() <> "", StringTable.ReadString(828897) + sTableName + StringTable.ReadString(18808), StringTable.ReadString(828916) + RTrim(Replace(Replace(_TabCDesc, StringTable.ReadString(108849), ""), StringTable.ReadString(108101), "")) + StringTable.ReadString(820037)) + StringTable.ReadString(826499)

            'Retrieval of Data...
            _GPCmd.CommandType = CommandType.Text
            _GPCmd.CommandText = _DataSQLstmt
            _Reader = _GPCmd.ExecuteReader

            If DictionaryAddIn.AuditEnabled Then
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(785863), StringTable.ReadString(828949), _DataSQLstmt, StringTable.ReadString(785939) + DictionaryAddIn.LastRunTime.ToString().Trim())
            End If

            _UpdateCmd.Connection = DictionaryAddIn.AuxConnection
            _UpdateCmd.CommandType = CommandType.Text

            Do While _Reader.Read
                DictionaryAddIn.LastRunTime = Now

                _Component1Updated = False
                _Component2Updated = False
                _Component3Updated = False
                _Component4Updated = False
                _Component5Updated = False
                _Component6Updated = False

                Dim _Component1UpdatedCheck As Boolean = False
                Dim _Component2UpdatedCheck As Boolean = False
                Dim _Component3UpdatedCheck As Boolean = False
                Dim _Component4UpdatedCheck As Boolean = False
                Dim _Component5UpdatedCheck As Boolean = False
                Dim _Component6UpdatedCheck As Boolean = False

                _DataSQLstmt = StringTable.ReadString(828974) + _Reader(StringTable.ReadString(786161)) + StringTable.ReadString(826622)

                If _Component1 <> "" Then
                    _DataSQLstmt = _DataSQLstmt + StringTable.ReadString(18808) + _Component1 + StringTable.ReadString(18808)
                End If

                If _Component2 <> "" Then
                    _DataSQLstmt = _DataSQLstmt + StringTable.ReadString(820809) + _Component2 + StringTable.ReadString(18808)
                End If

                If _Component3 <> "" Then
                    _DataSQLstmt = _DataSQLstmt + StringTable.ReadString(820809) + _Component3 + StringTable.ReadString(18808)
                End If

                If _Component4 <> "" Then
                    _DataSQLstmt = _DataSQLstmt + StringTable.ReadString(820809) + _Component4 + StringTable.ReadString(18808)
                End If

                If _Component5 <> "" Then
                    _DataSQLstmt = _DataSQLstmt + StringTable.ReadString(820809) + _Component5 + StringTable.ReadString(18808)
                End If

                If _Component6 <> "" Then
                    _DataSQLstmt = _DataSQLstmt + StringTable.ReadString(820809) + _Component6 + StringTable.ReadString(18808)
                End If

                _DataSQLstmt += StringTable.ReadString(12139)

                _DataSQLstmt = Replace(_DataSQLstmt, StringTable.ReadString(826657), StringTable.ReadString(826670))

                _DataCmd.CommandText = _DataSQLstmt
                _DataReader = _DataCmd.ExecuteReader

                Do While _DataReader.Read
                    'Loop through parameters...

                    If _DataReader(StringTable.ReadString(791171)) = _Component1 Then
                        If sValue1 = "" Then
                            _Component1UpdatedCheck = True
                        Else
                            _Component1Updated = True
                        End If
                    End If

                    If _DataReader(StringTable.ReadString(791171)) = _Component2 Then
                        If sValue2 = "" Then
                            _Component2UpdatedCheck = True
                        Else
                            _Component2Updated = True
                        End If
                    End If

                    If _DataReader(StringTable.ReadString(791171)) = _Component3 Then
                        If sValue3 = "" Then
                            _Component3UpdatedCheck = True
                        Else
                            _Component3Updated = True
                        End If
                    End If

                    If _DataReader(StringTable.ReadString(791171)) = _Component4 Then
                        If sValue4 = "" Then
                            _Component4UpdatedCheck = True
                        Else
                            _Component4Updated = True
                        End If
                    End If

                    If _DataReader(StringTable.ReadString(791171)) = _Component5 Then
                        If sValue5 = "" Then
                            _Component5UpdatedCheck = True
                        Else
                            _Component5Updated = True
                        End If
                    End If

                    If _DataReader(StringTable.ReadString(791171)) = _Component6 Then
                        If sValue6 = "" Then
                            _Component6UpdatedCheck = True
                        Else
                            _Component6Updated = True
                        End If
                    End If
                Loop
                _DataReader.Close()

                If Not bLimitColumns And (_Component1UpdatedCheck Or _Component2UpdatedCheck Or _Component3UpdatedCheck Or _Component4UpdatedCheck Or _Component5UpdatedCheck Or _Component6UpdatedCheck) Then
                    SaveForm = False

                ElseIf Not bLimitColumns And _i2TabNo > 0 AndAlso (_i2TabNo = 1 And Not _Component1Updated Or _i2TabNo = 2 And Not _Component2Updated Or _i2TabNo = 3 And Not _Component3Updated Or _i2TabNo = 4 And Not _Component4Updated Or _i2TabNo = 5 And Not _Component5Updated Or _i2TabNo = 6 And Not _Component6Updated) Then
                    SaveForm = False

                ElseIf _Component1.Trim() = "" Or sValue1 = "" Then
                    SaveForm = False

                Else
                    _ReplacementIdTag = Replace(CStr(_Reader(StringTable.ReadString(786161))), StringTable.ReadString(786182) + RTrim(Replace(_TabCDesc, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "")

                    DictionaryAddIn.LastRunTime = Now

                    _DataSQLstmt = StringTable.ReadString(829226) + _Reader(StringTable.ReadString(786161)) + StringTable.ReadString(829241)

                    If _Component1Updated Or _Component2Updated Or _Component3Updated Or _Component4Updated Or _Component5Updated Or _Component6Updated Then
                        _DataSQLstmt += StringTable.ReadString(820903)
                    Else
                        SaveForm = False
                        Continue Do
                    End If

                    If _Component1Updated And (Not bLimitColumns Or bLimitColumns And _i2App >= 1) Then
                        _DataSQLstmt = _DataSQLstmt + StringTable.ReadString(113198) + _Component1 + StringTable.ReadString(827063) + EscapeSqlText(sValue1) + StringTable.ReadString(18808)
                    End If

                    If _Component1Updated And _Component2Updated And (Not bLimitColumns Or bLimitColumns And _i2App >= 2) Then
                        _DataSQLstmt += StringTable.ReadString(820940)
                    End If

                    If _Component2Updated And (Not bLimitColumns Or bLimitColumns And _i2App >= 2) Then
                        _DataSQLstmt = _DataSQLstmt + StringTable.ReadString(113198) + _Component2 + StringTable.ReadString(827063) + EscapeSqlText(sValue2) + StringTable.ReadString(18808)
                    End If

                    If (_Component1Updated Or _Component2Updated) And _Component3Updated And (Not bLimitColumns Or bLimitColumns And _i2App >= 3) Then
                        _DataSQLstmt += StringTable.ReadString(820940)
                    End If

                    If _Component3Updated And (Not bLimitColumns Or bLimitColumns And _i2App >= 3) Then
                        _DataSQLstmt = _DataSQLstmt + StringTable.ReadString(113198) + _Component3 + StringTable.ReadString(827063) + EscapeSqlText(sValue3) + StringTable.ReadString(18808)
                    End If

                    If (_Component1Updated Or _Component2Updated Or _Component3Updated) And _Component4Updated And (Not bLimitColumns Or bLimitColumns And _i2App >= 4) Then
                        _DataSQLstmt += StringTable.ReadString(820940)
                    End If

                    If _Component4Updated And (Not bLimitColumns Or bLimitColumns And _i2App >= 4) Then
                        _DataSQLstmt = _DataSQLstmt + StringTable.ReadString(113198) + _Component4 + StringTable.ReadString(827063) + EscapeSqlText(sValue4) + StringTable.ReadString(18808)
                    End If

                    If (_Component1Updated Or _Component2Updated Or _Component3Updated Or _Component4Updated) And _Component5Updated And (Not bLimitColumns Or bLimitColumns And _i2App >= 5) Then
                        _DataSQLstmt += StringTable.ReadString(820940)
                    End If

                    If _Component5Updated And (Not bLimitColumns Or bLimitColumns And _i2App >= 5) Then
                        _DataSQLstmt = _DataSQLstmt + StringTable.ReadString(113198) + _Component5 + StringTable.ReadString(827063) + EscapeSqlText(sValue5) + StringTable.ReadString(18808)
                    End If

                    If (_Component1Updated Or _Component2Updated Or _Component3Updated Or _Component4Updated Or _Component5Updated) And _Component6Updated And (Not bLimitColumns Or bLimitColumns And _i2App >= 6) Then
                        _DataSQLstmt += StringTable.ReadString(820940)
                    End If

                    If _Component6Updated And (Not bLimitColumns Or bLimitColumns And _i2App >= 6) Then
                        _DataSQLstmt = _DataSQLstmt + StringTable.ReadString(113198) + _Component6 + StringTable.ReadString(827063) + EscapeSqlText(sValue6) + StringTable.ReadString(18808)
                    End If

                    Dim iTabNo As Integer = 6

                    Dim cGPSuccess As Boolean = False

                    If _Component1.Trim() + _Component2.Trim() + _Component3.Trim() + _Component4.Trim() + _Component5.Trim() + _Component6.Trim() <> "" And sValue1.Trim() + sValue2.Trim() + sValue3.Trim() + sValue4.Trim() + sValue5.Trim() + sValue6.Trim() <> "" And _DataSQLstmt.Contains(StringTable.ReadString(820903)) Then
                        Do While iTabNo > 0 AndAlso Not cGPSuccess
                            Try
                                _UpdateCmd.Connection = DictionaryAddIn.AuxConnection
                                _GPUpdateCmd.Connection = DictionaryAddIn.AuxConnection

                                _GPUpdateCmd.CommandText = StringTable.ReadString(829248) + _DataSQLstmt + StringTable.ReadString(829269)

                                _GPReader = _GPUpdateCmd.ExecuteReader

                                Dim cGPSuccessVal As String = ""

                                If _GPReader.Read() Then
                                    cGPSuccessVal = _GPReader(0)
                                End If
                                _GPReader.Close()

                                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(829298), StringTable.ReadString(829357), StringTable.ReadString(829394) + _DataSQLstmt, cGPSuccessVal)

                                _UpdateCmd.CommandText = StringTable.ReadString(829394) + _DataSQLstmt
                                _UpdateCmd.CommandType = CommandType.Text
                                _UpdateCmd.ExecuteNonQuery()
                                _UpdateCmd.Dispose()

                                ClearTabPage(tmpTabCDesc.TabPages(_ReplacementIdTag), False)

                                _UpdateCmd.Parameters.Clear()
                                cGPSuccess = True

                            Catch sex As SqlException
                                If _GPReader IsNot Nothing AndAlso Not _GPReader.IsClosed Then _GPReader.Close()
                                If sex.Number <> -2 And sex.Number <> 701 And sex.Number <> 1204 And sex.Number <> 1222 And sex.Number <> 1205 And sex.Number <> 8645 Then
                                    For i As Integer = 0 To sex.Errors.Count - 1
                                        _ErrorMessage = _ErrorMessage + StringTable.ReadString(827483) + i.ToString + _
                                                                    StringTable.ReadString(829411) + sex.Errors(i).Message + _
                                                                    StringTable.ReadString(827521) + CStr(sex.Errors(i).Number) + _
                                                                    StringTable.ReadString(829444) + CStr(sex.Errors(i).LineNumber) + _
                                                                    StringTable.ReadString(829477) + sex.Errors(i).Source + _
                                                                    StringTable.ReadString(829510) + sex.Errors(i).Procedure + _
                                                                    StringTable.ReadString(16995)
                                    Next
                                    Throw

                                Else
                                    frmForm.lElasticStatus.Text = StringTable.ReadString(827682)
                                    If Not DictionaryAddIn.IsStopping Then frmForm.tmrBlink.Enabled = True
                                    Application.DoEvents()
                                    Thread.Sleep(500)

                                    iTabNo = iTabNo - 1
                                    If iTabNo <= 0 Then
                                        Throw
                                    End If
                                End If
                            End Try

                        Loop
                    End If

                End If

            Loop

            _Reader.Close()

            SaveForm = True

        Catch ex As Exception
            If _DataReader IsNot Nothing AndAlso Not _DataReader.IsClosed Then _DataReader.Close()
            If _Reader IsNot Nothing AndAlso Not _Reader.IsClosed Then _Reader.Close()
            If Not ex.Message.ToLower.Contains(StringTable.ReadString(827748)) Then
                SaveForm = False

                frmForm.TopMost = False

                DictionaryAddIn.ShowMessage(StringTable.ReadString(829543) + ex.Message + StringTable.ReadString(829610) + _DataSQLstmt + StringTable.ReadString(814268) + _ErrorMessage, StringTable.ReadString(829655), 0, 16, "", Color.Red, StringTable.ReadString(12546))

                frmForm.TopMost = True

            End If
            SaveForm = False
            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(829682), _TabCDesc, _DataSQLstmt, ex.Message)
        End Try

    End Function

#End Region

End Class
End Namespace
