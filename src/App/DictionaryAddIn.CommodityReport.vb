' Builds a text report of commodity items from two SQL queries, which are assembled from
' string-table fragments and the server name. Each item's stored settings are checked against the
' current site, its commodity value, its due and start-ship dates and a per-item limit. Problems
' build up as message text, date notes go into a separate buffer, and a passing item is either
' saved through SaveDocument or handed to LookupHandlers.ApplySettings. Shared flags FlagBit0 to
' FlagBit14 and IsProcessing are set from company, database and site before any query runs, and
' afterwards decide whether date notes are dropped and whether Initialized becomes True. A
' non-empty result is written through WriteSessionLog, while an empty one clears HasErrors.
Imports Microsoft.Dexterity.Applications

Namespace App
Partial Friend Class DictionaryAddIn
    Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

    ''' <summary>
    ''' Returns the accumulated message text, which is empty when nothing was reported. An exception
    ''' outside the inner Try is shown and returned with a prefix. The inner Try covers the queries
    ''' and the row loop, so a failure there still reaches the flag checks and logging below with
    ''' the text built so far.
    ''' </summary>
    Public Shared Function BuildReport() As String
        Try
            Dim ls_Commodity As String = ""
            Dim ls_Material As String = ""
            Dim ls_commodities As String = ""
            Dim ls_messages As String = ""
            ' Compteur is the per-item limit compared with CurrentUser. It keeps the previous
            ' item's value when an item's raw data lacks the settings section, and becomes 5 when
            ' the stored value is not numeric.
            Dim Compteur As Integer = 1
            Dim ld_Today As Date = BaseDate
            Dim ls_StartShipDate As String
            Dim ls_Frequency As String
            Dim cmd As New SqlClient.SqlCommand
            Dim cmd2 As New SqlClient.SqlCommand
            Dim sqlReader As SqlClient.SqlDataReader = Nothing
            Dim lastdeliveryday As Integer = 0

            Dim h_itemNumber As New AddInSettings

            Dim ls_sqlstat As String = ""
            Dim ll_RecordFound As Boolean = False
            ' Set when the second query returns no rows, or when a start-ship date falls after
            ' BaseDate minus 2 days and no later than BaseDate plus 10 days. Together with
            ' ll_RecordFound it enables the block after the loop.
            Dim ll_RecordAfterLastDold As Boolean = False
            Dim ls_dateRetour As String = ""
            Dim ld_dateRetour As Date
            ' Once any item goes through the SaveDocument branch this stays True, and every loop
            ' message is discarded after the loop.
            Dim ll_RetourAvant As Boolean = False
            Dim ls_sitename As String = Dynamics.Globals.SiteName.Value.ToString().Trim
            Try
                ls_Material = ""
                ' The default start-ship date is set here and reset per checked item. After the
                ' loop the variable holds whatever the last processed item left, and the final
                ' check compares it with this same default.
                ls_StartShipDate = StringTable.ReadString(95361)
                ls_Frequency = ""
                ' All flags are cleared first, so the company and site tests below start from a
                ' known state.
                FlagBit0 = False
                FlagBit1 = False
                FlagBit2 = False
                FlagBit3 = False
                FlagBit4 = False
                FlagBit5 = False
                FlagBit8 = False
                FlagBit7 = False
                FlagBit10 = False
                FlagBit9 = False
                FlagBit6 = False
                FlagBit11 = False
                FlagBit12 = False
                FlagBit13 = False
                FlagBit14 = False

                ' CompanyId -1 with a matching database or company name turns processing off. If
                ' the lookup also returns the expected value, ExceptionsEnabled is set; it is
                ' never cleared in this method.
                If (CompanyId = -1 And (DatabaseName = StringTable.ReadString(39371) Or Dynamics.Globals.CompanyName.Value.Trim = StringTable.ReadString(95382))) Then

                    IsProcessing = False
                    If (LookupHandlers.LookupValue2(StringTable.ReadString(95411), StringTable.ReadString(90061), "", StringTable.ReadString(90086), False, False) = StringTable.ReadString(39355)) Then
                        'EXCEPTIONS
                        ExceptionsEnabled = True
                    End If


                End If
                ' FlagBit5 was cleared above and nothing in this method sets it before this test.
                If (FlagBit5 = False) Then
                    IsProcessing = False
                End If

                ' This is the same test as above, except that DatabaseName is upper-cased and
                ' trimmed first, so a name differing only in case or padding matches here but not
                ' earlier. A match raises seven flags.
                If (CompanyId = -1 And (DatabaseName.ToString.ToUpper.Trim = StringTable.ReadString(39371) Or Dynamics.Globals.CompanyName.Value.Trim = StringTable.ReadString(95382))) Then
                    IsProcessing = False

                    FlagBit0 = True
                    FlagBit1 = True
                    FlagBit2 = True
                    FlagBit3 = True
                    FlagBit4 = True
                    FlagBit9 = True
                    FlagBit13 = True
                End If

                ' A site match raises the same seven flags plus FlagBit11 and FlagBit14, and
                ' clears FlagBit7.
                If (CompanyId = -1 And Dynamics.Globals.SiteName.Value.Trim = StringTable.ReadString(95432)) Then
                    IsProcessing = False

                    FlagBit0 = True
                    FlagBit1 = True
                    FlagBit2 = True
                    FlagBit3 = True
                    FlagBit4 = True
                    FlagBit9 = True
                    FlagBit13 = True
                    FlagBit11 = True
                    FlagBit7 = False
                    FlagBit14 = True
                    FlagBit10 = False
                    ShippingCheckEnabled = False
                End If
                ' Whatever the branches above set, FlagBit10 and ShippingCheckEnabled are False on
                ' every path from here on.
                FlagBit10 = False
                ShippingCheckEnabled = False

                ' The commands below run on Connection, so the connection check comes first.
                EnsureConnected(False)


                cmd = New SqlClient.SqlCommand
                cmd.CommandType = CommandType.Text
                cmd.Connection = Connection

                ' The trimmed ServerName2 sits between fragments three times. The second query
                ' uses the same prefix and differs only in its tail.
                ls_sqlstat = StringTable.ReadString(92960) & ServerName2.Trim() & StringTable.ReadString(93013) & ServerName2.Trim() & StringTable.ReadString(93082) & ServerName2.Trim() & StringTable.ReadString(95455)

                ls_sqlstat = ls_sqlstat + StringTable.ReadString(95605)
                cmd.CommandText = ls_sqlstat
                cmd.CommandTimeout = 60
                cmd.Connection = Connection

                sqlReader = cmd.ExecuteReader


                ' Only the first column of the first row is read. ll_RecordFound is True only when
                ' that value equals the string-table value, and stays False when no row comes
                ' back.
                If (sqlReader.Read) Then
                    ll_RecordFound = IIf(sqlReader(0) = StringTable.ReadString(10623), True, False)
                End If
                sqlReader.Close()
                cmd.Dispose()

                ' The second query's tail depends on the first check. Both variants end with the
                ' untrimmed ServerName2 and the same closing fragment.
                If ll_RecordFound Then
                    ls_sqlstat = StringTable.ReadString(92960) & ServerName2.Trim() & StringTable.ReadString(93013) & ServerName2.Trim() & StringTable.ReadString(93082) & ServerName2.Trim() & StringTable.ReadString(95670)
                    ls_sqlstat = ls_sqlstat + StringTable.ReadString(95832) & ServerName2 & StringTable.ReadString(95939)
                Else
                    ls_sqlstat = StringTable.ReadString(92960) & ServerName2.Trim() & StringTable.ReadString(93013) & ServerName2.Trim() & StringTable.ReadString(93082) & ServerName2.Trim() & StringTable.ReadString(95670)
                    ls_sqlstat = ls_sqlstat + StringTable.ReadString(96081) & ServerName2 & StringTable.ReadString(95939)
                End If

                cmd.CommandText = ls_sqlstat
                cmd.CommandTimeout = 60
                cmd.Connection = Connection

                sqlReader = cmd.ExecuteReader

                ' An empty result sets ll_RecordAfterLastDold. With ll_RecordFound, the block
                ' after the loop then runs with the default start-ship date.
                If (sqlReader.HasRows = False) Then
                    ll_RecordAfterLastDold = True
                End If
                Dim totalitem As Integer = 0
                While (sqlReader.Read())

                    ' Rows with a blank item column are skipped and do not advance totalitem, the
                    ' position number quoted in messages.
                    If sqlReader(StringTable.ReadString(96164)).ToString.Trim <> "" Then
                        totalitem = totalitem + 1
                        h_itemNumber = Nothing
                        ' Each row gets a new settings object, so nothing on h_itemNumber carries
                        ' over between rows. The local strings and Compteur do carry over unless
                        ' they are reset below.
                        h_itemNumber = CreateDefaultSettings()

                        h_itemNumber.Kind = RecordKind.Commodity
                        h_itemNumber.ItemNumber = sqlReader(StringTable.ReadString(96164)).ToString.Trim

                        If h_itemNumber.Exists Then

                            ' Items whose stored material value contains the marker are passed
                            ' over without any message. For every other item, material, frequency
                            ' and start date are reset so they come only from this item.
                            If h_itemNumber.GetValue(StringTable.ReadString(96187), StringTable.ReadString(96206)).ToString.Contains(StringTable.ReadString(96209)) = False Then
                                ls_Material = ""
                                ls_StartShipDate = StringTable.ReadString(95361)
                                ls_Frequency = ""
                                ' IndexOf greater than 0 treats a section marker at position 0
                                ' like a missing one. In both cases ls_commodities and Compteur
                                ' keep their previous values.
                                If h_itemNumber.RawData.IndexOf(StringTable.ReadString(96206)) > 0 Then
                                    ls_commodities = h_itemNumber.GetValue(StringTable.ReadString(96220), StringTable.ReadString(96206))
                                    ls_Material = h_itemNumber.GetValue(StringTable.ReadString(96187), StringTable.ReadString(96206))
                                    ls_StartShipDate = h_itemNumber.GetValue(StringTable.ReadString(96239), StringTable.ReadString(96206))
                                    ls_Frequency = h_itemNumber.GetValue(StringTable.ReadString(96268), StringTable.ReadString(96206))
                                    If IsNumeric(h_itemNumber.GetValue(StringTable.ReadString(96291), StringTable.ReadString(96206))) = True Then
                                        Compteur = h_itemNumber.GetValue(StringTable.ReadString(96291), StringTable.ReadString(96206))
                                    Else
                                        Compteur = 5
                                    End If
                                    ' One frequency with no start date gets a string-table default
                                    ' instead of falling back to the due date below.
                                    If ls_Frequency = StringTable.ReadString(96302) And ls_StartShipDate = "" Then
                                        ' Pas de date de début de livraison
                                        ls_StartShipDate = StringTable.ReadString(96321)
                                    End If

                                End If

                                ' A mismatch needs a non-blank site and material, a site other
                                ' than the excluded value, and a difference after both are
                                ' upper-cased, trimmed and stripped of three substrings. A
                                ' mismatch adds a message and skips every other check for this
                                ' item.
                                If ls_sitename.ToUpper.Trim <> "" And ls_Material.ToUpper.Trim <> "" And ls_sitename.ToUpper.Trim <> StringTable.ReadString(96342) And ls_sitename.ToUpper.Trim.Replace(StringTable.ReadString(18808), "").Replace(StringTable.ReadString(96365), "").Replace(StringTable.ReadString(96368), "") <> ls_Material.ToUpper.Trim.Replace(StringTable.ReadString(18808), "").Replace(StringTable.ReadString(96365), "").Replace(StringTable.ReadString(96368), "") Then

                                    ls_messages = ls_messages & StringTable.ReadString(96371) & ls_sitename & StringTable.ReadString(96448) & ls_Material

                                Else

                                    ' ls_Commodity is the ReadScalar result plus a suffix, and a
                                    ' suffix is also appended to the item's list. The Substring
                                    ' calls below need at least 4 and 6 characters; a shorter
                                    ' string throws into the inner Catch, and that ends the
                                    ' remaining rows.
                                    ls_Commodity = LookupHandlers.ReadScalar() & StringTable.ReadString(96495)
                                    ls_commodities = ls_commodities & StringTable.ReadString(96500)

                                    ' Commodity tests run only for frequencies outside three
                                    ' values and for a site other than the excluded one. Items
                                    ' that are not tested still reach the date checks.
                                    If ls_Frequency <> StringTable.ReadString(96521) And ls_Frequency <> StringTable.ReadString(96542) And ls_Frequency <> StringTable.ReadString(96553) And ls_sitename.ToUpper.Trim <> StringTable.ReadString(96342) Then

                                        ' The first test compares fixed-length prefixes. Each
                                        ' later test flags a marker that appears in ls_Commodity
                                        ' but not in the item's list, and a blank list is shown as
                                        ' a placeholder. The first failing test adds one message
                                        ' and jumps to NextObject, which skips the date checks.
                                        If ls_Commodity.Substring(0, 4) = StringTable.ReadString(96578) And ls_commodities.Substring(0, 6) <> StringTable.ReadString(96587) Then

                                            ls_messages = ls_messages & StringTable.ReadString(96600) & ls_Commodity & StringTable.ReadString(96448) & IIf(ls_commodities.Trim = "", StringTable.ReadString(96689), ls_commodities)
                                            GoTo NextObject

                                        ElseIf ls_Commodity.Contains(StringTable.ReadString(96696)) = True And ls_commodities.Contains(StringTable.ReadString(96696)) = False Then
                                            ls_messages = ls_messages & StringTable.ReadString(96705) & totalitem.ToString.Trim & StringTable.ReadString(96738) & ls_Commodity & StringTable.ReadString(96448) & IIf(ls_commodities.Trim = "", StringTable.ReadString(96689), ls_commodities)
                                            GoTo NextObject

                                        ElseIf ls_Commodity.Contains(StringTable.ReadString(96799)) = True And ls_commodities.Contains(StringTable.ReadString(96799)) = False Then
                                            ls_messages = ls_messages & StringTable.ReadString(96705) & totalitem.ToString.Trim & StringTable.ReadString(96738) & ls_Commodity & StringTable.ReadString(96448) & IIf(ls_commodities.Trim = "", StringTable.ReadString(96689), ls_commodities)
                                            GoTo NextObject

                                        ElseIf ls_Commodity.Contains(StringTable.ReadString(96808)) = True And ls_commodities.Contains(StringTable.ReadString(96808)) = False Then
                                            ls_messages = ls_messages & StringTable.ReadString(96705) & totalitem.ToString.Trim & StringTable.ReadString(96738) & ls_Commodity & StringTable.ReadString(96448) & IIf(ls_commodities.Trim = "", StringTable.ReadString(96689), ls_commodities)
                                            GoTo NextObject

                                        ElseIf ls_Commodity.Contains(StringTable.ReadString(96817)) = True And ls_commodities.Contains(StringTable.ReadString(96817)) = False Then
                                            ls_messages = ls_messages & StringTable.ReadString(96705) & totalitem.ToString.Trim & StringTable.ReadString(96738) & ls_Commodity & StringTable.ReadString(96448) & IIf(ls_commodities.Trim = "", StringTable.ReadString(96689), ls_commodities)
                                            GoTo NextObject

                                        ElseIf ls_Commodity.Contains(StringTable.ReadString(96826)) = True And ls_commodities.Contains(StringTable.ReadString(96826)) = False Then
                                            ls_messages = ls_messages & StringTable.ReadString(96705) & totalitem.ToString.Trim & StringTable.ReadString(96738) & ls_Commodity & StringTable.ReadString(96448) & IIf(ls_commodities.Trim = "", StringTable.ReadString(96689), ls_commodities)
                                            GoTo NextObject

                                        ElseIf ls_Commodity.Contains(StringTable.ReadString(96835)) = True And ls_commodities.Contains(StringTable.ReadString(96835)) = False Then
                                            ls_messages = ls_messages & StringTable.ReadString(96705) & totalitem.ToString.Trim & StringTable.ReadString(96738) & ls_Commodity & StringTable.ReadString(96448) & IIf(ls_commodities.Trim = "", StringTable.ReadString(96689), ls_commodities)
                                            GoTo NextObject

                                        ElseIf ls_Commodity.Contains(StringTable.ReadString(96844)) = True And ls_commodities.Contains(StringTable.ReadString(96844)) = False Then
                                            ls_messages = ls_messages & StringTable.ReadString(96705) & totalitem.ToString.Trim & StringTable.ReadString(96738) & ls_Commodity & StringTable.ReadString(96448) & IIf(ls_commodities.Trim = "", StringTable.ReadString(96689), ls_commodities)
                                            GoTo NextObject

                                        ElseIf ls_Commodity.Contains(StringTable.ReadString(96853)) = True And ls_commodities.Contains(StringTable.ReadString(96853)) = False Then
                                            ls_messages = ls_messages & StringTable.ReadString(96705) & totalitem.ToString.Trim & StringTable.ReadString(96738) & ls_Commodity & StringTable.ReadString(96448) & IIf(ls_commodities.Trim = "", StringTable.ReadString(96689), ls_commodities)
                                            GoTo NextObject
                                        Else

                                            ' This branch is reached only when all nine tests
                                            ' passed. The item is saved only if its status is None
                                            ' and its subscription is inactive.
                                            If h_itemNumber.Status = RecordStatus.None Then
                                                If Not LookupHandlers.IsSubscriptionActive(h_itemNumber) Then
                                                    ' And binds tighter than Or, so each line is one
                                                    ' marker found in both strings, and any single
                                                    ' shared marker is enough. The save clears the
                                                    ' messages and sets ll_RetourAvant whatever
                                                    ' SaveDocument returns.
                                                    If ls_Commodity.Contains(StringTable.ReadString(96696)) = True And ls_commodities.Contains(StringTable.ReadString(96696)) = True Or
                                                        ls_Commodity.Contains(StringTable.ReadString(96799)) = True And ls_commodities.Contains(StringTable.ReadString(96799)) = True Or
                                                        ls_Commodity.Contains(StringTable.ReadString(96808)) = True And ls_commodities.Contains(StringTable.ReadString(96808)) = True Or
                                                        ls_Commodity.Contains(StringTable.ReadString(96817)) = True And ls_commodities.Contains(StringTable.ReadString(96817)) = True Or
                                                        ls_Commodity.Contains(StringTable.ReadString(96826)) = True And ls_commodities.Contains(StringTable.ReadString(96826)) = True Or
                                                        ls_Commodity.Contains(StringTable.ReadString(96835)) = True And ls_commodities.Contains(StringTable.ReadString(96835)) = True Or
                                                        ls_Commodity.Contains(StringTable.ReadString(96844)) = True And ls_commodities.Contains(StringTable.ReadString(96844)) = True Or
                                                        ls_Commodity.Contains(StringTable.ReadString(96853)) = True And ls_commodities.Contains(StringTable.ReadString(96853)) = True Then
                                                        ll_RetourAvant = True
                                                        ls_messages = ""
                                                        If SaveDocument(h_itemNumber.ItemNumber, "", "", "", "", "", "", "", "", "", "", "", "") = True Then
                                                            ll_RetourAvant = True
                                                            ls_messages = ""

                                                        End If


                                                    End If
                                                End If
                                            End If

                                        End If
                                    End If

                                    ' A blank start date falls back to the due date, converted to
                                    ' text, so the IsDate test below then passes.
                                    If ls_StartShipDate.Trim = "" Then
                                        ls_StartShipDate = h_itemNumber.DueDate
                                    End If

                                    ' ld_dateRetour takes the earlier of the due date and the
                                    ' start date. An invalid start date leaves it as the previous
                                    ' item set it.
                                    If IsDate(ls_StartShipDate) Then
                                        If (h_itemNumber.DueDate < CDate(ls_StartShipDate)) Then
                                            ld_dateRetour = h_itemNumber.DueDate
                                        Else
                                            ld_dateRetour = CDate(ls_StartShipDate)
                                        End If

                                    End If

                                    ' The cutoff is BaseDate, or BaseDate plus 7 days for one
                                    ' frequency. A due date before the cutoff adds a note only if
                                    ' it is under 14 days old. With the 7-day frequency, a due
                                    ' date of BaseDate plus 3 is noted, while BaseDate minus 20
                                    ' passes silently. Both skip the limit check and
                                    ' ApplySettings.
                                    If (h_itemNumber.DueDate < BaseDate.AddDays(IIf(ls_Frequency = StringTable.ReadString(96553), 7, 0))) Then

                                        If (h_itemNumber.DueDate > BaseDate.AddDays(-14)) Then
                                            ls_dateRetour = ls_dateRetour & StringTable.ReadString(96860) & totalitem.ToString.Trim & StringTable.ReadString(96903) & h_itemNumber.DueDate.ToShortDateString & StringTable.ReadString(96932)

                                        End If
                                    Else
                                        ' A due date at or past the cutoff continues. The start
                                        ' date is pulled back to the due date when the due date is
                                        ' earlier.
                                        If IsDate(ls_StartShipDate) Then
                                            If (h_itemNumber.DueDate < CDate(ls_StartShipDate)) Then
                                                ls_StartShipDate = h_itemNumber.DueDate.ToShortDateString
                                            End If


                                            ' For example, BaseDate plus 3 sets the flag, while
                                            ' exactly BaseDate minus 2 does not.
                                            If (CDate(ls_StartShipDate) > BaseDate.AddDays(-2)) And (CDate(ls_StartShipDate) <= BaseDate.AddDays(10)) Then
                                                ll_RecordAfterLastDold = True

                                            End If

                                            ' A start date before the cutoff ends the item here,
                                            ' after the flag above may already be set. With the
                                            ' 7-day frequency, BaseDate plus 5 stops here and
                                            ' BaseDate plus 8 reaches the limit check.
                                            If (CDate(ls_StartShipDate) < BaseDate.AddDays(IIf(ls_Frequency = StringTable.ReadString(96553), 7, 0))) Then
                                                GoTo NextObject
                                            End If
                                        End If
                                        ' A CurrentUser above the item's limit adds a message with
                                        ' both numbers. For example, 6 against a non-numeric
                                        ' stored limit, which became 5, is reported. Otherwise the
                                        ' settings are applied, unless ls_Material is Nothing.
                                        If (CurrentUser > Compteur) Then
                                            ls_messages = ls_messages & StringTable.ReadString(96705) & totalitem.ToString.Trim & StringTable.ReadString(97029) & CurrentUser.ToString & StringTable.ReadString(97070) & Compteur.ToString
                                        ElseIf ls_Material Is Nothing Then

                                            ls_messages = ls_messages & StringTable.ReadString(97109)
                                            ' Assigning the function name sets the return value
                                            ' without leaving. The loop continues, and the final
                                            ' assignment replaces this value.
                                            BuildReport = ls_messages
                                        Else

                                            LookupHandlers.ApplySettings(h_itemNumber)

                                        End If

                                    End If
                                End If
                            End If
                        End If

' Every GoTo NextObject lands here. The current row ends, and flags and accumulated text stay as
' they are.
NextObject:
                    End If
                End While
                sqlReader.Close()

                ' A saved item discards every loop message, even those added after the save. Date
                ' notes survive because they are kept in ls_dateRetour.
                If ll_RetourAvant = True Then
                    ls_messages = ""
                End If
                ' This runs when the first check matched and either the second query was empty or
                ' a start date fell in the near window. The start date and frequency used here
                ' come from the last item that set them.
                If (ll_RecordFound = True And ll_RecordAfterLastDold = True) Then

                    If LookupHandlers.FetchLicense() = StringTable.ReadString(97214) Then

                        ' A matching license value calls PurgeStalePages with 0; otherwise a note
                        ' is added only under admin bypass or debug mode. VB And evaluates every
                        ' operand, so CDate runs even when the start date still holds its default,
                        ' and a non-date value throws into the inner Catch.
                        PurgeStalePages(0)
                    ElseIf (CDate(ls_StartShipDate) < BaseDate.AddDays(IIf(ls_Frequency = StringTable.ReadString(96553), 7, 0))) And (IsAdminBypass Or IsDebugMode) And ls_StartShipDate <> StringTable.ReadString(95361) Then
                        ' Veut positionner la rue de livraison dans l'ordre de production

                        ls_dateRetour = ls_dateRetour & StringTable.ReadString(97253) & CDate(ls_StartShipDate).ToShortDateString & StringTable.ReadString(97302)
                    End If
                End If
                ' This call runs only when nothing above threw.
                PurgeStalePages(3)

            Catch ex As Exception
                ' A failure inside the loop is shown and the open reader closed. Execution then
                ' continues with partial text.
                MessageBox.Show(ex.Message, StringTable.ReadString(97397))
                If sqlReader IsNot Nothing AndAlso Not sqlReader.IsClosed Then
                    sqlReader.Close()
                End If
            End Try


            ' Any raised flag except FlagBit5 and FlagBit10 discards the date notes and clears
            ' FlagBit5, so in those setups only problem messages are returned.
            If (FlagBit0 Or
                FlagBit1 Or
                FlagBit2 Or
                FlagBit3 Or
                FlagBit4 Or
                FlagBit8 Or
                FlagBit7 Or
                FlagBit9 Or
                FlagBit6 Or
                FlagBit11 Or
                FlagBit12 Or
                FlagBit13 Or
                FlagBit14) Then
                ls_dateRetour = ""
                FlagBit5 = False
            End If

            ls_messages = ls_messages & ls_dateRetour

            ' Initialized becomes True only for an empty report with at least one flag raised, now
            ' counting FlagBit5. A non-empty report is logged and leaves HasErrors unchanged.
            Initialized = False
            If ls_messages.Trim = "" Then
                If (FlagBit0 Or
                    FlagBit1 Or
                    FlagBit2 Or
                    FlagBit3 Or
                    FlagBit5 Or
                    FlagBit4 Or
                    FlagBit8 Or
                    FlagBit7 Or
                    FlagBit9 Or
                    FlagBit6 Or
                    FlagBit11 Or
                    FlagBit12 Or
                    FlagBit13 Or
                    FlagBit14) Then
                    Initialized = True
                End If
                HasErrors = False
            Else

                WriteSessionLog(StringTable.ReadString(97438), StringTable.ReadString(94712), "", ls_messages)
            End If
            BuildReport = ls_messages
        Catch ex As Exception
            MessageBox.Show(ex.Message, StringTable.ReadString(97471))
            ' On this path the caller always gets non-empty text that starts with the string-table
            ' prefix.
            Return StringTable.ReadString(97512) & ex.Message
        End Try

    End Function
End Class
End Namespace
