' Runs a set of SQL statements that carry an elastic form's key values into each table listed for
' the form's screen, skipping tables whose tab page is disabled. SaveElasticData maps the form
' caption to up to six column names and, for some screens, to one key that must be present. It
' then lists the screen's tables through one connection. For each table it asks which of those
' columns exist and builds one statement from only the columns found, with values passed through
' EscapeSqlText. The table reader stays open for the whole loop, so the per-table column query and
' the write use other connection properties. The result is True when nothing needed saving or
' every table was written, and False when a table was skipped, a found column had an empty key, or
' an exception was caught and shown to the user.
Namespace App
Partial Friend Class FormEventHandlers

	''' <summary>
	''' Returns a Boolean boxed as Object. It is True when there is nothing to save (no form, no tab
	''' control, or the MessageKey12 exit with a zero key5) or when every listed table was written,
	''' and False otherwise. The keys are positional: keyN goes to whichever column the matching
	''' case assigns to fieldN, so callers must pass keys in that case's field order.
	''' </summary>
	Public Shared Function SaveElasticData(elasticForm As daltaDex.frmElastic, _
Optional key1 As String = "", _
Optional key2 As String = "", _
Optional key3 As String = "", _
Optional key4 As String = "", _
Optional key5 As String = "", _
Optional key6 As String = "") As Object

		' A missing form, or a form without the named tab control, counts as nothing to save and
		' reports success. Without the tab control the disabled-tab test in the loop could not
		' run, so the method returns before touching the database.
		If elasticForm Is Nothing Then
			SaveElasticData = True
			Exit Function
		End If

		If elasticForm.Controls(StringTable.ReadString(783426)) Is Nothing Then
			SaveElasticData = True
			Exit Function
		End If

		Dim screenTitle As String = ""
		Dim tabsCommand As New SqlClient.SqlCommand
		Dim fieldsCommand As New SqlClient.SqlCommand
		Dim updateCommand As New SqlClient.SqlCommand
		Dim tabsReader As SqlClient.SqlDataReader = Nothing
		Dim fieldsReader As SqlClient.SqlDataReader = Nothing
		Dim sqlErrors As String = ""
		Dim auditSql As String = ""

		Dim buffer As New System.IO.MemoryStream()

		Dim tabs As TabControl

		' fieldN names the column that receives keyN. An empty string means position N is unused
		' for this screen, and every test below then leaves that position out.
		Dim field1 As String
		Dim field2 As String
		Dim field3 As String
		Dim field4 As String
		Dim field5 As String
		Dim field6 As String

		' Each foundN is only ever 0 or -1, so it can be mixed with Boolean results in bitwise
		' And/Or expressions. Because -1 has all bits set, found And True stays -1 and found And
		' False becomes 0. Any other nonzero value would make those masks give wrong answers.
		Dim found1 As Integer
		Dim found2 As Integer
		Dim found3, found4 As Integer
		Dim found5, found6 As Integer
		' keyMissing and requiredIndex record that the key at one position is blank or zero. The
		' loop then skips only the tables that actually contain that position's column.
		Dim keyMissing As Boolean
		' Set when any table is skipped. The loop keeps going so other tables are still written,
		' and the final result becomes False.
		Dim tableSkipped As Boolean = False
		Dim requiredIndex As Integer = 0

		' Position of the key to rewrite as integer text before it is written; 0 leaves all keys
		' as passed.
		Dim numericIndex As Integer = 0
		Dim retryUpdate As Boolean = False
		' Only ScreenTitleMain sets this True. Every table reference is then prefixed with
		' DictionaryAddIn.ServerName2 plus a separator string.
		Dim useServer As Boolean = False
		Dim tabName As String
		' Holds the latest statement built; the Catch logs whatever it holds at the moment of
		' failure.
		Dim sql As String = ""

		field1 = ""
		field2 = ""
		field3 = ""
		field4 = ""
		field5 = ""
		field6 = ""

		keyMissing = False
		retryUpdate = False

		Try

			' Connections are made ready before any command is bound to them below.
			DictionaryAddIn.EnsureConnected(False)

			' The table list and the per-table column queries use different connection properties
			' because the table reader stays open for the whole loop. On a connection without
			' multiple active result sets, a second command fails while a reader is open.
			tabsCommand.Connection = DictionaryAddIn.Connection
			fieldsCommand.Connection = DictionaryAddIn.ReportConnection

			tabs = New TabControl

			tabs = elasticForm.Controls(StringTable.ReadString(783426))

			' The caption, minus a fixed text, selects the case below. It is also embedded in the
			' table-listing query and in the tab-name derivation, so all three uses must agree.
			screenTitle = Replace(elasticForm.Text, StringTable.ReadString(110276), "")

			' Each case assigns column names to key positions 1 to 6. A case that needs a
			' particular key sets keyMissing when Val of that key is 0, which holds for blank,
			' non-numeric or zero text (Val("") = 0, Val("abc") = 0). It also sets numericIndex to
			' that position. A title matching no case leaves every field empty.
			Select Case screenTitle

				Case DictionaryAddIn.MessageKey01

					field1 = StringTable.ReadString(786901)

				Case DictionaryAddIn.MessageKey11

					field1 = StringTable.ReadString(786916)
					field2 = StringTable.ReadString(786939)
					field3 = StringTable.ReadString(786958)

				Case DictionaryAddIn.Choice42

					field1 = StringTable.ReadString(106183)

				Case DictionaryAddIn.Choice44

					field1 = StringTable.ReadString(787075)
					field2 = StringTable.ReadString(787090)

				Case DictionaryAddIn.ScreenTitleSkipC

					field1 = StringTable.ReadString(106183)

				' Example: with key3 = "0" or "", keyMissing becomes True with requiredIndex 3.
				' With key3 = "7" it stays False, and key3 is later normalized to "7".
				Case DictionaryAddIn.MessageKey48, DictionaryAddIn.ScreenTitleIndexC

					field1 = StringTable.ReadString(786975)
					field2 = StringTable.ReadString(786992)
					field3 = StringTable.ReadString(787007)

					If Val(key3) = 0 Then
						keyMissing = True
						requiredIndex = 3
					End If

					numericIndex = 3

				Case DictionaryAddIn.Choice05

					field1 = StringTable.ReadString(787024)
					field2 = StringTable.ReadString(787041)
					field3 = StringTable.ReadString(786992)
					field4 = StringTable.ReadString(787058)

					If Val(key4) = 0 Then
						keyMissing = True
						requiredIndex = 4
					End If

					numericIndex = 4

				Case DictionaryAddIn.ScreenTitleSkipT, DictionaryAddIn.ScreenTitleSkipU

					field1 = StringTable.ReadString(787836)
					field2 = StringTable.ReadString(787819)
					field3 = StringTable.ReadString(787124)
					field4 = StringTable.ReadString(787853)
					field5 = StringTable.ReadString(787341)

					If Val(key4) = 0 Then
						keyMissing = True
						requiredIndex = 4
					End If

					numericIndex = 4

				Case DictionaryAddIn.ScreenTitleSkipR, DictionaryAddIn.ScreenTitleSkipS

					field1 = StringTable.ReadString(787836)
					field2 = StringTable.ReadString(787819)
					field3 = StringTable.ReadString(787124)
					field4 = StringTable.ReadString(787853)
					field5 = StringTable.ReadString(787341)
					field6 = StringTable.ReadString(787358)

					If Val(key6) = 0 Then
						keyMissing = True
						requiredIndex = 6
					End If

					numericIndex = 6

				Case DictionaryAddIn.MessageKey05

					field1 = StringTable.ReadString(787107)

				Case DictionaryAddIn.MessageKey03

					field1 = StringTable.ReadString(787107)

				Case DictionaryAddIn.MessageKey16

					field1 = StringTable.ReadString(787124)

				Case DictionaryAddIn.ScreenTitleProcB

					field1 = StringTable.ReadString(787124)
					field2 = StringTable.ReadString(787141)
					field3 = StringTable.ReadString(787158)

				Case DictionaryAddIn.ScreenTitleProcC

					field1 = StringTable.ReadString(787124)
					field2 = StringTable.ReadString(787175)

				Case DictionaryAddIn.MessageKey50

					field1 = StringTable.ReadString(787192)

				Case DictionaryAddIn.MessageKey09

					field1 = StringTable.ReadString(787209)

				Case DictionaryAddIn.MessageKey02

					field1 = StringTable.ReadString(787107)
					field2 = StringTable.ReadString(786958)

				Case DictionaryAddIn.MessageKey40

					field1 = StringTable.ReadString(787226)

				Case DictionaryAddIn.MessageKey04

					field1 = StringTable.ReadString(787107)
					field2 = StringTable.ReadString(787124)

				Case DictionaryAddIn.MessageKey39

					field1 = StringTable.ReadString(787241)

				Case DictionaryAddIn.MessageKey41

					field1 = StringTable.ReadString(787258)

				' field2 is assigned before field1 here; the field position, not the order of
				' these lines, decides which key each column receives.
				Case DictionaryAddIn.MessageKey42

					field2 = StringTable.ReadString(787275)
					field1 = StringTable.ReadString(787290)
					field3 = StringTable.ReadString(787107)
					field4 = StringTable.ReadString(787124)
					field5 = StringTable.ReadString(787307)
					field6 = StringTable.ReadString(787324)

					If Val(key5) = 0 Then
						keyMissing = True
						requiredIndex = 5
					End If

					' The caller's key6 is replaced by a value read through
					' LookupHandlers.ReadRecordValue, using key2 as an integer and key1.
					' CInt(Val(key2)) turns "12" into 12 and "" into 0.
					key6 = CStr(LookupHandlers.ReadRecordValue(CInt(Val(key2)), key1))

					numericIndex = 5

				Case DictionaryAddIn.ScreenTitleExtra

					field2 = StringTable.ReadString(787275)
					field1 = StringTable.ReadString(787290)
					field3 = StringTable.ReadString(787124)
					field4 = StringTable.ReadString(787341)
					field5 = StringTable.ReadString(787358)
					field6 = StringTable.ReadString(787307)

					If Val(key5) = 0 Then
						keyMissing = True
						requiredIndex = 5
					End If

					numericIndex = 5

				Case DictionaryAddIn.MessageKey43

					field1 = StringTable.ReadString(787290)
					field2 = StringTable.ReadString(787275)
					field3 = StringTable.ReadString(787107)

				Case DictionaryAddIn.Choice50

					field1 = StringTable.ReadString(787275)
					field2 = StringTable.ReadString(787290)
					field3 = StringTable.ReadString(787124)
					field4 = StringTable.ReadString(787307)
					field5 = StringTable.ReadString(787341)
					field6 = StringTable.ReadString(787358)

					If Val(key6) = 0 Then
						keyMissing = True
						requiredIndex = 6
					End If

					numericIndex = 6

				Case DictionaryAddIn.Choice14, DictionaryAddIn.Choice16

					field1 = StringTable.ReadString(787375)
					field2 = StringTable.ReadString(787392)
					field3 = StringTable.ReadString(787107)

				Case DictionaryAddIn.Choice15

					field1 = StringTable.ReadString(787107)
					field2 = StringTable.ReadString(787409)
					field3 = StringTable.ReadString(787426)

				Case DictionaryAddIn.MessageKey23

					field1 = StringTable.ReadString(787443)
					field2 = StringTable.ReadString(787458)
					field3 = StringTable.ReadString(787192)

				Case DictionaryAddIn.Choice18

					field1 = StringTable.ReadString(787192)
					field2 = StringTable.ReadString(787458)

				Case DictionaryAddIn.MessageKey24, DictionaryAddIn.ScreenTitleSkipAu

					field1 = StringTable.ReadString(787443)
					field2 = StringTable.ReadString(787475)
					field3 = StringTable.ReadString(106183)
					field4 = StringTable.ReadString(787058)

					If Val(key4) = 0 Then
						keyMissing = True
						requiredIndex = 4
					End If

					numericIndex = 4

				Case DictionaryAddIn.MessageKey06

					field1 = StringTable.ReadString(787492)
					field2 = StringTable.ReadString(787192)
					field3 = StringTable.ReadString(787475)

				Case DictionaryAddIn.MessageKey51

					field1 = StringTable.ReadString(787192)

				Case DictionaryAddIn.MessageKey49

					field1 = StringTable.ReadString(787192)
					field2 = StringTable.ReadString(786958)

				Case DictionaryAddIn.MessageKey33, DictionaryAddIn.ScreenTitleSkipAt

					field1 = StringTable.ReadString(787509)
					field2 = StringTable.ReadString(787124)
					field3 = StringTable.ReadString(787550)
					field4 = StringTable.ReadString(787571)

					If Val(key4) = 0 Then
						keyMissing = True
						requiredIndex = 4
					End If

					numericIndex = 4

				Case DictionaryAddIn.MessageKey32, DictionaryAddIn.MessageKey34

					field1 = StringTable.ReadString(787578)
					field2 = StringTable.ReadString(787192)
					field3 = StringTable.ReadString(787124)
					field4 = StringTable.ReadString(787550)
					field5 = StringTable.ReadString(787571)

					If Val(key5) = 0 Then
						keyMissing = True
						requiredIndex = 5
					End If

					numericIndex = 5

				Case DictionaryAddIn.MessageKey35, DictionaryAddIn.MessageKey52, DictionaryAddIn.MessageKey36

					field1 = StringTable.ReadString(787595)
					field2 = StringTable.ReadString(787192)
					field3 = StringTable.ReadString(787124)
					field4 = StringTable.ReadString(787612)

					If Val(key4) = 0 Then
						keyMissing = True
						requiredIndex = 4
					End If

					numericIndex = 4

				Case DictionaryAddIn.ScreenTitleSkipAp

					field1 = StringTable.ReadString(787595)
					field2 = StringTable.ReadString(106183)
					field3 = StringTable.ReadString(787629)

					If Val(key3) = 0 Then
						keyMissing = True
						requiredIndex = 3
					End If

					numericIndex = 3

				Case DictionaryAddIn.Choice45

					field1 = StringTable.ReadString(787595)
					field2 = StringTable.ReadString(787612)
					field3 = StringTable.ReadString(787124)
					field4 = StringTable.ReadString(787341)
					field5 = StringTable.ReadString(787358)

					If Val(key5) = 0 Then
						keyMissing = True
						requiredIndex = 5
					End If

					numericIndex = 5

				Case DictionaryAddIn.ScreenTitleSkipBe, DictionaryAddIn.ScreenTitleSkipBf

					field1 = StringTable.ReadString(787595)
					field2 = StringTable.ReadString(787612)
					field3 = StringTable.ReadString(787124)
					field4 = StringTable.ReadString(787341)
					field5 = StringTable.ReadString(787358)

				Case DictionaryAddIn.ScreenTitleSkipAq, DictionaryAddIn.ScreenTitleSkipAr

					field1 = StringTable.ReadString(787595)
					field2 = StringTable.ReadString(787192)
					field3 = StringTable.ReadString(787124)
					field4 = StringTable.ReadString(787578)
					field5 = StringTable.ReadString(787646)
					field6 = StringTable.ReadString(787612)

					If Val(key6) = 0 Then
						keyMissing = True
						requiredIndex = 6
					End If

					numericIndex = 6

				Case DictionaryAddIn.MessageKey17

					field1 = StringTable.ReadString(787124)

				Case DictionaryAddIn.MessageKey46

					field1 = StringTable.ReadString(787663)
					field2 = StringTable.ReadString(787124)

				Case DictionaryAddIn.MessageKey29

					field1 = StringTable.ReadString(787124)
					field2 = StringTable.ReadString(787682)

				Case DictionaryAddIn.MessageKey30, DictionaryAddIn.MessageKey31

					field1 = StringTable.ReadString(787699)
					field2 = StringTable.ReadString(787124)

				Case DictionaryAddIn.MessageKey15

					field1 = StringTable.ReadString(787124)
					field2 = StringTable.ReadString(787761)

				Case DictionaryAddIn.MessageKey19

					field1 = StringTable.ReadString(787124)
					field2 = StringTable.ReadString(787192)
					field3 = StringTable.ReadString(787712)

				Case DictionaryAddIn.Choice32

					field1 = StringTable.ReadString(787729)
					field2 = StringTable.ReadString(787124)

				Case DictionaryAddIn.Choice33

					field1 = StringTable.ReadString(787124)
					field2 = StringTable.ReadString(787744)

				Case DictionaryAddIn.MessageKey44

					field1 = StringTable.ReadString(787141)

				Case DictionaryAddIn.MessageKey45

					field1 = StringTable.ReadString(787124)
					field2 = StringTable.ReadString(787141)
					field3 = StringTable.ReadString(787778)
					field4 = StringTable.ReadString(787793)

				Case DictionaryAddIn.MessageKey18

					field1 = StringTable.ReadString(787124)
					field2 = StringTable.ReadString(787141)

				Case DictionaryAddIn.MessageKey20

					field1 = StringTable.ReadString(787836)
					field2 = StringTable.ReadString(787819)
					field3 = StringTable.ReadString(787124)
					field4 = StringTable.ReadString(787853)

					If Val(key4) = 0 Then
						keyMissing = True
						requiredIndex = 4
					End If

					numericIndex = 4

				Case DictionaryAddIn.MessageKey21

					field1 = StringTable.ReadString(787836)
					field2 = StringTable.ReadString(787392)
					field3 = StringTable.ReadString(787124)
					field4 = StringTable.ReadString(787853)

					If Val(key4) = 0 Then
						keyMissing = True
						requiredIndex = 4
					End If

					numericIndex = 4

				Case DictionaryAddIn.MessageKey22

					field1 = StringTable.ReadString(787836)
					field2 = StringTable.ReadString(787819)
					field3 = StringTable.ReadString(787124)
					field4 = StringTable.ReadString(787853)

					If Val(key4) = 0 Then
						keyMissing = True
						requiredIndex = 4
					End If

					numericIndex = 4

				Case DictionaryAddIn.ScreenTitleSkipAh, DictionaryAddIn.ScreenTitleSkipAi

					field1 = StringTable.ReadString(787870)
					field2 = StringTable.ReadString(787124)
					field3 = StringTable.ReadString(787141)
					field4 = StringTable.ReadString(787909)
					field5 = StringTable.ReadString(787924)

				Case DictionaryAddIn.ScreenTitleSkipAd, DictionaryAddIn.ScreenTitleSkipAe, DictionaryAddIn.ScreenTitleSkipAf, DictionaryAddIn.ScreenTitleSkipAg

					field1 = StringTable.ReadString(787870)
					field2 = StringTable.ReadString(787124)
					field3 = StringTable.ReadString(787341)
					field4 = StringTable.ReadString(787629)
					field5 = StringTable.ReadString(787909)
					field6 = StringTable.ReadString(787924)

					If Val(key4) = 0 Then
						keyMissing = True
						requiredIndex = 4
					End If

					numericIndex = 4

				' Unlike the other required keys, this one is tested with RTrim(key2) = "". The
				' text "0" is accepted here, while blank or all-space text is not.
				Case DictionaryAddIn.ScreenTitleSkipBn

					field1 = StringTable.ReadString(787141)
					field2 = StringTable.ReadString(787812)

					If RTrim(key2) = "" Then
						keyMissing = True
						requiredIndex = 2
					End If

					numericIndex = 2

				Case DictionaryAddIn.MessageKey10

					field1 = StringTable.ReadString(787209)

				Case DictionaryAddIn.MessageKey08

					field1 = StringTable.ReadString(787209)
					field2 = StringTable.ReadString(787935)

				Case DictionaryAddIn.MessageKey07

					field1 = StringTable.ReadString(787209)
					field2 = StringTable.ReadString(787954)

				Case DictionaryAddIn.MessageKey47

					' MessageKey47 keeps useServer False; only ScreenTitleMain switches it on.
					field1 = StringTable.ReadString(787969)
					useServer = False

				Case DictionaryAddIn.ScreenTitleMain

					field1 = StringTable.ReadString(787986)
					useServer = True

				Case DictionaryAddIn.Choice46

					field1 = StringTable.ReadString(787999)

				Case DictionaryAddIn.Choice47

					field1 = StringTable.ReadString(788034)
					field2 = StringTable.ReadString(788049)

				Case DictionaryAddIn.Choice48

					field1 = StringTable.ReadString(787107)

				Case DictionaryAddIn.Choice06

					field1 = StringTable.ReadString(788076)
					field2 = StringTable.ReadString(788093)

				Case DictionaryAddIn.Choice43

					field1 = StringTable.ReadString(788118)
					field2 = StringTable.ReadString(788133)

				Case DictionaryAddIn.MessageKey37

					field1 = StringTable.ReadString(788158)
					field2 = StringTable.ReadString(787107)
					field3 = StringTable.ReadString(787124)

				Case DictionaryAddIn.MessageKey38

					field1 = StringTable.ReadString(788175)
					field2 = StringTable.ReadString(787192)
					field3 = StringTable.ReadString(787124)

				Case DictionaryAddIn.Choice53

					field1 = StringTable.ReadString(788175)
					field2 = StringTable.ReadString(787124)
					field3 = StringTable.ReadString(788196)

				Case DictionaryAddIn.Choice54

					field1 = StringTable.ReadString(788175)
					field2 = StringTable.ReadString(787192)
					field3 = StringTable.ReadString(787124)
					field4 = StringTable.ReadString(788196)

				Case DictionaryAddIn.Choice55

					field1 = StringTable.ReadString(788175)
					field2 = StringTable.ReadString(787192)
					field3 = StringTable.ReadString(787124)

				Case DictionaryAddIn.MessageKey12

					field1 = StringTable.ReadString(788213)
					field2 = StringTable.ReadString(788230)
					field3 = StringTable.ReadString(787141)
					field4 = StringTable.ReadString(787124)
					field5 = StringTable.ReadString(787307)

				Case DictionaryAddIn.MessageKey13

					field1 = StringTable.ReadString(788247)
					field2 = StringTable.ReadString(787124)
					field3 = StringTable.ReadString(787107)
					field4 = StringTable.ReadString(787192)

				Case DictionaryAddIn.MessageKey14

					field1 = StringTable.ReadString(788262)

				Case DictionaryAddIn.ScreenTitleSkipAm

					field1 = StringTable.ReadString(788299)
					field2 = StringTable.ReadString(787124)

				Case DictionaryAddIn.ScreenTitleSkipAn

					field1 = StringTable.ReadString(787124)

				Case DictionaryAddIn.ScreenTitleSkipAo

					field1 = StringTable.ReadString(787124)

				Case DictionaryAddIn.ScreenTitleSkipAk

					field1 = StringTable.ReadString(787124)
					field2 = StringTable.ReadString(788336)
					field3 = StringTable.ReadString(788353)
					field4 = StringTable.ReadString(788372)
					field5 = StringTable.ReadString(788403)

				Case DictionaryAddIn.ScreenTitleSkipAj

					field1 = StringTable.ReadString(787124)
					field2 = StringTable.ReadString(788336)
					field3 = StringTable.ReadString(788353)
					field4 = StringTable.ReadString(788372)
					field5 = StringTable.ReadString(788403)

				Case DictionaryAddIn.ScreenTitleSkipAl

					field1 = StringTable.ReadString(788299)
					field2 = StringTable.ReadString(787124)
					field3 = StringTable.ReadString(788430)

				Case DictionaryAddIn.Choice56

					field1 = StringTable.ReadString(788441)
					field2 = StringTable.ReadString(787107)

				Case DictionaryAddIn.Choice57

					field1 = StringTable.ReadString(788458)
					field2 = StringTable.ReadString(788441)

			End Select

			' LastRunTime is refreshed before each database step, and its text is appended to
			' every audit log entry written below.
			DictionaryAddIn.LastRunTime = Now

			' Only the key at numericIndex is rewritten, and only when it is non-blank and
			' IsNumeric. Convert.ToInt32 rounds the Double from Val to the nearest even integer,
			' so "12.0" becomes "12", "2.5" becomes "2" and "3.5" becomes "4". A value outside the
			' Int32 range throws OverflowException, which the Catch turns into a False result and
			' an error message.
			If numericIndex = 1 And RTrim(key1) <> "" And IsNumeric(key1) Then
				key1 = Convert.ToInt32(Val(key1)).ToString
			End If
			If numericIndex = 2 And RTrim(key2) <> "" And IsNumeric(key2) Then
				key2 = Convert.ToInt32(Val(key2)).ToString
			End If
			If numericIndex = 3 And RTrim(key3) <> "" And IsNumeric(key3) Then
				key3 = Convert.ToInt32(Val(key3)).ToString
			End If
			If numericIndex = 4 And RTrim(key4) <> "" And IsNumeric(key4) Then
				key4 = Convert.ToInt32(Val(key4)).ToString
			End If
			If numericIndex = 5 And RTrim(key5) <> "" And IsNumeric(key5) Then
				key5 = Convert.ToInt32(Val(key5)).ToString
			End If
			If numericIndex = 6 And RTrim(key6) <> "" And IsNumeric(key6) Then
				key6 = Convert.ToInt32(Val(key6)).ToString
			End If

			' For MessageKey12, a zero or blank key5 means no write at all, yet the method reports
			' True and leaves the unsaved-changes indicators as they were.
			If screenTitle = DictionaryAddIn.MessageKey12 And Val(key5) = 0 Then

				SaveElasticData = True
				Exit Function

			End If

			' The table-listing query embeds the screen title after the same two removals and
			' RTrim used for tabName in the loop. Changing one without the other stops tables from
			' matching their tab pages.
			sql = StringTable.ReadString(826241) + IIf(useServer, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") + StringTable.ReadString(826368) + StringTable.ReadString(826421) + RTrim(Replace(Replace(screenTitle, StringTable.ReadString(108849), ""), StringTable.ReadString(108101), "")) + StringTable.ReadString(820037) + StringTable.ReadString(826466) + StringTable.ReadString(826499)

			tabsCommand.CommandType = CommandType.Text
			tabsCommand.CommandText = sql

			' This reader stays open until the listing is exhausted. The normal path, the
			' empty-key exit and the Catch each close it.
			tabsReader = tabsCommand.ExecuteReader

			If DictionaryAddIn.AuditEnabled = True Then
				DictionaryAddIn.WriteSessionLog(StringTable.ReadString(785863), StringTable.ReadString(828177), sql, StringTable.ReadString(785939) & DictionaryAddIn.LastRunTime.ToString.Trim)
			End If

			' Writes go through a third connection property, again apart from the one holding
			' tabsReader open.
			updateCommand.Connection = DictionaryAddIn.AuxConnection
			updateCommand.CommandType = CommandType.Text

			' One pass per listed table: find which mapped fields exist as columns, decide whether
			' to skip, then build and run one statement.
			Do While tabsReader.Read

				DictionaryAddIn.LastRunTime = Now

				' The flags are reset for each table because each table may carry a different
				' subset of the mapped columns.
				found1 = 0
				found2 = 0
				found3 = 0
				found4 = 0
				found5 = 0
				found6 = 0

				' The column query names the current table from the listing row, then appends each
				' non-empty field name between fixed delimiter strings. field1 is the only one
				' added without the leading list separator, and every case that sets any field
				' also sets field1.
				sql = StringTable.ReadString(820514) + IIf(useServer, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") + StringTable.ReadString(826553) + IIf(useServer, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") + StringTable.ReadString(820646) + tabsReader(StringTable.ReadString(786161)) + StringTable.ReadString(826622)
				If field1 <> "" Then
					sql = sql & StringTable.ReadString(18808) & field1 & StringTable.ReadString(18808)
				End If
				If field2 <> "" Then
					sql = sql & StringTable.ReadString(820809) & field2 & StringTable.ReadString(18808)
				End If
				If field3 <> "" Then
					sql = sql & StringTable.ReadString(820809) & field3 & StringTable.ReadString(18808)
				End If
				If field4 <> "" Then
					sql = sql & StringTable.ReadString(820809) & field4 & StringTable.ReadString(18808)
				End If
				If field5 <> "" Then
					sql = sql & StringTable.ReadString(820809) & field5 & StringTable.ReadString(18808)
				End If
				If field6 <> "" Then
					sql = sql & StringTable.ReadString(820809) & field6 & StringTable.ReadString(18808)
				End If

				sql = sql & StringTable.ReadString(12139)

				sql = Replace(sql, StringTable.ReadString(826657), StringTable.ReadString(826670))
				fieldsCommand.CommandText = sql

				fieldsReader = fieldsCommand.ExecuteReader
				' Each returned row carries one column name, which is compared with all six
				' fields. A name equal to several fields marks each of them found.
				Do While fieldsReader.Read
					If fieldsReader(StringTable.ReadString(791171)) = field1 Then
						found1 = -1
					End If

					If fieldsReader(StringTable.ReadString(791171)) = field2 Then
						found2 = -1
					End If

					If fieldsReader(StringTable.ReadString(791171)) = field3 Then
						found3 = -1
					End If

					If fieldsReader(StringTable.ReadString(791171)) = field4 Then
						found4 = -1
					End If

					If fieldsReader(StringTable.ReadString(791171)) = field5 Then
						found5 = -1
					End If

					If fieldsReader(StringTable.ReadString(791171)) = field6 Then
						found6 = -1
					End If

				Loop
				' The column reader is closed before any write because fieldsCommand runs again
				' for the next table.
				fieldsReader.Close()

				If DictionaryAddIn.AuditEnabled Then
					DictionaryAddIn.WriteSessionLog(StringTable.ReadString(788774), StringTable.ReadString(828177), sql, StringTable.ReadString(785939) & DictionaryAddIn.LastRunTime.ToString.Trim)
				End If

				' The tab name is the table name with the prefix, trimmed screen title and suffix
				' removed, and it must equal the name of a page in the tab control. Replace
				' removes every occurrence of that combined text, not only a leading one.
				tabName = Replace(CStr(tabsReader(StringTable.ReadString(786161))), StringTable.ReadString(786182) & RTrim(Replace(Replace(screenTitle, StringTable.ReadString(108849), ""), StringTable.ReadString(108101), "")) & StringTable.ReadString(113195), "")

				' And binds tighter than Or, so a disabled tab page skips the table on its own,
				' while a missing required key skips only tables that contain that key's column.
				' Example: requiredIndex 4 with found4 = -1 gives -1 And True = -1, so the table
				' is skipped. With found4 = 0 the table is still written, just without that
				' column.
				If keyMissing And (found1 And requiredIndex = 1 Or found2 And requiredIndex = 2 Or found3 And requiredIndex = 3 Or found4 And requiredIndex = 4 Or found5 And requiredIndex = 5 Or found6 And requiredIndex = 6) Or Not tabs.TabPages.Item(tabName).Enabled Then

					' Skipping does not stop the loop; the remaining tables are still processed,
					' and the method returns False after the loop.
					SaveElasticData = False
					tableSkipped = True

				Else

					DictionaryAddIn.LastRunTime = Now

					' The statement is built in three parts that must list the found fields in the
					' same order: a condition part of column-and-value pairs, a column list, and a
					' value list. A field appears only if it is non-empty and was found in this
					' table.
					sql = StringTable.ReadString(826679) + IIf(useServer, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") + StringTable.ReadString(820859) + tabsReader(StringTable.ReadString(786161)) + StringTable.ReadString(826736)

					' The opening text of the condition part is added only when at least one field
					' was found, because any -1 makes the Or result nonzero.
					If (found1 Or _
					 found2 Or _
					 found3 Or _
					 found4 Or _
					 found5 Or found6) <> 0 Then

						sql = sql & StringTable.ReadString(820903)
					End If

					If (field1 <> "" And found1) Then
						' Each key passes through EscapeSqlText so an embedded apostrophe stays
						' inside its literal. Column names come from the string table and are
						' inserted as they are.
						sql = sql & StringTable.ReadString(113198) & field1 & StringTable.ReadString(827063) & EscapeSqlText(key1) & StringTable.ReadString(18808)
					End If
					' A separator is written before a clause only if some earlier clause was
					' written and this one will be. Example: found1 = 0, found2 = -1, found3 = -1
					' gives no separator before clause 2; then (0 Or -1) And -1 = -1 adds one
					' before clause 3.
					If (found1 And found2) Then
						sql = sql & StringTable.ReadString(820940)
					End If
					If (field2 <> "" And found2) Then
						sql = sql & StringTable.ReadString(113198) & field2 & StringTable.ReadString(827063) & EscapeSqlText(key2) & StringTable.ReadString(18808)
					End If
					If ((found1 Or found2) And found3) Then
						sql = sql & StringTable.ReadString(820940)
					End If
					If (field3 <> "" And found3) Then
						sql = sql & StringTable.ReadString(113198) & field3 & StringTable.ReadString(827063) & EscapeSqlText(key3) & StringTable.ReadString(18808)
					End If
					If ((found1 Or found2 Or found3) And found4) Then
						sql = sql & StringTable.ReadString(820940)
					End If
					If (field4 <> "" And found4) Then
						sql = sql & StringTable.ReadString(113198) & field4 & StringTable.ReadString(827063) & EscapeSqlText(key4) & StringTable.ReadString(18808)
					End If
					If ((found1 Or found2 Or found3 Or found4) And found5) Then
						sql = sql & StringTable.ReadString(820940)
					End If
					If (field5 <> "" And found5) Then
						sql = sql & StringTable.ReadString(113198) & field5 & StringTable.ReadString(827063) & EscapeSqlText(key5) & StringTable.ReadString(18808)
					End If
					If ((found1 Or found2 Or found3 Or found4 Or found5) And found6) Then
						sql = sql & StringTable.ReadString(820940)
					End If
					If (field6 <> "" And found6) Then
						sql = sql & StringTable.ReadString(113198) & field6 & StringTable.ReadString(827063) & EscapeSqlText(key6) & StringTable.ReadString(18808)
					End If

					' The column list repeats the same found fields under the same separator rule,
					' so its nth entry lines up with the nth value appended after it.
					sql = sql + StringTable.ReadString(826771) + IIf(useServer, DictionaryAddIn.ServerName2 & StringTable.ReadString(96365), "") + StringTable.ReadString(820859) + tabsReader(StringTable.ReadString(786161)) + StringTable.ReadString(826800)
					If (field1 <> "" And found1) Then
						sql = sql & StringTable.ReadString(113198) & field1 & StringTable.ReadString(111929)
					End If
					If (found1 And found2) Then
						sql = sql & StringTable.ReadString(826807)
					End If
					If (field2 <> "" And found2) Then
						sql = sql & StringTable.ReadString(113198) & field2 & StringTable.ReadString(111929)
					End If
					If ((found1 Or found2) And found3) Then
						sql = sql & StringTable.ReadString(826807)
					End If
					If (field3 <> "" And found3) Then
						sql = sql & StringTable.ReadString(113198) & field3 & StringTable.ReadString(111929)
					End If
					If ((found1 Or found2 Or found3) And found4) Then
						sql = sql & StringTable.ReadString(826807)
					End If
					If (field4 <> "" And found4) Then
						sql = sql & StringTable.ReadString(113198) & field4 & StringTable.ReadString(111929)
					End If
					If ((found1 Or found2 Or found3 Or found4) And found5) Then
						sql = sql & StringTable.ReadString(826807)
					End If
					If (field5 <> "" And found5) Then
						sql = sql & StringTable.ReadString(113198) & field5 & StringTable.ReadString(111929)
					End If
					If ((found1 Or found2 Or found3 Or found4 Or found5) And found6) Then
						sql = sql & StringTable.ReadString(826807)
					End If
					If (field6 <> "" And found6) Then
						sql = sql & StringTable.ReadString(113198) & field6 & StringTable.ReadString(111929)
					End If

					' The value list escapes each key again, in the same field order as the column
					' list.
					sql = sql & StringTable.ReadString(826814)

					If (field1 <> "" And found1) Then
						sql = sql & StringTable.ReadString(826835) & EscapeSqlText(key1) & StringTable.ReadString(18808)
					End If
					If (found1 And found2) Then
						sql = sql & StringTable.ReadString(826807)
					End If
					If (field2 <> "" And found2) Then
						sql = sql & StringTable.ReadString(826835) & EscapeSqlText(key2) & StringTable.ReadString(18808)
					End If
					If ((found1 Or found2) And found3) Then
						sql = sql & StringTable.ReadString(826807)
					End If
					If (field3 <> "" And found3) Then
						sql = sql & StringTable.ReadString(826835) & EscapeSqlText(key3) & StringTable.ReadString(18808)
					End If
					If ((found1 Or found2 Or found3) And found4) Then
						sql = sql & StringTable.ReadString(826807)
					End If
					If (field4 <> "" And found4) Then
						sql = sql & StringTable.ReadString(826835) & EscapeSqlText(key4) & StringTable.ReadString(18808)
					End If
					If ((found1 Or found2 Or found3 Or found4) And found5) Then
						sql = sql & StringTable.ReadString(826807)
					End If
					If (field5 <> "" And found5) Then
						sql = sql & StringTable.ReadString(826835) & EscapeSqlText(key5) & StringTable.ReadString(18808)
					End If
					If ((found1 Or found2 Or found3 Or found4 Or found5) And found6) Then
						sql = sql & StringTable.ReadString(826807)
					End If
					If (field6 <> "" And found6) Then
						sql = sql & StringTable.ReadString(826835) & EscapeSqlText(key6) & StringTable.ReadString(18808)
					End If

					sql = sql & StringTable.ReadString(12139)

					' A found column with an empty key aborts the whole save with False. The check
					' runs after the statement is built and before it is executed, so this table
					' is not written. Statements already executed for earlier tables in this loop
					' remain in place. Each foundN And (keyN = "") uses the same -1 masks as
					' above.
					If found1 And key1 = "" Or
						   found2 And key2 = "" Or
						   found3 And key3 = "" Or
						   found4 And key4 = "" Or
						   found5 And key5 = "" Or
						   found6 And key6 = "" Then
						SaveElasticData = False
						' tabsReader must be closed on this exit; fieldsReader was already closed
						' after the column query.
						tabsReader.Close()
						Exit Function
					End If

					' ExecuteNonQuery runs on AuxConnection while tabsReader is still open on its
					' own connection.
					updateCommand.CommandText = sql
					Dim updatedRows As Integer = updateCommand.ExecuteNonQuery

					' When auditing is on, each executed statement is logged along with the last
					' run time.
					If DictionaryAddIn.AuditEnabled = True Then DictionaryAddIn.WriteSessionLog(StringTable.ReadString(826879), StringTable.ReadString(828177), sql, StringTable.ReadString(785939) & DictionaryAddIn.LastRunTime.ToString.Trim)

					DictionaryAddIn.LastRunTime = Now

					If retryUpdate Then
						updateCommand.CommandText = sql

						Dim attemptsLeft As Int32 = 6
						Dim done As Boolean = False

						While attemptsLeft > 0 AndAlso Not done
							Try
								Dim retriedRows As Integer = updateCommand.ExecuteNonQuery

								If DictionaryAddIn.AuditEnabled = True Then
									DictionaryAddIn.WriteSessionLog(StringTable.ReadString(828202), StringTable.ReadString(828177), sql, StringTable.ReadString(785939) & DictionaryAddIn.LastRunTime.ToString.Trim)
									DictionaryAddIn.WriteSessionLog(StringTable.ReadString(828275), StringTable.ReadString(828177), auditSql, StringTable.ReadString(785939) & DictionaryAddIn.LastRunTime.ToString.Trim)
								End If

								updateCommand.Parameters.Clear()

								done = True
							Catch exSql As SqlClient.SqlException
								If Not exSql.Number = -2 And Not exSql.Number = 701 And Not exSql.Number = 1204 And Not exSql.Number = 1222 And Not exSql.Number = 1205 And Not exSql.Number = 8645 Then
									For i As Integer = 0 To exSql.Errors.Count - 1
										sqlErrors = sqlErrors & StringTable.ReadString(827483) & i.ToString() & StringTable.ReadString(827498) & exSql.Errors(i).Message & StringTable.ReadString(827521) & CStr(exSql.Errors(i).Number) & StringTable.ReadString(827554) & CStr(exSql.Errors(i).LineNumber) & StringTable.ReadString(827583) & exSql.Errors(i).Source & StringTable.ReadString(827604) & exSql.Errors(i).Procedure & StringTable.ReadString(16995)
									Next

									Throw
								End If

								elasticForm.lElasticStatus.Text = StringTable.ReadString(827682)

								If DictionaryAddIn.IsStopping = False Then
									elasticForm.tmrBlink.Enabled = True
								End If

								System.Windows.Forms.Application.DoEvents()
								Threading.Thread.Sleep(500)
								attemptsLeft -= 1
								If attemptsLeft <= 0 Then Throw
							End Try
						End While

						elasticForm.lElasticStatus.Text = ""
						elasticForm.tmrBlink.Enabled = False
					End If

				End If

			Loop

			' Reached once the listing is exhausted; closing frees that connection for the next
			' call.
			tabsReader.Close()

			' Any skipped table makes the overall result False and leaves the unsaved-changes flag
			' and indicators untouched.
			If tableSkipped Then
				SaveElasticData = False
				Exit Function
			End If

			' This is reached only after every table row was handled and none was skipped. The changed flag and both
			' indicators are cleared only here.
			SaveElasticData = True

			elasticForm.HasUnsavedChanges = False
			elasticForm.lblChanged.Visible = False
			elasticForm.pChanged.Visible = False


		Catch ex As Exception

			' Any exception from the steps above ends here with False, including overflow from key
			' normalization or a database error.
			SaveElasticData = False

			' Either reader may still be open, depending on where the failure happened. Both are
			' closed so their connections can run commands on the next call.
			If fieldsReader IsNot Nothing AndAlso Not fieldsReader.IsClosed Then fieldsReader.Close()
			If tabsReader IsNot Nothing AndAlso Not tabsReader.IsClosed Then tabsReader.Close()

			' TopMost is dropped while the message box is shown and set True again afterwards,
			' whatever its earlier value.
			CType(elasticForm, Form).TopMost = False

			' An error whose message contains this text gets its own message and clears
			' HasUnsavedChanges, so the form stops reporting unsaved changes. Any other error leaves the
			' flag set.
			If ex.Message.ToLower.Contains(StringTable.ReadString(827748)) = False Then
				' The exception text is lowercased before the Contains test, so the stored match
				' text must be lowercase for the second branch to be chosen. This first message
				' shows ex.Message followed by any collected SQL error details.
				Dim answer As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(828348) & ex.Message & StringTable.ReadString(814268) & sqlErrors, _
					StringTable.ReadString(828415), 0, vbCritical, "", Nothing, StringTable.ReadString(12546))
			Else
				Dim answer As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(828442) & sqlErrors,
					StringTable.ReadString(828415), 0, vbCritical, "", Nothing, StringTable.ReadString(12546))
				elasticForm.HasUnsavedChanges = False
			End If


			' Every failure is logged with the screen title and sql, which holds whichever
			' statement was built last before the exception.
			DictionaryAddIn.WriteSessionLog(StringTable.ReadString(828610), screenTitle, sql, ex.Message)

			CType(elasticForm, Form).TopMost = True

			' The result is already False; leaving here bypasses the success path that clears the
			' change indicators.
			Exit Function

		End Try

	End Function

	''' <summary>
	''' Doubles every single quote so the value can sit inside a single-quoted SQL literal: it's
	''' becomes it''s. Nothing is returned unchanged, and concatenating Nothing into the statement
	''' adds no text.
	''' </summary>
	Private Shared Function EscapeSqlText(value As String) As String
		If value Is Nothing Then Return value
		Return value.Replace("'", "''")
	End Function


End Class
End Namespace
