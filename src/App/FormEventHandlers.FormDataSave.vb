Imports System.Data.SqlClient
Imports System.IO

Namespace App
Partial Friend Class FormEventHandlers

    Public Shared Function SaveFormData(frm As daltaDex.frmElastic, Optional keyValue1 As String = "", Optional keyValue2 As String = "", Optional keyValue3 As String = "", Optional keyValue4 As String = "", Optional keyValue5 As String = "", Optional keyValue6 As String = "") As Object

        'Check for pasing screen and quit if no screen is present
        If frm Is Nothing Then Return True
        If frm.Controls(StringTable.ReadString(783426)) Is Nothing Then Return True

        'Are we changed?
        If frm.HasUnsavedChanges = False Then Return True

        'Check if we are allowed to Save
        If DictionaryAddIn.IsReloading = False Then Return False

        Dim screenName As String = ""

        Dim tableCmd As New SqlCommand
        Dim columnCmd As New SqlCommand
        Dim actionCmd As New SqlCommand


        Dim tableReader As SqlDataReader = Nothing
        Dim columnReader As SqlDataReader = Nothing
        Dim errorDetails As String = ""
        Dim controlLog As String = ""
        Dim tableName As String = ""
        Dim tabs As Windows.Forms.TabControl
        Dim keyColumn1 As String
        Dim keyColumn2 As String
        Dim keyColumn3 As String
        Dim keyColumn4 As String
        Dim keyColumn5 As String
        Dim keyColumn6 As String
        Dim imageStream As New IO.MemoryStream
        Dim hasKey1 As Integer
        Dim hasKey2 As Integer
        Dim hasKey3 As Integer
        Dim hasKey4 As Integer
        Dim hasKey5 As Integer
        Dim hasKey6 As Integer
        Dim missingKey As Boolean
        Dim missingKeyIndex As Integer = 0
        Dim numericKeyIndex As Integer = 0
        Dim hasChanges As Boolean = False
        Dim useServerPrefix As Boolean = False
        Dim textControl As daltaDex.advTextBox
        Dim richTextControl As daltaDex.advRichTextBox
        Dim htmlControl As daltaDex.advHtmlTextBox
        Dim comboControl As Windows.Forms.ComboBox
        Dim multiComboControl As daltaDex.advMultiColumnComboBox
        Dim treeControl As daltaDex.advTreeView
        Dim maskedControl As Windows.Forms.MaskedTextBox
        Dim datePicker As Windows.Forms.DateTimePicker
        Dim pictureControl As Windows.Forms.PictureBox
        Dim tabPageName As String
        Dim sql As String = ""
        keyColumn1 = ""
        keyColumn2 = ""
        keyColumn3 = ""
        keyColumn4 = ""
        keyColumn5 = ""
        keyColumn6 = ""
        missingKey = False
        hasChanges = False
        Try

            DictionaryAddIn.EnsureConnected(False)

            tableCmd.Connection = DictionaryAddIn.Connection
            columnCmd.Connection = DictionaryAddIn.ReportConnection

            tabs = New Windows.Forms.TabControl
            tabs = frm.Controls(StringTable.ReadString(783426))


            screenName = Replace(frm.Text, StringTable.ReadString(110276), "")
            Dim selectedValue As String
            Dim ctl As Windows.Forms.Control
            Dim controlIndex As Integer
            Select Case screenName
                Case DictionaryAddIn.MessageKey01
                    keyColumn1 = StringTable.ReadString(786901)
                Case DictionaryAddIn.MessageKey11
                    keyColumn1 = StringTable.ReadString(786916)
                    keyColumn2 = StringTable.ReadString(786939)
                    keyColumn3 = StringTable.ReadString(786958)
                Case DictionaryAddIn.Choice42
                    keyColumn1 = StringTable.ReadString(106183)
                Case DictionaryAddIn.Choice44
                    keyColumn1 = StringTable.ReadString(787075)
                    keyColumn2 = StringTable.ReadString(787090)
                Case DictionaryAddIn.MessageKey48, DictionaryAddIn.Choice03, DictionaryAddIn.Choice04, DictionaryAddIn.ScreenTitleIndexC
                    keyColumn1 = StringTable.ReadString(786975)
                    keyColumn2 = StringTable.ReadString(786992)
                    keyColumn3 = StringTable.ReadString(787007)
                    If Val(keyValue3) = 0 Then
                        missingKey = True
                        missingKeyIndex = 3
                    End If
                    numericKeyIndex = 3
                Case DictionaryAddIn.Choice05
                    keyColumn1 = StringTable.ReadString(787024)
                    keyColumn2 = StringTable.ReadString(787041)
                    keyColumn3 = StringTable.ReadString(786992)
                    keyColumn4 = StringTable.ReadString(787058)
                    If Val(keyValue4) = 0 Then
                        missingKey = True
                        missingKeyIndex = 4
                    End If
                    numericKeyIndex = 4
                Case DictionaryAddIn.MessageKey05
                    keyColumn1 = StringTable.ReadString(787107)
                Case DictionaryAddIn.MessageKey03
                    keyColumn1 = StringTable.ReadString(787107)
                Case DictionaryAddIn.MessageKey16
                    keyColumn1 = StringTable.ReadString(787124)
                Case DictionaryAddIn.ScreenTitleProcB
                    keyColumn1 = StringTable.ReadString(787124)
                    keyColumn2 = StringTable.ReadString(787141)
                    keyColumn3 = StringTable.ReadString(787158)
                Case DictionaryAddIn.ScreenTitleProcC
                    keyColumn1 = StringTable.ReadString(787124)
                    keyColumn2 = StringTable.ReadString(787175)
                Case DictionaryAddIn.MessageKey50
                    keyColumn1 = StringTable.ReadString(787192)
                Case DictionaryAddIn.MessageKey09
                    keyColumn1 = StringTable.ReadString(787209)
                Case DictionaryAddIn.MessageKey02
                    keyColumn1 = StringTable.ReadString(787107)
                    keyColumn2 = StringTable.ReadString(786958)
                Case DictionaryAddIn.MessageKey40
                    keyColumn1 = StringTable.ReadString(787226)
                Case DictionaryAddIn.MessageKey04
                    keyColumn1 = StringTable.ReadString(787107)
                    keyColumn2 = StringTable.ReadString(787124)
                Case DictionaryAddIn.MessageKey39
                    keyColumn1 = StringTable.ReadString(787241)
                Case DictionaryAddIn.MessageKey41
                    keyColumn1 = StringTable.ReadString(787258)
                Case DictionaryAddIn.MessageKey42, DictionaryAddIn.Choice49
                    keyColumn2 = StringTable.ReadString(787275)
                    keyColumn1 = StringTable.ReadString(787290)
                    keyColumn3 = StringTable.ReadString(787107)
                    keyColumn4 = StringTable.ReadString(787124)
                    keyColumn5 = StringTable.ReadString(787307)
                    keyColumn6 = StringTable.ReadString(787324)
                    If Val(keyValue5) = 0 Then
                        missingKey = True
                        missingKeyIndex = 5
                    End If
                    keyValue6 = LookupHandlers.ReadRecordValue(CInt(Val(keyValue2)), keyValue1)
                    numericKeyIndex = 5
                Case DictionaryAddIn.Choice58
                    keyColumn2 = StringTable.ReadString(787275)
                    keyColumn1 = StringTable.ReadString(787290)
                    keyColumn3 = StringTable.ReadString(787124)
                    keyColumn4 = StringTable.ReadString(787341)
                    keyColumn5 = StringTable.ReadString(787358)
                    keyColumn6 = StringTable.ReadString(787307)
                    If Val(keyValue5) = 0 Then
                        missingKey = True
                        missingKeyIndex = 5
                    End If
                    numericKeyIndex = 5
                Case DictionaryAddIn.MessageKey43
                    keyColumn1 = StringTable.ReadString(787290)
                    keyColumn2 = StringTable.ReadString(787275)
                    keyColumn3 = StringTable.ReadString(787107)
                Case DictionaryAddIn.Choice50
                    keyColumn1 = StringTable.ReadString(787275)
                    keyColumn2 = StringTable.ReadString(787290)
                    keyColumn3 = StringTable.ReadString(787124)
                    keyColumn4 = StringTable.ReadString(787307)
                    keyColumn5 = StringTable.ReadString(787341)
                    keyColumn6 = StringTable.ReadString(787358)
                    If Val(keyValue6) = 0 Then
                        missingKey = True
                        missingKeyIndex = 6
                    End If
                    numericKeyIndex = 6
                Case DictionaryAddIn.Choice14, DictionaryAddIn.Choice16
                    keyColumn1 = StringTable.ReadString(787375)
                    keyColumn2 = StringTable.ReadString(787392)
                    keyColumn3 = StringTable.ReadString(787107)
                Case DictionaryAddIn.Choice15
                    keyColumn1 = StringTable.ReadString(787107)
                    keyColumn2 = StringTable.ReadString(787409)
                    keyColumn3 = StringTable.ReadString(787426)
                Case DictionaryAddIn.MessageKey23
                    keyColumn1 = StringTable.ReadString(787443)
                    keyColumn2 = StringTable.ReadString(787458)
                    keyColumn3 = StringTable.ReadString(787192)
                Case DictionaryAddIn.Choice18
                    keyColumn1 = StringTable.ReadString(787192)
                    keyColumn2 = StringTable.ReadString(787458)
                Case DictionaryAddIn.MessageKey24, DictionaryAddIn.ScreenTitleSkipAu
                    keyColumn1 = StringTable.ReadString(787443)
                    keyColumn2 = StringTable.ReadString(787475)
                    keyColumn3 = StringTable.ReadString(106183)
                    keyColumn4 = StringTable.ReadString(787058)
                    If Val(keyValue4) = 0 Then
                        missingKey = True
                        missingKeyIndex = 4
                    End If
                    numericKeyIndex = 4
                Case DictionaryAddIn.MessageKey26, DictionaryAddIn.MessageKey27
                    keyColumn1 = StringTable.ReadString(787392)
                    keyColumn2 = StringTable.ReadString(787475)
                    keyColumn3 = StringTable.ReadString(787192)
                Case DictionaryAddIn.MessageKey06
                    keyColumn1 = StringTable.ReadString(787492)
                    keyColumn2 = StringTable.ReadString(787192)
                    keyColumn3 = StringTable.ReadString(787475)
                Case DictionaryAddIn.Choice19
                    keyColumn1 = StringTable.ReadString(787443)
                    keyColumn2 = StringTable.ReadString(787458)
                Case DictionaryAddIn.MessageKey51
                    keyColumn1 = StringTable.ReadString(787192)
                Case DictionaryAddIn.MessageKey49
                    keyColumn1 = StringTable.ReadString(787192)
                    keyColumn2 = StringTable.ReadString(786958)
                Case DictionaryAddIn.MessageKey33, DictionaryAddIn.MessageKey33
                    keyColumn1 = StringTable.ReadString(787509)
                    keyColumn2 = StringTable.ReadString(787124)
                    keyColumn3 = StringTable.ReadString(787550)
                    keyColumn4 = StringTable.ReadString(787571)
                    If Val(keyValue4) = 0 Then
                        missingKey = True
                        missingKeyIndex = 4
                    End If
                    numericKeyIndex = 4
                Case DictionaryAddIn.MessageKey32, DictionaryAddIn.MessageKey34
                    keyColumn1 = StringTable.ReadString(787578)
                    keyColumn2 = StringTable.ReadString(787192)
                    keyColumn3 = StringTable.ReadString(787124)
                    keyColumn4 = StringTable.ReadString(787550)
                    keyColumn5 = StringTable.ReadString(787571)
                    If Val(keyValue5) = 0 Then
                        missingKey = True
                        missingKeyIndex = 5
                    End If
                    numericKeyIndex = 5
                Case DictionaryAddIn.MessageKey35, DictionaryAddIn.MessageKey52, DictionaryAddIn.MessageKey36
                    keyColumn1 = StringTable.ReadString(787595)
                    keyColumn2 = StringTable.ReadString(787192)
                    keyColumn3 = StringTable.ReadString(787124)
                    keyColumn4 = StringTable.ReadString(787612)
                    If Val(keyValue4) = 0 Then
                        missingKey = True
                        missingKeyIndex = 4
                    End If
                    numericKeyIndex = 4
                Case DictionaryAddIn.ScreenTitleSkipAp
                    keyColumn1 = StringTable.ReadString(787595)
                    keyColumn2 = StringTable.ReadString(106183)
                    keyColumn3 = StringTable.ReadString(787629)
                    If Val(keyValue3) = 0 Then
                        missingKey = True
                        missingKeyIndex = 3
                    End If
                    numericKeyIndex = 3
                Case DictionaryAddIn.Choice45
                    keyColumn1 = StringTable.ReadString(787595)
                    keyColumn2 = StringTable.ReadString(787612)
                    keyColumn3 = StringTable.ReadString(787124)
                    keyColumn4 = StringTable.ReadString(787341)
                    keyColumn5 = StringTable.ReadString(787358)
                    If Val(keyValue5) = 0 Then
                        missingKey = True
                        missingKeyIndex = 5
                    End If
                    numericKeyIndex = 5
                Case DictionaryAddIn.ScreenTitleSkipBe, DictionaryAddIn.ScreenTitleSkipBf
                    keyColumn1 = StringTable.ReadString(787595)
                    keyColumn2 = StringTable.ReadString(787612)
                    keyColumn3 = StringTable.ReadString(787124)
                    keyColumn4 = StringTable.ReadString(787341)
                    keyColumn5 = StringTable.ReadString(787358)
                Case DictionaryAddIn.ScreenTitleSkipAq, DictionaryAddIn.ScreenTitleSkipAr
                    keyColumn1 = StringTable.ReadString(787595)
                    keyColumn2 = StringTable.ReadString(787192)
                    keyColumn3 = StringTable.ReadString(787124)
                    keyColumn4 = StringTable.ReadString(787578)
                    keyColumn5 = StringTable.ReadString(787646)
                    keyColumn6 = StringTable.ReadString(787612)
                    If Val(keyValue6) = 0 Then
                        missingKey = True
                        missingKeyIndex = 6
                    End If
                    numericKeyIndex = 6
                Case DictionaryAddIn.MessageKey17
                    keyColumn1 = StringTable.ReadString(787124)
                Case DictionaryAddIn.MessageKey46
                    keyColumn1 = StringTable.ReadString(787663)
                    keyColumn2 = StringTable.ReadString(787124)
                Case DictionaryAddIn.MessageKey29
                    keyColumn1 = StringTable.ReadString(787124)
                    keyColumn2 = StringTable.ReadString(787682)
                Case DictionaryAddIn.MessageKey30, DictionaryAddIn.MessageKey31
                    keyColumn1 = StringTable.ReadString(787699)
                    keyColumn2 = StringTable.ReadString(787124)
                Case DictionaryAddIn.MessageKey15
                    keyColumn1 = StringTable.ReadString(787124)
                    keyColumn2 = StringTable.ReadString(787761)
                Case DictionaryAddIn.MessageKey19
                    keyColumn1 = StringTable.ReadString(787124)
                    keyColumn2 = StringTable.ReadString(787192)
                    keyColumn3 = StringTable.ReadString(787712)
                Case DictionaryAddIn.Choice32
                    keyColumn1 = StringTable.ReadString(787729)
                    keyColumn2 = StringTable.ReadString(787124)
                Case DictionaryAddIn.Choice33
                    keyColumn1 = StringTable.ReadString(787124)
                    keyColumn2 = StringTable.ReadString(787744)
                Case DictionaryAddIn.MessageKey44
                    keyColumn1 = StringTable.ReadString(787141)
                Case DictionaryAddIn.MessageKey45
                    keyColumn1 = StringTable.ReadString(787124)
                    keyColumn2 = StringTable.ReadString(787141)
                    keyColumn3 = StringTable.ReadString(787778)
                    keyColumn4 = StringTable.ReadString(787793)
                Case DictionaryAddIn.MessageKey18
                    keyColumn1 = StringTable.ReadString(787124)
                    keyColumn2 = StringTable.ReadString(787141)
                Case DictionaryAddIn.MessageKey20
                    keyColumn1 = StringTable.ReadString(787836)
                    keyColumn2 = StringTable.ReadString(787819)
                    keyColumn3 = StringTable.ReadString(787124)
                    keyColumn4 = StringTable.ReadString(787853)
                    If Val(keyValue4) = 0 Then
                        missingKey = True
                        missingKeyIndex = 4
                    End If
                    numericKeyIndex = 4
                Case DictionaryAddIn.MessageKey21
                    keyColumn1 = StringTable.ReadString(787836)
                    keyColumn2 = StringTable.ReadString(787392)
                    keyColumn3 = StringTable.ReadString(787124)
                    keyColumn4 = StringTable.ReadString(787853)
                    If Val(keyValue4) = 0 Then
                        missingKey = True
                        missingKeyIndex = 4
                    End If
                    numericKeyIndex = 4
                Case DictionaryAddIn.ScreenTitleSkipT, DictionaryAddIn.ScreenTitleSkipU
                    keyColumn1 = StringTable.ReadString(787836)
                    keyColumn2 = StringTable.ReadString(787819)
                    keyColumn3 = StringTable.ReadString(787124)
                    keyColumn4 = StringTable.ReadString(787853)
                    keyColumn5 = StringTable.ReadString(787341)
                    If Val(keyValue4) = 0 Then
                        missingKey = True
                        missingKeyIndex = 4
                    End If
                    numericKeyIndex = 4
                Case DictionaryAddIn.ScreenTitleSkipR, DictionaryAddIn.ScreenTitleSkipS
                    keyColumn1 = StringTable.ReadString(787836)
                    keyColumn2 = StringTable.ReadString(787819)
                    keyColumn3 = StringTable.ReadString(787124)
                    keyColumn4 = StringTable.ReadString(787853)
                    keyColumn5 = StringTable.ReadString(787341)
                    keyColumn6 = StringTable.ReadString(787358)
                    If Val(keyValue4) = 0 Then
                        missingKey = True
                        missingKeyIndex = 4
                    End If
                    numericKeyIndex = 4
                Case DictionaryAddIn.MessageKey22
                    keyColumn1 = StringTable.ReadString(787836)
                    keyColumn2 = StringTable.ReadString(787819)
                    keyColumn3 = StringTable.ReadString(787124)
                    keyColumn4 = StringTable.ReadString(787853)
                    If Val(keyValue4) = 0 Then
                        missingKey = True
                        missingKeyIndex = 4
                    End If
                    numericKeyIndex = 4
                Case DictionaryAddIn.ScreenTitleSkipAh, DictionaryAddIn.ScreenTitleSkipAi
                    keyColumn1 = StringTable.ReadString(787870)
                    keyColumn2 = StringTable.ReadString(787124)
                    keyColumn3 = StringTable.ReadString(787141)
                    keyColumn4 = StringTable.ReadString(787909)
                    keyColumn5 = StringTable.ReadString(787924)
                Case DictionaryAddIn.ScreenTitleSkipAd, DictionaryAddIn.ScreenTitleSkipAe, DictionaryAddIn.ScreenTitleSkipAf, DictionaryAddIn.ScreenTitleSkipAg
                    keyColumn1 = StringTable.ReadString(787870)
                    keyColumn2 = StringTable.ReadString(787124)
                    keyColumn3 = StringTable.ReadString(787341)
                    keyColumn4 = StringTable.ReadString(787629)
                    keyColumn5 = StringTable.ReadString(787909)
                    keyColumn6 = StringTable.ReadString(787924)
                    If Val(keyValue4) = 0 Then
                        missingKey = True
                        missingKeyIndex = 4
                    End If
                    numericKeyIndex = 4
                Case DictionaryAddIn.ScreenTitleSkipBn
                    keyColumn1 = StringTable.ReadString(787141)
                    keyColumn2 = StringTable.ReadString(787812)
                    If RTrim(keyValue2) = "" Then
                        missingKey = True
                        missingKeyIndex = 2
                    End If
                Case DictionaryAddIn.MessageKey10
                    keyColumn1 = StringTable.ReadString(787209)
                Case DictionaryAddIn.MessageKey08
                    keyColumn1 = StringTable.ReadString(787209)
                    keyColumn2 = StringTable.ReadString(787935)
                Case DictionaryAddIn.MessageKey07
                    keyColumn1 = StringTable.ReadString(787209)
                    keyColumn2 = StringTable.ReadString(787954)
                Case DictionaryAddIn.MessageKey47
                    keyColumn1 = StringTable.ReadString(787969)
                    useServerPrefix = False
                Case DictionaryAddIn.ScreenTitleMain
                    keyColumn1 = StringTable.ReadString(787986)
                    useServerPrefix = True
                Case DictionaryAddIn.Choice46
                    keyColumn1 = StringTable.ReadString(787999)
                Case DictionaryAddIn.Choice47
                    keyColumn1 = StringTable.ReadString(788034)
                    keyColumn2 = StringTable.ReadString(788049)
                Case DictionaryAddIn.Choice48
                    keyColumn1 = StringTable.ReadString(787107)
                Case DictionaryAddIn.Choice06
                    keyColumn1 = StringTable.ReadString(788076)
                    keyColumn2 = StringTable.ReadString(788093)
                Case DictionaryAddIn.Choice43
                    keyColumn1 = StringTable.ReadString(788118)
                    keyColumn2 = StringTable.ReadString(788133)
                Case DictionaryAddIn.MessageKey37
                    keyColumn1 = StringTable.ReadString(788158)
                    keyColumn2 = StringTable.ReadString(787107)
                    keyColumn3 = StringTable.ReadString(787124)
                Case DictionaryAddIn.MessageKey38
                    keyColumn1 = StringTable.ReadString(788175)
                    keyColumn2 = StringTable.ReadString(787192)
                    keyColumn3 = StringTable.ReadString(787124)
                Case DictionaryAddIn.Choice53
                    keyColumn1 = StringTable.ReadString(788175)
                    keyColumn2 = StringTable.ReadString(787124)
                    keyColumn3 = StringTable.ReadString(788196)
                Case DictionaryAddIn.Choice54
                    keyColumn1 = StringTable.ReadString(788175)
                    keyColumn2 = StringTable.ReadString(787192)
                    keyColumn3 = StringTable.ReadString(787124)
                    keyColumn4 = StringTable.ReadString(788196)
                Case DictionaryAddIn.Choice55
                    keyColumn1 = StringTable.ReadString(788175)
                    keyColumn2 = StringTable.ReadString(787192)
                    keyColumn3 = StringTable.ReadString(787124)
                Case DictionaryAddIn.MessageKey12
                    keyColumn1 = StringTable.ReadString(788213)
                    keyColumn2 = StringTable.ReadString(788230)
                    keyColumn3 = StringTable.ReadString(787141)
                    keyColumn4 = StringTable.ReadString(787124)
                    keyColumn5 = StringTable.ReadString(787307)
                    If Val(keyValue5) = 0 Then
                        missingKey = True
                        missingKeyIndex = 5
                    End If
                    numericKeyIndex = 5
                Case DictionaryAddIn.MessageKey13
                    keyColumn1 = StringTable.ReadString(788247)
                    keyColumn2 = StringTable.ReadString(787124)
                    keyColumn3 = StringTable.ReadString(787107)
                    keyColumn4 = StringTable.ReadString(787192)
                Case DictionaryAddIn.MessageKey14
                    keyColumn1 = StringTable.ReadString(788262)
                Case DictionaryAddIn.ScreenTitleSkipAm
                    keyColumn1 = StringTable.ReadString(788299)
                    keyColumn2 = StringTable.ReadString(787124)
                Case DictionaryAddIn.ScreenTitleSkipAn
                    keyColumn1 = StringTable.ReadString(787124)
                Case DictionaryAddIn.ScreenTitleSkipAo
                    keyColumn1 = StringTable.ReadString(787124)
                Case DictionaryAddIn.ScreenTitleSkipAk
                    keyColumn1 = StringTable.ReadString(787124)
                    keyColumn2 = StringTable.ReadString(788336)
                    keyColumn3 = StringTable.ReadString(788353)
                    keyColumn4 = StringTable.ReadString(788372)
                    keyColumn5 = StringTable.ReadString(788403)
                Case DictionaryAddIn.ScreenTitleSkipAj
                    keyColumn1 = StringTable.ReadString(787124)
                    keyColumn2 = StringTable.ReadString(788336)
                    keyColumn3 = StringTable.ReadString(788353)
                    keyColumn4 = StringTable.ReadString(788372)
                    keyColumn5 = StringTable.ReadString(788403)
                Case DictionaryAddIn.ScreenTitleSkipAl
                    keyColumn1 = StringTable.ReadString(788299)
                    keyColumn2 = StringTable.ReadString(787124)
                    keyColumn3 = StringTable.ReadString(788430)
                Case DictionaryAddIn.Choice56
                    keyColumn1 = StringTable.ReadString(788441)
                    keyColumn2 = StringTable.ReadString(787107)
                Case DictionaryAddIn.Choice57
                    keyColumn1 = StringTable.ReadString(788458)
                    keyColumn2 = StringTable.ReadString(788441)
            End Select

            'Set the Now timer
            DictionaryAddIn.LastRunTime = Now


            If (screenName = DictionaryAddIn.ScreenTitleSkipAk Or screenName = DictionaryAddIn.ScreenTitleSkipAj) And keyColumn3 = StringTable.ReadString(788353) And keyValue3.Trim = "" Then
                keyValue3 = StringTable.ReadString(819203)
            End If

            'Safety to make sure we dont save without a clientID
            If screenName = DictionaryAddIn.MessageKey12 And Val(keyValue5) = 0 Then
                Return True
            End If


            If numericKeyIndex = 1 And RTrim(keyValue1) <> "" And IsNumeric(keyValue1) Then
                keyValue1 = Convert.ToInt32(Val(keyValue1)).ToString
            End If
            If numericKeyIndex = 2 And RTrim(keyValue2) <> "" And IsNumeric(keyValue2) Then
                keyValue2 = Convert.ToInt32(Val(keyValue2)).ToString
            End If
            If numericKeyIndex = 3 And RTrim(keyValue3) <> "" And IsNumeric(keyValue3) Then
                keyValue3 = Convert.ToInt32(Val(keyValue3)).ToString
            End If
            If numericKeyIndex = 4 And RTrim(keyValue4) <> "" And IsNumeric(keyValue4) Then
                keyValue4 = Convert.ToInt32(Val(keyValue4)).ToString
            End If
            If numericKeyIndex = 5 And RTrim(keyValue5) <> "" And IsNumeric(keyValue5) Then
                keyValue5 = Convert.ToInt32(Val(keyValue5)).ToString
            End If
            If numericKeyIndex = 6 And RTrim(keyValue6) <> "" And IsNumeric(keyValue6) Then
                keyValue6 = Convert.ToInt32(Val(keyValue6)).ToString
            End If

            sql = StringTable.ReadString(826241) + IIf(useServerPrefix, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") + StringTable.ReadString(826368) + StringTable.ReadString(826421) + RTrim(Replace(Replace(screenName, StringTable.ReadString(108849), ""), StringTable.ReadString(108101), "")) + StringTable.ReadString(820037) + StringTable.ReadString(826466) + StringTable.ReadString(826499)

            tableCmd.CommandType = CommandType.Text

            tableCmd.CommandText = sql
            tableReader = tableCmd.ExecuteReader

            'Write to Log file
            If DictionaryAddIn.AuditEnabled Then DictionaryAddIn.WriteSessionLog(StringTable.ReadString(785863), StringTable.ReadString(826528), sql, StringTable.ReadString(785939) & DictionaryAddIn.LastRunTime.ToString.Trim)

            actionCmd.Connection = DictionaryAddIn.AuxConnection
            actionCmd.CommandType = CommandType.Text

            While tableReader.Read

                'Set the Now timer
                DictionaryAddIn.LastRunTime = Now

                tableName = CStr(tableReader.Item(StringTable.ReadString(786161)))

                hasKey1 = 0
                hasKey2 = 0
                hasKey3 = 0
                hasKey4 = 0
                hasKey5 = 0
                hasKey6 = 0

                sql = StringTable.ReadString(820514) + IIf(useServerPrefix, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") + StringTable.ReadString(826553) + IIf(useServerPrefix, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") + StringTable.ReadString(820646) + tableReader.Item(StringTable.ReadString(786161)) + StringTable.ReadString(826622)

                If keyColumn1 <> "" Then
                    sql = sql + StringTable.ReadString(18808) & keyColumn1 & StringTable.ReadString(18808)
                End If
                If keyColumn2 <> "" Then
                    sql = sql + StringTable.ReadString(820809) + keyColumn2 + StringTable.ReadString(18808)
                End If
                If keyColumn3 <> "" Then
                    sql = sql + StringTable.ReadString(820809) + keyColumn3 + StringTable.ReadString(18808)
                End If
                If keyColumn4 <> "" Then
                    sql = sql + StringTable.ReadString(820809) + keyColumn4 + StringTable.ReadString(18808)
                End If
                If keyColumn5 <> "" Then
                    sql = sql + StringTable.ReadString(820809) + keyColumn5 + StringTable.ReadString(18808)
                End If
                If keyColumn6 <> "" Then
                    sql = sql + StringTable.ReadString(820809) + keyColumn6 + StringTable.ReadString(18808)
                End If

                sql = sql + StringTable.ReadString(12139)

                sql = Replace(sql, StringTable.ReadString(826657), StringTable.ReadString(826670))

                columnCmd.CommandText = sql

                columnReader = columnCmd.ExecuteReader

                While columnReader.Read
                    If columnReader.Item(StringTable.ReadString(791171)) = keyColumn1 Then hasKey1 = -1
                    If columnReader.Item(StringTable.ReadString(791171)) = keyColumn2 Then hasKey2 = -1
                    If columnReader.Item(StringTable.ReadString(791171)) = keyColumn3 Then hasKey3 = -1
                    If columnReader.Item(StringTable.ReadString(791171)) = keyColumn4 Then hasKey4 = -1
                    If columnReader.Item(StringTable.ReadString(791171)) = keyColumn5 Then hasKey5 = -1
                    If columnReader.Item(StringTable.ReadString(791171)) = keyColumn6 Then hasKey6 = -1

                End While
                columnReader.Close()

                'Write to Log file
                If DictionaryAddIn.AuditEnabled Then DictionaryAddIn.WriteSessionLog(StringTable.ReadString(788774), StringTable.ReadString(826528), sql, StringTable.ReadString(785939) & DictionaryAddIn.LastRunTime.ToString.Trim)

                tabPageName = Replace(CStr(tableReader.Item(StringTable.ReadString(786161))), StringTable.ReadString(786182) & RTrim(Replace(Replace(screenName, StringTable.ReadString(108849), ""), StringTable.ReadString(108101), "")) & StringTable.ReadString(113195), "")

                If missingKey And (hasKey1 And missingKeyIndex = 1 Or hasKey2 And missingKeyIndex = 2 Or hasKey3 And missingKeyIndex = 3 Or hasKey4 And missingKeyIndex = 4 Or hasKey5 And missingKeyIndex = 5 Or hasKey6 And missingKeyIndex = 6) Or Not tabs.TabPages(tabPageName).Enabled Then
                    SaveFormData = False
                Else

                    DictionaryAddIn.LastRunTime = Now

                    'Create the Insert command
                    sql = StringTable.ReadString(826679) + IIf(useServerPrefix, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") + StringTable.ReadString(820859) + tableReader.Item(StringTable.ReadString(786161)) + StringTable.ReadString(826736)

                    'Add the VALUE part
                    If (hasKey1 Or hasKey2 Or hasKey3 Or hasKey4 Or hasKey5 Or hasKey6) Then
                        sql = sql + StringTable.ReadString(820903)
                    End If

                    If keyColumn1 <> "" And hasKey1 Then
                        If numericKeyIndex = 1 And IsNumeric(keyValue1) Then
                            sql = sql & StringTable.ReadString(113198) & keyColumn1 & StringTable.ReadString(820918) & Convert.ToInt32(Val(keyValue1)).ToString & StringTable.ReadString(108849)
                        Else
                            sql = sql & StringTable.ReadString(113198) & keyColumn1 & StringTable.ReadString(820927) & Replace(keyValue1, "'", "''") & StringTable.ReadString(18808)
                        End If
                    End If
                    If hasKey1 And hasKey2 Then
                        sql = sql + StringTable.ReadString(820940)
                    End If
                    If keyColumn2 <> "" And hasKey2 Then
                        If numericKeyIndex = 2 And IsNumeric(keyValue2) Then
                            sql = sql & StringTable.ReadString(113198) & keyColumn2 & StringTable.ReadString(820918) & Convert.ToInt32(Val(keyValue2)).ToString & StringTable.ReadString(108849)
                        Else
                            sql = sql & StringTable.ReadString(113198) & keyColumn2 & StringTable.ReadString(820927) & Replace(keyValue2, "'", "''") & StringTable.ReadString(18808)
                        End If
                    End If
                    If (hasKey1 Or hasKey2) And hasKey3 Then
                        sql = sql + StringTable.ReadString(820940)
                    End If
                    If keyColumn3 <> "" And hasKey3 Then
                        If numericKeyIndex = 3 And IsNumeric(keyValue3) Then
                            sql = sql & StringTable.ReadString(113198) & keyColumn3 & StringTable.ReadString(820918) & Convert.ToInt32(Val(keyValue3)).ToString & StringTable.ReadString(108849)
                        Else
                            sql = sql & StringTable.ReadString(113198) & keyColumn3 & StringTable.ReadString(820927) & Replace(keyValue3, "'", "''") & StringTable.ReadString(18808)
                        End If
                    End If
                    If (hasKey1 Or hasKey2 Or hasKey3) And hasKey4 Then
                        sql = sql + StringTable.ReadString(820940)
                    End If
                    If keyColumn4 <> "" And hasKey4 Then
                        If numericKeyIndex = 4 And IsNumeric(keyValue4) Then
                            sql = sql & StringTable.ReadString(113198) & keyColumn4 & StringTable.ReadString(820918) & Convert.ToInt32(Val(keyValue4)).ToString & StringTable.ReadString(108849)
                        Else
                            sql = sql & StringTable.ReadString(113198) & keyColumn4 & StringTable.ReadString(820927) & Replace(keyValue4, "'", "''") & StringTable.ReadString(18808)
                        End If
                    End If
                    If (hasKey1 Or hasKey2 Or hasKey3 Or hasKey4) And hasKey5 Then
                        sql = sql + StringTable.ReadString(820940)
                    End If
                    If keyColumn5 <> "" And hasKey5 Then
                        If numericKeyIndex = 5 And IsNumeric(keyValue5) Then
                            sql = sql & StringTable.ReadString(113198) & keyColumn5 & StringTable.ReadString(820918) & Convert.ToInt32(Val(keyValue5)).ToString & StringTable.ReadString(108849)
                        Else
                            sql = sql & StringTable.ReadString(113198) & keyColumn5 & StringTable.ReadString(820927) & Replace(keyValue5, "'", "''") & StringTable.ReadString(18808)
                        End If
                    End If
                    If (hasKey1 Or hasKey2 Or hasKey3 Or hasKey4 Or hasKey5) And hasKey6 Then
                        sql = sql + StringTable.ReadString(820940)
                    End If
                    If keyColumn6 <> "" And hasKey6 Then
                        If numericKeyIndex = 6 And IsNumeric(keyValue6) Then
                            sql = sql & StringTable.ReadString(113198) & keyColumn6 & StringTable.ReadString(820918) & Convert.ToInt32(Val(keyValue6)).ToString & StringTable.ReadString(108849)
                        Else
                            sql = sql & StringTable.ReadString(113198) & keyColumn6 & StringTable.ReadString(820927) & Replace(keyValue6, "'", "''") & StringTable.ReadString(18808)
                        End If
                    End If

                    'Now add the WHERE Part
                    sql = sql + StringTable.ReadString(826771) + IIf(useServerPrefix, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") + StringTable.ReadString(820859) + tableReader.Item(StringTable.ReadString(786161)) + StringTable.ReadString(826800)
                    If keyColumn1 <> "" And hasKey1 Then
                        sql = sql & StringTable.ReadString(113198) & keyColumn1 & StringTable.ReadString(111929)
                    End If
                    If hasKey1 And hasKey2 Then
                        sql = sql + StringTable.ReadString(826807)
                    End If
                    If keyColumn2 <> "" And hasKey2 Then
                        sql = sql & StringTable.ReadString(113198) & keyColumn2 & StringTable.ReadString(111929)
                    End If
                    If (hasKey1 Or hasKey2) And hasKey3 Then
                        sql = sql + StringTable.ReadString(826807)
                    End If
                    If keyColumn3 <> "" And hasKey3 Then
                        sql = sql & StringTable.ReadString(113198) & keyColumn3 & StringTable.ReadString(111929)
                    End If
                    If (hasKey1 Or hasKey2 Or hasKey3) And hasKey4 Then
                        sql = sql + StringTable.ReadString(826807)
                    End If
                    If keyColumn4 <> "" And hasKey4 Then
                        sql = sql & StringTable.ReadString(113198) & keyColumn4 & StringTable.ReadString(111929)
                    End If
                    If (hasKey1 Or hasKey2 Or hasKey3 Or hasKey4) And hasKey5 Then
                        sql = sql + StringTable.ReadString(826807)
                    End If
                    If keyColumn5 <> "" And hasKey5 Then
                        sql = sql & StringTable.ReadString(113198) & keyColumn5 & StringTable.ReadString(111929)
                    End If
                    If (hasKey1 Or hasKey2 Or hasKey3 Or hasKey4 Or hasKey5) And hasKey6 Then
                        sql = sql + StringTable.ReadString(826807)
                    End If
                    If keyColumn6 <> "" And hasKey6 Then
                        sql = sql & StringTable.ReadString(113198) & keyColumn6 & StringTable.ReadString(111929)
                    End If
                    sql = sql & StringTable.ReadString(826814)

                    If keyColumn1 <> "" And hasKey1 Then
                        If numericKeyIndex = 1 And IsNumeric(keyValue1) Then
                            sql = sql & Convert.ToInt32(Val(keyValue1)).ToString & StringTable.ReadString(108849)
                        Else
                            sql = sql & StringTable.ReadString(826835) & LookupHandlers.ExtractLeadingSegment(keyValue1, -1, "") & StringTable.ReadString(18808)
                        End If
                    End If
                    If hasKey1 And hasKey2 Then
                        sql = sql + StringTable.ReadString(826807)
                    End If
                    If keyColumn2 <> "" And hasKey2 Then
                        If numericKeyIndex = 2 And IsNumeric(keyValue2) Then
                            sql = sql & Convert.ToInt32(Val(keyValue2)).ToString & StringTable.ReadString(108849)
                        Else
                            sql = sql & StringTable.ReadString(826835) & LookupHandlers.ExtractLeadingSegment(keyValue2, -1, "") & StringTable.ReadString(18808)
                        End If
                    End If
                    If (hasKey1 Or hasKey2) And hasKey3 Then
                        sql = sql + StringTable.ReadString(826807)
                    End If
                    If keyColumn3 <> "" And hasKey3 Then
                        If numericKeyIndex = 3 And IsNumeric(keyValue3) Then
                            sql = sql & Convert.ToInt32(Val(keyValue3)).ToString & StringTable.ReadString(108849)
                        Else
                            sql = sql & StringTable.ReadString(826835) & LookupHandlers.ExtractLeadingSegment(keyValue3, -1, "") & StringTable.ReadString(18808)
                        End If
                    End If
                    If (hasKey1 Or hasKey2 Or hasKey3) And hasKey4 Then
                        sql = sql + StringTable.ReadString(826807)
                    End If
                    If keyColumn4 <> "" And hasKey4 Then
                        If numericKeyIndex = 4 And IsNumeric(keyValue4) Then
                            sql = sql & Convert.ToInt32(Val(keyValue4)).ToString & StringTable.ReadString(108849)
                        Else
                            sql = sql & StringTable.ReadString(826835) & LookupHandlers.ExtractLeadingSegment(keyValue4, -1, "") & StringTable.ReadString(18808)
                        End If
                    End If
                    If (hasKey1 Or hasKey2 Or hasKey3 Or hasKey4) And hasKey5 Then
                        sql = sql + StringTable.ReadString(826807)
                    End If
                    If keyColumn5 <> "" And hasKey5 Then
                        If numericKeyIndex = 5 And IsNumeric(keyValue5) Then
                            sql = sql & Convert.ToInt32(Val(keyValue5)).ToString & StringTable.ReadString(108849)
                        Else
                            sql = sql & StringTable.ReadString(826835) & LookupHandlers.ExtractLeadingSegment(keyValue5, -1, "") & StringTable.ReadString(18808)
                        End If
                    End If
                    If (hasKey1 Or hasKey2 Or hasKey3 Or hasKey4 Or hasKey5) And hasKey6 Then
                        sql = sql + StringTable.ReadString(826807)
                    End If
                    If keyColumn6 <> "" And hasKey6 Then
                        If numericKeyIndex = 6 And IsNumeric(keyValue6) Then
                            sql = sql & Convert.ToInt32(Val(keyValue6)).ToString & StringTable.ReadString(108849)
                        Else
                            sql = sql & StringTable.ReadString(826835) & LookupHandlers.ExtractLeadingSegment(keyValue6, -1, "") & StringTable.ReadString(18808)
                        End If
                    End If


                    sql = sql & StringTable.ReadString(12139)

                    'Did we really change anything? as e.g. the enter box changed without changing values

                    If (hasKey1 And keyValue1 = "" Or hasKey2 And keyValue2 = "" Or hasKey3 And keyValue3 = "" Or hasKey4 And keyValue4 = "" Or hasKey5 And keyValue5 = "" Or hasKey6 And keyValue6 = "") = 0 AndAlso (Not hasKey1 And Not hasKey2 And Not hasKey3 And Not hasKey4 And Not hasKey5 And Not hasKey6) = 0 Then
                        Dim traced As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(826528), StringTable.ReadString(826842) & sql, StringTable.ReadString(109851))
                        actionCmd.CommandText = sql
                        Dim rowsAffected As Integer = actionCmd.ExecuteNonQuery()

                        'Write to Log file
                        If DictionaryAddIn.AuditEnabled Then DictionaryAddIn.WriteSessionLog(StringTable.ReadString(826879), StringTable.ReadString(826528), sql, StringTable.ReadString(785939) & DictionaryAddIn.LastRunTime.ToString.Trim)

                        'Set this variable is something has been added
                        DictionaryAddIn.LastRunTime = Now
                        hasChanges = False

                        sql = StringTable.ReadString(826962) + IIf(useServerPrefix, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") + StringTable.ReadString(820859) + tableReader.Item(StringTable.ReadString(786161)) + StringTable.ReadString(826977)

                        controlLog = ""
                        controlIndex = 0
                        For Each ctl In tabs.TabPages(tabPageName).Controls(0).Controls
                            controlIndex = controlIndex + 1

                            'Write to Log file
                            If DictionaryAddIn.AuditEnabled Then controlLog = controlLog & StringTable.ReadString(826990) & Convert.ToString(ctl.Tag) & StringTable.ReadString(113198) & ctl.GetType.ToString & StringTable.ReadString(114462)

                            If ctl.Tag IsNot Nothing And Not ctl.GetType Is GetType(Windows.Forms.Button) And Not ctl.GetType Is GetType(Windows.Forms.Label) Then
                                If ctl.Tag <> keyColumn1 And ctl.Tag <> keyColumn2 And ctl.Tag <> keyColumn3 And ctl.Tag <> keyColumn4 And ctl.Tag <> keyColumn5 And ctl.Tag <> keyColumn6 Then
                                    If ctl.GetType Is GetType(Windows.Forms.MaskedTextBox) Then
                                        maskedControl = CType(ctl, Windows.Forms.MaskedTextBox)

                                        sql = sql + StringTable.ReadString(113198) + ctl.Tag + StringTable.ReadString(820918)
                                        sql = sql + IIf(maskedControl.Text.Trim = "", StringTable.ReadString(13378), Replace(Replace(Replace(maskedControl.Text, StringTable.ReadString(96368), ""), StringTable.ReadString(827015), ""), StringTable.ReadString(827020), "")) + StringTable.ReadString(798982)

                                        hasChanges = True
                                    ElseIf ctl.GetType Is GetType(Windows.Forms.PictureBox) Then
                                        pictureControl = Nothing
                                        pictureControl = ctl
                                        If pictureControl.Image IsNot Nothing Then
                                            sql = sql + StringTable.ReadString(113198) & ctl.Tag.ToString & StringTable.ReadString(827023) & controlIndex.ToString.Trim

                                            imageStream = Nothing
                                            imageStream = New System.IO.MemoryStream
                                            pictureControl.Image.Save(imageStream, System.Drawing.Imaging.ImageFormat.Jpeg)

                                            Dim imageBytes() As Byte = imageStream.ToArray()
                                            actionCmd.Parameters.Add(StringTable.ReadString(80956) & controlIndex.ToString.Trim, SqlDbType.Image, imageBytes.Length).Value = imageBytes
                                            sql = sql + StringTable.ReadString(798982)
                                        Else
                                            sql = sql + StringTable.ReadString(113198) + ctl.Tag + StringTable.ReadString(827044)
                                        End If
                                        hasChanges = True
                                    ElseIf ctl.GetType Is GetType(Windows.Forms.DateTimePicker) Then
                                        datePicker = CType(ctl, Windows.Forms.DateTimePicker)
                                        sql = sql + StringTable.ReadString(113198) + ctl.Tag + StringTable.ReadString(827063)
                                        sql = sql + LookupHandlers.ExtractLeadingSegment(datePicker.Value.ToString(StringTable.ReadString(827074)), 20, "") & StringTable.ReadString(827095)
                                        hasChanges = True

                                    ElseIf ctl.GetType Is GetType(Windows.Forms.TextBox) Or ctl.GetType.Name.ToString.Trim = StringTable.ReadString(17251) Then
                                        textControl = CType(ctl, daltaDex.advTextBox)

                                        Select Case LCase(textControl.DataType)
                                            Case StringTable.ReadString(113241)
                                                If IsDate(textControl.Text) Then
                                                    sql = sql + StringTable.ReadString(113198) + ctl.Tag + StringTable.ReadString(820918)
                                                    sql = sql + StringTable.ReadString(18808) + LookupHandlers.ExtractLeadingSegment(CDate(textControl.Text).ToString(StringTable.ReadString(827074)), 20, "") & StringTable.ReadString(827095)
                                                Else
                                                    If textControl.Text.Trim = "" Then
                                                        sql = sql + StringTable.ReadString(113198) + ctl.Tag + StringTable.ReadString(820918)
                                                        sql = sql + StringTable.ReadString(827102)
                                                    Else
                                                        Dim answer As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(827115) & textControl.Text.Trim() & StringTable.ReadString(827144), StringTable.ReadString(827207), 0, 0, "", Nothing, StringTable.ReadString(12546))
                                                        SaveFormData = False
                                                        Continue While
                                                    End If
                                                End If
                                            Case StringTable.ReadString(792905), StringTable.ReadString(792922), StringTable.ReadString(792929), StringTable.ReadString(792944)
                                                sql = sql + StringTable.ReadString(113198) + ctl.Tag + StringTable.ReadString(820918)
                                                sql = sql + IIf(textControl.Text.Trim = "", StringTable.ReadString(13378), Replace(Replace(Replace(Replace(textControl.Text, StringTable.ReadString(96368), ""), StringTable.ReadString(827015), ""), StringTable.ReadString(827020), ""), StringTable.ReadString(96365), "")) + StringTable.ReadString(798982)
                                            Case StringTable.ReadString(792957), StringTable.ReadString(792968), StringTable.ReadString(792983), StringTable.ReadString(792998)
                                                sql = sql + StringTable.ReadString(113198) + ctl.Tag + StringTable.ReadString(820918)
                                                sql = sql + IIf(textControl.Text.Trim = "", StringTable.ReadString(13378), Replace(Replace(Replace(textControl.Text, StringTable.ReadString(96368), ""), StringTable.ReadString(827015), ""), StringTable.ReadString(827020), "")) + StringTable.ReadString(798982)

                                            Case Else
                                                sql = sql + StringTable.ReadString(113198) + ctl.Tag + StringTable.ReadString(820927)
                                                sql = sql + LookupHandlers.ExtractLeadingSegment(textControl.Text.TrimEnd, 9999, "") & StringTable.ReadString(827095)
                                        End Select
                                        hasChanges = True
                                    ElseIf ctl.GetType Is GetType(daltaDex.advCheckBox) Then
                                        cCheckBox = CType(ctl, daltaDex.advCheckBox)
                                        sql = sql + StringTable.ReadString(113198) + ctl.Tag + StringTable.ReadString(820918)
                                        sql = sql + If(cCheckBox.Checked, StringTable.ReadString(13381), StringTable.ReadString(13378)) + StringTable.ReadString(798982)
                                        hasChanges = True
                                    ElseIf ctl.GetType Is GetType(Windows.Forms.ComboBox) Then
                                        comboControl = CType(ctl, Windows.Forms.ComboBox)
                                        sql = sql + StringTable.ReadString(113198) + ctl.Tag + StringTable.ReadString(820927)
                                        If comboControl.SelectedItem Is Nothing Then
                                            sql = sql + StringTable.ReadString(827095)
                                        Else
                                            sql = sql & If(comboControl.SelectedIndex >= 0, LookupHandlers.ExtractLeadingSegment(comboControl.SelectedItem.ToString.TrimEnd, 9999, ""), "") & StringTable.ReadString(827095)
                                        End If
                                        hasChanges = True
                                    ElseIf ctl.GetType Is GetType(daltaDex.advMultiColumnComboBox) Then
                                        multiComboControl = CType(ctl, daltaDex.advMultiColumnComboBox)
                                        sql = sql + StringTable.ReadString(113198) + ctl.Tag + StringTable.ReadString(820927)

                                        selectedValue = Nothing
                                        If multiComboControl.SelectedIndex >= 0 Then
                                            If CallByName(multiComboControl.Items(multiComboControl.SelectedIndex), StringTable.ReadString(793020), CallType.Get) IsNot Nothing Then
                                                selectedValue = CallByName(multiComboControl.Items(multiComboControl.SelectedIndex), StringTable.ReadString(793020), CallType.Get).ToString.TrimEnd
                                            End If
                                        End If
                                        If selectedValue Is Nothing Then
                                            sql = sql + StringTable.ReadString(827095)
                                        Else
                                            sql = sql & If(multiComboControl.SelectedIndex >= 0, LookupHandlers.ExtractLeadingSegment(selectedValue.TrimEnd, 9999, ""), "") & StringTable.ReadString(827095)
                                        End If

                                        hasChanges = True
                                    ElseIf ctl.GetType Is GetType(daltaDex.advTreeView) Then
                                        treeControl = CType(ctl, daltaDex.advTreeView)
                                        If treeControl.SelectedNode IsNot Nothing Then
                                            sql = sql + StringTable.ReadString(113198) + ctl.Tag + StringTable.ReadString(820927)
                                            sql = sql + treeControl.SelectedNode.Name + StringTable.ReadString(827095)
                                            hasChanges = True
                                        End If
                                    ElseIf ctl.GetType Is GetType(daltaDex.advRichTextBox) Then
                                        richTextControl = CType(ctl, daltaDex.advRichTextBox)
                                        If richTextControl.Rtf IsNot Nothing Then
                                            sql = sql + StringTable.ReadString(113198) + ctl.Tag + StringTable.ReadString(827234) + controlIndex.ToString.Trim

                                            If richTextControl.Format.ToUpper = StringTable.ReadString(778085) Then
                                                actionCmd.Parameters.Add(StringTable.ReadString(827251) & controlIndex.ToString.Trim, SqlDbType.Text, richTextControl.Text.Length).Value = richTextControl.Text
                                            Else
                                                actionCmd.Parameters.Add(StringTable.ReadString(827251) & controlIndex.ToString.Trim, SqlDbType.Text, richTextControl.Rtf.Length).Value = richTextControl.Rtf
                                            End If
                                            sql = sql + StringTable.ReadString(798982)
                                        Else
                                            sql = sql + StringTable.ReadString(113198) + ctl.Tag + StringTable.ReadString(827044)

                                        End If
                                        hasChanges = True
                                    ElseIf ctl.GetType Is GetType(daltaDex.advHtmlTextBox) Then
                                        htmlControl = CType(ctl, daltaDex.advHtmlTextBox)
                                        sql = sql + StringTable.ReadString(113198) + ctl.Tag + StringTable.ReadString(827260) + controlIndex.ToString.Trim

                                        If htmlControl.BrowserText Is Nothing Then
                                            actionCmd.Parameters.Add(StringTable.ReadString(827279) & controlIndex.ToString.Trim, SqlDbType.Text, htmlControl.Text.Length).Value = htmlControl.Text
                                        Else
                                            actionCmd.Parameters.Add(StringTable.ReadString(827279) & controlIndex.ToString.Trim, SqlDbType.Text, htmlControl.BrowserText.Length).Value = htmlControl.BrowserText
                                        End If
                                        sql = sql + StringTable.ReadString(798982)
                                        hasChanges = True
                                    End If
                                End If
                            End If

                            If Right(RTrim(tabs.TabPages(tabPageName).Text.ToString), 1) = StringTable.ReadString(13808) Then
                                tabs.TabPages(tabPageName).Text = RTrim(tabs.TabPages(tabPageName).Text.ToString).Substring(0, RTrim(tabs.TabPages(tabPageName).Text).Length - 1)
                            End If
                        Next

                        If RTrim(keyValue1 & keyValue2 & keyValue3 & keyValue4 & keyValue5 & keyValue6) <> "" Then

                            If RTrim(LTrim(Right(sql, 2))) = StringTable.ReadString(96368) Then
                                sql = Mid(sql, 1, Len(sql) - 2)
                            End If
                            If Right(sql, 1) = StringTable.ReadString(96368) Then
                                sql = Mid(sql, 1, Len(sql) - 1)
                            End If


                            If hasKey1 Or hasKey2 Or hasKey3 Or hasKey4 Or hasKey5 Or hasKey6 Then
                                sql = sql + StringTable.ReadString(820903)
                            End If
                            If keyColumn1 <> "" And hasKey1 Then
                                sql = sql + StringTable.ReadString(113198) & keyColumn1 & StringTable.ReadString(827063) & LookupHandlers.ExtractLeadingSegment(keyValue1, -1, "") & StringTable.ReadString(18808)
                            End If
                            If hasKey1 And hasKey2 Then
                                sql = sql + StringTable.ReadString(820940)
                            End If
                            If keyColumn2 <> "" And hasKey2 Then
                                sql = sql + StringTable.ReadString(113198) & keyColumn2 & StringTable.ReadString(827063) & LookupHandlers.ExtractLeadingSegment(keyValue2, -1, "") & StringTable.ReadString(18808)
                            End If

                            If (hasKey1 Or hasKey2) And hasKey3 Then
                                sql = sql + StringTable.ReadString(820940)
                            End If
                            If keyColumn3 <> "" And hasKey3 Then
                                sql = sql + StringTable.ReadString(113198) & keyColumn3 & StringTable.ReadString(827063) & LookupHandlers.ExtractLeadingSegment(keyValue3, -1, "") & StringTable.ReadString(18808)
                            End If
                            If (hasKey1 Or hasKey2 Or hasKey3) And hasKey4 Then
                                sql = sql + StringTable.ReadString(820940)
                            End If
                            If keyColumn4 <> "" And hasKey4 Then
                                sql = sql + StringTable.ReadString(113198) & keyColumn4 & StringTable.ReadString(827063) & LookupHandlers.ExtractLeadingSegment(keyValue4, -1, "") & StringTable.ReadString(18808)
                            End If
                            If (hasKey1 Or hasKey2 Or hasKey3 Or hasKey4) And hasKey5 Then
                                sql = sql + StringTable.ReadString(820940)
                            End If
                            If keyColumn5 <> "" And hasKey5 Then
                                sql = sql + StringTable.ReadString(113198) & keyColumn5 & StringTable.ReadString(827063) & LookupHandlers.ExtractLeadingSegment(keyValue5, -1, "") & StringTable.ReadString(18808)
                            End If
                            If (hasKey1 Or hasKey2 Or hasKey3 Or hasKey4 Or hasKey5) And hasKey6 Then
                                sql = sql + StringTable.ReadString(820940)
                            End If
                            If keyColumn6 <> "" And hasKey6 Then
                                sql = sql + StringTable.ReadString(113198) & keyColumn6 & StringTable.ReadString(827063) & LookupHandlers.ExtractLeadingSegment(keyValue6, -1, "") & StringTable.ReadString(18808)
                            End If

                            If hasChanges Then
                                'execute if we change + dirty
                                actionCmd.CommandText = sql

                                Dim retries As Integer = 6
                                Dim saved As Boolean = False
                                While retries > 0 AndAlso saved = False
                                    Try
                                        Dim traceResult As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(827290), StringTable.ReadString(826842) & sql, StringTable.ReadString(109851))

                                        Dim affected As Integer = actionCmd.ExecuteNonQuery()

                                        'Write to Log file
                                        If DictionaryAddIn.AuditEnabled Then
                                            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(827337), StringTable.ReadString(826528), sql, StringTable.ReadString(785939) & DictionaryAddIn.LastRunTime.ToString.Trim)
                                            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(827410), StringTable.ReadString(826528), controlLog, StringTable.ReadString(785939) & DictionaryAddIn.LastRunTime.ToString.Trim)
                                        End If

                                        actionCmd.Parameters.Clear()
                                        saved = True
                                    Catch sqlEx As SqlException
                                        If sqlEx.Number <> -2 And sqlEx.Number <> 701 And sqlEx.Number <> 1204 And sqlEx.Number <> 1222 And sqlEx.Number <> 1205 And sqlEx.Number <> 8645 Then
                                            'Non transient error or connection off
                                            For errorIndex As Integer = 0 To sqlEx.Errors.Count - 1
                                                errorDetails = errorDetails + StringTable.ReadString(827483) + errorIndex.ToString + StringTable.ReadString(827498) + sqlEx.Errors(errorIndex).Message + StringTable.ReadString(827521) + CStr(sqlEx.Errors(errorIndex).Number) + StringTable.ReadString(827554) + CStr(sqlEx.Errors(errorIndex).LineNumber) + StringTable.ReadString(827583) + sqlEx.Errors(errorIndex).Source + StringTable.ReadString(827604) + sqlEx.Errors(errorIndex).Procedure + StringTable.ReadString(16995)
                                            Next
                                            Dim errorTraced As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(827631), StringTable.ReadString(826842) & errorDetails, StringTable.ReadString(109851))
                                            Throw
                                        End If

                                        With frm
                                            .lElasticStatus.Text = StringTable.ReadString(827682)

                                            If Not DictionaryAddIn.IsStopping Then
                                                .tmrBlink.Enabled = True
                                            End If

                                            Windows.Forms.Application.DoEvents()
                                            System.Threading.Thread.Sleep(500)
                                            retries -= 1
                                            If retries <= 0 Then Throw
                                        End With
                                    End Try
                                End While

                                frm.lElasticStatus.Text = ""
                                frm.tmrBlink.Enabled = False

                            End If

                        End If
                    End If
                End If

            End While
            tableReader.Close()
            If SaveFormData IsNot Nothing Then Return SaveFormData
            SaveFormData = True
            frm.HasUnsavedChanges = False
            frm.lblChanged.Visible = False
            frm.pChanged.Visible = False

        Catch ex As Exception
            If columnReader IsNot Nothing AndAlso Not columnReader.IsClosed Then columnReader.Close()
            If tableReader IsNot Nothing AndAlso Not tableReader.IsClosed Then tableReader.Close()
            SaveFormData = False
            If 1 = 1 Then
                frm.TopMost = False
                'Write to Log file
                DictionaryAddIn.WriteTrace(StringTable.ReadString(827703), StringTable.ReadString(826842) & sql, StringTable.ReadString(109851))

                If Not ex.Message.ToLower.Contains(StringTable.ReadString(827748)) Then
                    Dim shown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(827827) & tableName & StringTable.ReadString(827894) & ex.Message & StringTable.ReadString(814268) & errorDetails & StringTable.ReadString(827899), StringTable.ReadString(827207), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                    frm.HasUnsavedChanges = False
                Else
                    Dim shownDetails As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(827952) & errorDetails, StringTable.ReadString(827207), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    frm.HasUnsavedChanges = False
                End If

            End If
            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(828120), screenName, sql, ex.Message)

            If 1 = 1 Then frm.TopMost = True
        End Try

    End Function

End Class
End Namespace
