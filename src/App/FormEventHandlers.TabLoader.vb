' Builds the tab pages of an elastic form from rows that a SQL query returns, using the form's
' screen title as the key for every choice. The steps run in a fixed order. First, an optional
' query on the auxiliary connection decides whether the validate control is shown. Next, the main
' query text is assembled from string-table pieces, with optional clauses whose inclusion depends
' on lookups and on the title. Then each result row is recorded in the parent form's lists, turned
' into a tab page, wired to Selecting handlers, and handed to one builder chosen by the row's type
' and name columns. Timing text is appended to DictionaryAddIn.LogText throughout, and any
' exception closes the reader and may be reported in a message box.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Namespace App
    Partial Friend Class FormEventHandlers

        ''' <summary>
        ''' Fills the form's tab control, replacing any pages already present, and appends one entry
        ''' per row to the parent form's SQLObjectName, SQLObjectType, SQLObjectKeys and ElasticName
        ''' lists, which this method never clears. A Nothing form makes the call do nothing.
        ''' Failures inside the Try block are swallowed after an optional message box, so callers
        ''' get no exception back.
        ''' </summary>
        Public Shared Sub LoadTabs(ByVal frm As daltaDex.frmElastic)
            ' Runs only the optional existence query, on the auxiliary connection.
            Dim mySQLCommand As New SqlCommand
            ' Runs the main tab query on the main connection; its reader stays open for the whole
            ' row loop.
            Dim mySQLCommand2 As New SqlCommand
            Dim mSQLReader As SqlDataReader = Nothing
            Dim myName As String
            ' Passed to BuildFieldControls; by the time it is passed, it is always true for one
            ' field-row type and false for the other.
            Dim osystableLoaded As Boolean
            Dim strsel As String
            ' True only for the main screen title; it switches on the server-name prefixes in the
            ' query and is copied to the parent form's InSystemDB.
            Dim bInSystemDB As Boolean = False

            ' With no form there is nothing to load, so the whole body is skipped silently.
            If Not frm Is Nothing Then
                ' Every later decision (query clauses, GPTable values, tab-name stripping) is
                ' keyed on this title string.
                Dim osysTable As String = frm.pScreenTitle
                ' The tab control is found by key in the form's Controls; if it is missing or of
                ' another type, the first use of otabControl inside the Try fails and is handled
                ' by the Catch.
                Dim otabControl As TabControl = CType(frm.Controls(StringTable.ReadString(783426)), TabControl)

                ' Assignment rather than append, so each call starts a fresh timing log that the
                ' later steps extend.
                DictionaryAddIn.LogText = StringTable.ReadString(783453) + Now.ToString
                ' Must run before Connection is read for mySQLCommand2 below, so that the command
                ' is bound to the current connection object.
                DictionaryAddIn.EnsureConnected(False)

                ' Start with the flag cleared; only field rows of the two field types change it.
                osystableLoaded = False
                If osysTable = DictionaryAddIn.ScreenTitleMain Then
                    bInSystemDB = True
                End If

                mySQLCommand2.Connection = DictionaryAddIn.Connection
                ' Pumps pending window messages so the form can repaint before the queries block
                ' the UI thread.
                System.Windows.Forms.Application.DoEvents()

                DictionaryAddIn.LogText = DictionaryAddIn.LogText + StringTable.ReadString(783466) + Now.ToString

                Try
                    ' The validate control is only ever made visible here, never hidden, so its
                    ' earlier visibility stands when the feature is disabled or no row comes back.
                    If DictionaryAddIn.IsEnabled Then
                        mySQLCommand.Connection = DictionaryAddIn.AuxConnection
                        mySQLCommand.CommandType = CommandType.Text
                        ' The translated screen title is spliced between two fixed pieces of query
                        ' text, so the result set depends on that translation.
                        mySQLCommand.CommandText = StringTable.ReadString(783493) & LookupHandlers.Translate(osysTable) & StringTable.ReadString(783863)
                        Dim reader2 As SqlDataReader = mySQLCommand.ExecuteReader()

                        ' Only the presence of a first row matters; no column is read.
                        If reader2.Read() Then
                            frm.pValidate.Visible = True
                        End If
                        ' Closed before the main query runs, so the two readers are never open on
                        ' the auxiliary connection at the same time.
                        reader2.Close()
                    End If

                    ' Stamped before the main query is built; the audit entry below reports this
                    ' value rather than the moment the query ran.
                    DictionaryAddIn.LastRunTime = Now

                    ' IIf is an ordinary function, so both branches are evaluated every time, and
                    ' CStr is needed because it returns Object. When bInSystemDB is true, the
                    ' opening piece and four of the joins each gain ServerName2 plus a suffix;
                    ' otherwise those spots are empty strings. The screen title, with two
                    ' string-table pieces removed and trailing spaces trimmed, is placed near the
                    ' end. For example, a title T with neither piece in it enters as RTrim(T).
                    strsel = CStr(StringTable.ReadString(783878) + IIf(bInSystemDB, StringTable.ReadString(18808) + DictionaryAddIn.ServerName2 + StringTable.ReadString(783979), "") _
                        + StringTable.ReadString(783994) _
                        + StringTable.ReadString(784041) _
                        + StringTable.ReadString(98022) _
                        + IIf(bInSystemDB, DictionaryAddIn.ServerName2 + StringTable.ReadString(96365), "") _
                        + StringTable.ReadString(784377) _
                        + StringTable.ReadString(784436) _
                        + IIf(bInSystemDB, DictionaryAddIn.ServerName2 + StringTable.ReadString(96365), "") _
                        + StringTable.ReadString(784459) _
                        + StringTable.ReadString(784436) _
                        + IIf(bInSystemDB, DictionaryAddIn.ServerName2 + StringTable.ReadString(96365), "") _
                        + StringTable.ReadString(784615) _
                        + StringTable.ReadString(784436) _
                        + IIf(bInSystemDB, DictionaryAddIn.ServerName2 + StringTable.ReadString(96365), "") _
                        + StringTable.ReadString(784783) _
                        + StringTable.ReadString(784951) _
                        + StringTable.ReadString(785008) _
                        + RTrim(Replace(Replace(osysTable, StringTable.ReadString(108849), ""), StringTable.ReadString(108101), "")) _
                        + StringTable.ReadString(785063))

                    ' This lookup key is also the row name that selects the notes-tab branch
                    ' further down.
                    Dim sCheck As String = StringTable.ReadString(4309)

                    ' VB's And does not short-circuit, so LookupValue2 is called for every title;
                    ' the clause is appended only when the lookup returns the marker value and the
                    ' title is one of the listed ones.
                    If LookupHandlers.LookupValue2(sCheck, osysTable, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And (osysTable = DictionaryAddIn.MessageKey42 _
                        Or osysTable = DictionaryAddIn.MessageKey32 Or osysTable = DictionaryAddIn.MessageKey48 Or osysTable = DictionaryAddIn.Choice43 _
                        Or osysTable = DictionaryAddIn.MessageKey17 Or osysTable = DictionaryAddIn.MessageKey05 Or osysTable = DictionaryAddIn.MessageKey02 _
                        Or osysTable = DictionaryAddIn.MessageKey03 Or osysTable = DictionaryAddIn.MessageKey16 Or osysTable = DictionaryAddIn.ScreenTitleProcB _
                        Or osysTable = DictionaryAddIn.ScreenTitleProcC Or osysTable = DictionaryAddIn.MessageKey50 Or osysTable = DictionaryAddIn.MessageKey10 _
                        Or osysTable = DictionaryAddIn.MessageKey09 Or osysTable = DictionaryAddIn.MessageKey51 Or osysTable = DictionaryAddIn.MessageKey49 _
                        Or osysTable = DictionaryAddIn.MessageKey50) Then
                        ' The optional clauses are appended in a fixed order (this one, then the
                        ' second, third and fourth), all before the closing piece.
                        strsel &= StringTable.ReadString(785100)
                    End If

                    ' Second optional clause: the same lookup-and-title test with a different key
                    ' and a longer title list.
                    sCheck = StringTable.ReadString(785203)
                    If LookupHandlers.LookupValue2(sCheck, osysTable, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And (osysTable = DictionaryAddIn.Choice42 _
                        Or osysTable = DictionaryAddIn.MessageKey48 Or osysTable = DictionaryAddIn.Choice05 Or osysTable = DictionaryAddIn.ScreenTitleIndexC _
                        Or osysTable = DictionaryAddIn.Choice03 Or osysTable = DictionaryAddIn.Choice04 Or osysTable = DictionaryAddIn.MessageKey05 _
                        Or osysTable = DictionaryAddIn.MessageKey03 Or osysTable = DictionaryAddIn.Choice43 Or osysTable = DictionaryAddIn.MessageKey02 _
                        Or osysTable = DictionaryAddIn.MessageKey17 Or osysTable = DictionaryAddIn.MessageKey16 Or osysTable = DictionaryAddIn.MessageKey21 _
                        Or osysTable = DictionaryAddIn.ScreenTitleProcB Or osysTable = DictionaryAddIn.ScreenTitleProcC Or osysTable = DictionaryAddIn.MessageKey10 _
                        Or osysTable = DictionaryAddIn.MessageKey09 Or osysTable = DictionaryAddIn.MessageKey39 Or osysTable = DictionaryAddIn.MessageKey41 _
                        Or osysTable = DictionaryAddIn.MessageKey51 Or osysTable = DictionaryAddIn.MessageKey50 Or osysTable = DictionaryAddIn.MessageKey49 _
                        Or osysTable = DictionaryAddIn.MessageKey29 Or osysTable = DictionaryAddIn.Choice48 Or osysTable = DictionaryAddIn.MessageKey44 _
                        Or osysTable = DictionaryAddIn.MessageKey42 Or osysTable = DictionaryAddIn.ScreenTitleOther Or osysTable = DictionaryAddIn.Choice49 _
                        Or osysTable = DictionaryAddIn.MessageKey23 Or osysTable = DictionaryAddIn.Choice18 Or osysTable = DictionaryAddIn.Choice19 _
                        Or osysTable = DictionaryAddIn.MessageKey32 Or osysTable = DictionaryAddIn.MessageKey35 Or osysTable = DictionaryAddIn.MessageKey34 _
                        Or osysTable = DictionaryAddIn.MessageKey38 Or osysTable = DictionaryAddIn.Choice53 Or osysTable = DictionaryAddIn.Choice55 _
                        Or osysTable = DictionaryAddIn.Choice54 Or osysTable = DictionaryAddIn.MessageKey52 Or osysTable = DictionaryAddIn.MessageKey33 _
                        Or osysTable = DictionaryAddIn.ScreenTitleSkipAt) Then
                        ' Appended independently of the first clause, so a title can receive both.
                        strsel &= StringTable.ReadString(785240)
                    End If

                    ' Third optional clause, limited to four titles.
                    sCheck = StringTable.ReadString(785382)
                    If LookupHandlers.LookupValue2(sCheck, osysTable, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And (osysTable = DictionaryAddIn.MessageKey05 _
                        Or osysTable = DictionaryAddIn.MessageKey02 Or osysTable = DictionaryAddIn.MessageKey49 Or osysTable = DictionaryAddIn.MessageKey51) Then
                        ' Like the others, this clause appears at most once, since each check runs
                        ' once per call.
                        strsel &= StringTable.ReadString(785429)
                    End If

                    ' This key is also the row name that routes a row to BuildTabContent below.
                    sCheck = StringTable.ReadString(91956)
                    If LookupHandlers.LookupValue2(sCheck, osysTable, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And (osysTable = DictionaryAddIn.Choice42 _
                        Or osysTable = DictionaryAddIn.MessageKey05 Or osysTable = DictionaryAddIn.MessageKey03 Or osysTable = DictionaryAddIn.Choice43 _
                        Or osysTable = DictionaryAddIn.MessageKey16 Or osysTable = DictionaryAddIn.ScreenTitleProcB Or osysTable = DictionaryAddIn.ScreenTitleProcC _
                        Or osysTable = DictionaryAddIn.MessageKey50 Or osysTable = DictionaryAddIn.MessageKey10 Or osysTable = DictionaryAddIn.MessageKey09 _
                        Or osysTable = DictionaryAddIn.MessageKey02 Or osysTable = DictionaryAddIn.MessageKey39 Or osysTable = DictionaryAddIn.MessageKey41 _
                        Or osysTable = DictionaryAddIn.MessageKey51 Or osysTable = DictionaryAddIn.MessageKey50 Or osysTable = DictionaryAddIn.MessageKey49 _
                        Or osysTable = DictionaryAddIn.MessageKey17 Or osysTable = DictionaryAddIn.MessageKey29 Or osysTable = DictionaryAddIn.MessageKey44 _
                        Or osysTable = DictionaryAddIn.MessageKey42 Or osysTable = DictionaryAddIn.Choice49 Or osysTable = DictionaryAddIn.MessageKey32) Then
                        ' Last optional clause; nothing is appended after it except the closing
                        ' piece.
                        strsel &= StringTable.ReadString(785581)
                    End If

                    ' Always appended, so the query is closed whether or not any optional clause
                    ' was added.
                    strsel &= StringTable.ReadString(785708)

                    DictionaryAddIn.LogText = DictionaryAddIn.LogText + StringTable.ReadString(785771) + Now.ToString

                    mySQLCommand2.CommandType = CommandType.Text
                    mySQLCommand2.CommandText = strsel
                    ' The reader on the main connection stays open while the builders run for each
                    ' row.
                    mSQLReader = mySQLCommand2.ExecuteReader()

                    DictionaryAddIn.LogText = DictionaryAddIn.LogText + StringTable.ReadString(785818) + Now.ToString + StringTable.ReadString(87886)

                    ' Clearing first means a repeated call rebuilds the pages rather than
                    ' duplicating them, although the parent form's lists keep growing.
                    otabControl.TabPages.Clear()

                    ' Records the exact query text and the stamped LastRunTime when auditing is
                    ' on.
                    If DictionaryAddIn.AuditEnabled Then
                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(785863), StringTable.ReadString(785922), strsel, StringTable.ReadString(785939) + DictionaryAddIn.LastRunTime.ToString.Trim)
                    End If

                    ' Each row yields exactly one tab page, in the order the query returns the
                    ' rows.
                    Do While mSQLReader.Read
                        Dim parentForm As daltaDex.frmElastic = CType(otabControl.Parent, daltaDex.frmElastic)
                        ' With no parent form the method returns at once; any tabs added for
                        ' earlier rows stay in place.
                        If parentForm Is Nothing Then Exit Sub
                        ' The three lists each gain one entry per row, so while nothing else adds
                        ' to them, equal indexes describe the same row.
                        Dim oSQLIndex As Integer = parentForm.SQLObjectName.Add(mSQLReader(StringTable.ReadString(785956)))
                        Dim sSQLType As Integer = parentForm.SQLObjectType.Add(mSQLReader(StringTable.ReadString(785985)))
                        ' The key entry comes from QueryFirstValue for this title and the row's
                        ' object name, so it costs one extra lookup per row.
                        Dim SQLKeyIndex As Integer = parentForm.SQLObjectKeys.Add(QueryFirstValue(osysTable, CStr(mSQLReader(StringTable.ReadString(785956)))))
                        ' Set on every row, always to the same value, so the form's flag reflects
                        ' this call's title.
                        parentForm.InSystemDB = bInSystemDB

                        ' VB's Select Case runs only the first matching Case and never falls
                        ' through, so an empty Case leaves GPTable1 and GPTable2 as they were. If
                        ' two of these constants hold equal strings, the earlier Case wins. Titles
                        ' that match no Case also leave both properties unchanged.
                        Select Case osysTable
                            ' Empty Case: this title keeps whatever GPTable values the form
                            ' already holds.
                            Case DictionaryAddIn.Choice06
                            Case DictionaryAddIn.ScreenTitleSkipB
                            Case DictionaryAddIn.Choice43
                                parentForm.GPTable1 = StringTable.ReadString(786006)
                            Case DictionaryAddIn.ScreenTitleSkipC
                            Case DictionaryAddIn.Choice42
                                parentForm.GPTable1 = StringTable.ReadString(106200)
                            Case DictionaryAddIn.MessageKey30
                            Case DictionaryAddIn.MessageKey31
                            Case DictionaryAddIn.MessageKey29
                                parentForm.GPTable1 = StringTable.ReadString(780829)
                                parentForm.GPTable2 = StringTable.ReadString(780844)
                            Case DictionaryAddIn.Choice48
                            Case DictionaryAddIn.MessageKey01
                                parentForm.GPTable1 = StringTable.ReadString(780904)
                            Case DictionaryAddIn.MessageKey02
                                parentForm.GPTable1 = StringTable.ReadString(786021)
                            Case DictionaryAddIn.MessageKey03
                                parentForm.GPTable1 = StringTable.ReadString(779879)
                            Case DictionaryAddIn.MessageKey04
                            Case DictionaryAddIn.MessageKey05
                                parentForm.GPTable1 = StringTable.ReadString(779879)
                            Case DictionaryAddIn.MessageKey14, DictionaryAddIn.MessageKey06
                            Case DictionaryAddIn.MessageKey07
                            Case DictionaryAddIn.MessageKey08
                            Case DictionaryAddIn.MessageKey09
                                parentForm.GPTable1 = StringTable.ReadString(779939)
                            Case DictionaryAddIn.MessageKey10
                                parentForm.GPTable1 = StringTable.ReadString(786036)
                            Case DictionaryAddIn.MessageKey13
                            Case DictionaryAddIn.Choice44
                                parentForm.GPTable1 = StringTable.ReadString(779834)
                            Case DictionaryAddIn.Choice46, DictionaryAddIn.Choice47, DictionaryAddIn.MessageKey12
                            Case DictionaryAddIn.MessageKey11
                            Case DictionaryAddIn.ScreenTitleSkipR, DictionaryAddIn.ScreenTitleSkipS, DictionaryAddIn.ScreenTitleSkipT, DictionaryAddIn.ScreenTitleSkipU, DictionaryAddIn.MessageKey15, DictionaryAddIn.MessageKey16
                            Case DictionaryAddIn.MessageKey17
                                parentForm.GPTable1 = StringTable.ReadString(779909)
                            Case DictionaryAddIn.MessageKey46
                                parentForm.GPTable1 = StringTable.ReadString(780859)
                            Case DictionaryAddIn.Choice33
                            Case DictionaryAddIn.MessageKey18
                                parentForm.GPTable1 = StringTable.ReadString(786051)
                            Case DictionaryAddIn.MessageKey45
                            ' MessageKey21, MessageKey20 and MessageKey22 assign the same pair of
                            ' values; changing one of them usually means changing all three.
                            Case DictionaryAddIn.MessageKey21
                                parentForm.GPTable1 = StringTable.ReadString(780769)
                                parentForm.GPTable2 = StringTable.ReadString(780784)
                            Case DictionaryAddIn.MessageKey20
                                parentForm.GPTable1 = StringTable.ReadString(780769)
                                parentForm.GPTable2 = StringTable.ReadString(780784)
                            Case DictionaryAddIn.MessageKey22
                                parentForm.GPTable1 = StringTable.ReadString(780769)
                                parentForm.GPTable2 = StringTable.ReadString(780784)
                            Case DictionaryAddIn.MessageKey19
                                parentForm.GPTable1 = StringTable.ReadString(780889)
                            Case DictionaryAddIn.ScreenTitleSkipAd, DictionaryAddIn.ScreenTitleSkipAe
                            Case DictionaryAddIn.ScreenTitleSkipAf, DictionaryAddIn.ScreenTitleSkipAg, DictionaryAddIn.ScreenTitleSkipAh
                            Case DictionaryAddIn.ScreenTitleSkipAi
                            ' The same pair is assigned for MessageKey48 further down.
                            Case DictionaryAddIn.Choice03, DictionaryAddIn.Choice04
                                parentForm.GPTable1 = StringTable.ReadString(779849)
                                parentForm.GPTable2 = StringTable.ReadString(779864)
                            Case DictionaryAddIn.Choice05
                            Case DictionaryAddIn.ScreenTitleProcB
                            Case DictionaryAddIn.ScreenTitleSkipAj
                                parentForm.GPTable1 = StringTable.ReadString(780829)
                                parentForm.GPTable2 = StringTable.ReadString(780844)
                            Case DictionaryAddIn.ScreenTitleSkipAk
                            Case DictionaryAddIn.ScreenTitleSkipAl, DictionaryAddIn.ScreenTitleSkipAm
                            Case DictionaryAddIn.ScreenTitleSkipAn
                            Case DictionaryAddIn.ScreenTitleSkipAo
                            Case DictionaryAddIn.ScreenTitleSkipAp
                            Case DictionaryAddIn.ScreenTitleSkipAq, DictionaryAddIn.ScreenTitleSkipAr
                                parentForm.GPTable1 = StringTable.ReadString(780737)
                                parentForm.GPTable2 = StringTable.ReadString(786066)
                            Case DictionaryAddIn.MessageKey33, DictionaryAddIn.ScreenTitleSkipAt
                                parentForm.GPTable1 = StringTable.ReadString(780686)
                                parentForm.GPTable2 = StringTable.ReadString(786083)
                            Case DictionaryAddIn.ScreenTitleSkipAu
                            Case DictionaryAddIn.MessageKey23
                                parentForm.GPTable1 = StringTable.ReadString(780754)
                            Case DictionaryAddIn.MessageKey24
                            Case DictionaryAddIn.Choice19
                                parentForm.GPTable1 = StringTable.ReadString(780754)
                            Case DictionaryAddIn.Choice32
                            Case DictionaryAddIn.MessageKey32
                            Case DictionaryAddIn.MessageKey34, DictionaryAddIn.MessageKey37, DictionaryAddIn.MessageKey38
                            Case DictionaryAddIn.Choice53, DictionaryAddIn.Choice54
                            Case DictionaryAddIn.Choice55
                            Case DictionaryAddIn.Choice15
                            Case DictionaryAddIn.ScreenTitleSkipBe
                            Case DictionaryAddIn.ScreenTitleSkipBf, DictionaryAddIn.Choice45, DictionaryAddIn.Choice14
                            Case DictionaryAddIn.Choice16
                            Case DictionaryAddIn.MessageKey35
                            Case DictionaryAddIn.MessageKey52
                            Case DictionaryAddIn.MessageKey36
                            Case DictionaryAddIn.MessageKey47
                            Case DictionaryAddIn.MessageKey40, DictionaryAddIn.Choice50
                            Case DictionaryAddIn.MessageKey41
                            ' Choice49 assigns this same pair just below.
                            Case DictionaryAddIn.MessageKey42
                                parentForm.GPTable1 = StringTable.ReadString(780111)
                                parentForm.GPTable2 = StringTable.ReadString(780128)
                            Case DictionaryAddIn.Choice49
                                parentForm.GPTable1 = StringTable.ReadString(780111)
                                parentForm.GPTable2 = StringTable.ReadString(780128)
                            Case DictionaryAddIn.MessageKey39
                                parentForm.GPTable1 = StringTable.ReadString(780799)
                            Case DictionaryAddIn.ScreenTitleProcC
                            Case DictionaryAddIn.ScreenTitleSkipBn
                                parentForm.GPTable1 = StringTable.ReadString(786100)
                            Case DictionaryAddIn.MessageKey44
                                parentForm.GPTable1 = StringTable.ReadString(780874)
                            Case DictionaryAddIn.MessageKey48
                                parentForm.GPTable1 = StringTable.ReadString(779849)
                                parentForm.GPTable2 = StringTable.ReadString(779864)
                            ' This Case only runs if no earlier Case holds an equal string; the
                            ' check after the Select covers that situation.
                            Case DictionaryAddIn.ScreenTitleMain
                                parentForm.GPTable1 = StringTable.ReadString(786115)
                            Case DictionaryAddIn.MessageKey49
                                parentForm.GPTable1 = StringTable.ReadString(780671)
                            Case DictionaryAddIn.MessageKey50
                                parentForm.GPTable1 = StringTable.ReadString(779924)
                            Case DictionaryAddIn.MessageKey51
                                parentForm.GPTable1 = StringTable.ReadString(779924)
                            Case DictionaryAddIn.MessageKey26
                            Case DictionaryAddIn.MessageKey27
                        End Select

                        ' Repeats the main-title assignment outside the Select so that it holds
                        ' even when an earlier, equal-valued Case matched first.
                        If osysTable = DictionaryAddIn.ScreenTitleMain Then
                            parentForm.GPTable1 = StringTable.ReadString(786115)
                        End If

                        ' Lets the UI process messages between rows, so the pages appear
                        ' progressively on long result sets.
                        System.Windows.Forms.Application.DoEvents()

                        ' Appends this row's object name and a timestamp to the timing log.
                        DictionaryAddIn.LogText = DictionaryAddIn.LogText + StringTable.ReadString(786130) + mSQLReader(StringTable.ReadString(785956)).ToString + StringTable.ReadString(108849) + Now.ToString + StringTable.ReadString(87886)

                        ' The tab name is the row's name column with every occurrence of prefix +
                        ' trimmed title + suffix removed; for example, with P and S as those two
                        ' pieces and T as the trimmed title, a name of P&T&S&X becomes X.
                        myName = Replace(mSQLReader(StringTable.ReadString(786161)).ToString, StringTable.ReadString(786182) + RTrim(Replace(Replace(osysTable, StringTable.ReadString(108849), ""), StringTable.ReadString(108101), "")) + StringTable.ReadString(113195), "")

                        ' ElasticName is kept in step with the other per-row lists.
                        Dim ktabIndex As Integer = parentForm.ElasticName.Add(myName)
                        ' The key and the caption are the same; since TabPages(key) returns the
                        ' first page with that key, rows that reduce to the same name configure
                        ' the earlier page.
                        otabControl.TabPages.Add(myName, myName)

                        ' The Tag holds one of two marker prefixes, chosen by whether the type
                        ' column equals one field type, followed by the full, unstripped name
                        ' column.
                        otabControl.TabPages(myName).Tag = IIf(mSQLReader(StringTable.ReadString(785985)).ToString = StringTable.ReadString(786191), StringTable.ReadString(786212), StringTable.ReadString(786217)).ToString() + mSQLReader(StringTable.ReadString(786161)).ToString
                        ' The image key is set only when the column is non-blank, so blank values
                        ' leave the page's default image.
                        If Not mSQLReader(StringTable.ReadString(786222)).ToString.Trim() = "" Then otabControl.TabPages(myName).ImageKey = mSQLReader(StringTable.ReadString(786222)).ToString.Trim
                        ' Each handler is removed before it is added, so the shared tab control
                        ' keeps at most one subscription per handler across rows and across
                        ' LoadTabs calls.
                        If mSQLReader(StringTable.ReadString(786237)).ToString.Trim = StringTable.ReadString(39355) Then
                            RemoveHandler otabControl.Selecting, AddressOf SaveChangesOnTabChange
                            AddHandler otabControl.Selecting, AddressOf SaveChangesOnTabChange
                        End If

                        ' In a single-line If, every statement after Then on that line is
                        ' conditional, so SaveTabState is removed and re-added only when the flag
                        ' column holds the marker value.
                        If mSQLReader(StringTable.ReadString(786258)).ToString.Trim = StringTable.ReadString(39355) Then RemoveHandler otabControl.Selecting, AddressOf SaveTabState : AddHandler otabControl.Selecting, AddressOf SaveTabState

                        ' Sets the flag for one field type and clears it for the other; rows of
                        ' any other type leave it as it was, but such rows never pass it to
                        ' BuildFieldControls.
                        If mSQLReader(StringTable.ReadString(785985)).ToString = StringTable.ReadString(786279) Then
                            osystableLoaded = True
                        End If
                        If mSQLReader(StringTable.ReadString(785985)).ToString = StringTable.ReadString(786191) Then
                            osystableLoaded = False
                        End If

                        ' Field rows of either type rebuild their controls. The Tag is rewritten
                        ' with the same value computed above, and the flag passed is true only for
                        ' the type tested first.
                        If mSQLReader(StringTable.ReadString(785985)).ToString = StringTable.ReadString(786191) Or mSQLReader(StringTable.ReadString(785985)).ToString = StringTable.ReadString(786279) Then
                            otabControl.TabPages(myName).Tag = IIf(mSQLReader(StringTable.ReadString(785985)).ToString = StringTable.ReadString(786191), StringTable.ReadString(786212), StringTable.ReadString(786217)).ToString() + mSQLReader(StringTable.ReadString(786161)).ToString
                            ' Receives the form, the loaded flag, the name, the type, the target
                            ' page and the object name, all from the current row.
                            BuildFieldControls(frm, osystableLoaded, mSQLReader(StringTable.ReadString(786161)).ToString, mSQLReader(StringTable.ReadString(785985)).ToString, otabControl.TabPages(myName), mSQLReader(StringTable.ReadString(785956)).ToString)
                            DictionaryAddIn.LogText = DictionaryAddIn.LogText + StringTable.ReadString(786288) + mSQLReader(StringTable.ReadString(786161)).ToString() + StringTable.ReadString(108849) + Now.ToString + StringTable.ReadString(87886)
                        ElseIf mSQLReader(StringTable.ReadString(785985)).ToString = StringTable.ReadString(786349) And mSQLReader(StringTable.ReadString(786161)).ToString = StringTable.ReadString(4309) Then
                            otabControl.TabPages(myName).Tag = StringTable.ReadString(786362) + mSQLReader(StringTable.ReadString(786161)).ToString
                            otabControl.TabPages(myName).ImageKey = StringTable.ReadString(786367)
                            RemoveHandler otabControl.Selecting, AddressOf SaveChangesOnTabChange
                            AddHandler otabControl.Selecting, AddressOf SaveChangesOnTabChange
                            ' The notes content is built from the screen title rather than from
                            ' the row.
                            BuildNotesTab(osysTable, otabControl.TabPages(myName))
                            DictionaryAddIn.LogText = DictionaryAddIn.LogText + StringTable.ReadString(786392) + mSQLReader(StringTable.ReadString(786161)).ToString() + StringTable.ReadString(108849) + Now.ToString + StringTable.ReadString(87886)
                        ElseIf mSQLReader(StringTable.ReadString(785985)).ToString = StringTable.ReadString(786349) And mSQLReader(StringTable.ReadString(786161)).ToString = StringTable.ReadString(786431) Then
                            otabControl.TabPages(myName).Tag = StringTable.ReadString(786362) + mSQLReader(StringTable.ReadString(786161)).ToString
                            otabControl.TabPages(myName).ImageKey = StringTable.ReadString(786466)
                            BuildGridTab(osysTable, otabControl.TabPages(myName))
                            DictionaryAddIn.LogText = DictionaryAddIn.LogText + StringTable.ReadString(786485) + mSQLReader(StringTable.ReadString(786161)).ToString() + StringTable.ReadString(108849) + Now.ToString + StringTable.ReadString(87886)
                        ElseIf mSQLReader(StringTable.ReadString(785985)).ToString = StringTable.ReadString(786349) And mSQLReader(StringTable.ReadString(786161)).ToString.ToString = StringTable.ReadString(91956) Then
                            otabControl.TabPages(myName).Tag = StringTable.ReadString(786362) + mSQLReader(StringTable.ReadString(786161)).ToString
                            otabControl.TabPages(myName).ImageKey = StringTable.ReadString(786552)
                            BuildTabContent(osysTable, otabControl.TabPages(myName))
                            DictionaryAddIn.LogText = DictionaryAddIn.LogText + StringTable.ReadString(786581) + mSQLReader(StringTable.ReadString(786161)).ToString() + StringTable.ReadString(108849) + Now.ToString + StringTable.ReadString(87886)
                        ElseIf mSQLReader(StringTable.ReadString(785985)).ToString = StringTable.ReadString(786349) And mSQLReader(StringTable.ReadString(786161)).ToString.ToString = StringTable.ReadString(786632) Then
                            otabControl.TabPages(myName).Tag = StringTable.ReadString(786362) + mSQLReader(StringTable.ReadString(786161)).ToString
                            otabControl.TabPages(myName).ImageKey = StringTable.ReadString(786552)
                            BuildFileTab(osysTable, otabControl.TabPages(myName))
                            DictionaryAddIn.LogText = DictionaryAddIn.LogText + StringTable.ReadString(786655) + mSQLReader(StringTable.ReadString(786161)).ToString() + StringTable.ReadString(108849) + Now.ToString + StringTable.ReadString(87886)
                        End If

                    Loop

                    ' Marks the end of the row loop in the timing log.
                    DictionaryAddIn.LogText = DictionaryAddIn.LogText + StringTable.ReadString(786720) + Now.ToString() + StringTable.ReadString(87886)

                    ' The reader is closed here on the normal path, and in the Catch on failure.
                    mSQLReader.Close()

                    ' Gives the UI one more chance to process messages before the final log entry.
                    System.Windows.Forms.Application.DoEvents()

                    ' Final timing entry on the normal path.
                    DictionaryAddIn.LogText = DictionaryAddIn.LogText + StringTable.ReadString(786759) + Now.ToString + StringTable.ReadString(87886)

                Catch ex As Exception
                    ' Any exception from the queries, the row loop or the builders lands here;
                    ' tabs already added stay, and the open reader is closed so that the main
                    ' connection can run later commands.
                    If mSQLReader IsNot Nothing AndAlso Not mSQLReader.IsClosed Then mSQLReader.Close()

                    ' Exceptions whose message contains one specific string-table text are dropped
                    ' silently; all others are shown once.
                    If Not ex.Message.Contains(StringTable.ReadString(783231)) Then
                        Dim buttons As MessageBoxButtons = MessageBoxButtons.OK
                        Dim icon As MessageBoxIcon = MessageBoxIcon.Hand
                        ' A modal box with the error's message and an error icon; the method then
                        ' returns normally.
                        Dim result As DialogResult = MessageBox.Show(ex.Message, StringTable.ReadString(786806), buttons, icon)
                    End If
                End Try

            End If
        End Sub
    End Class
End Namespace
