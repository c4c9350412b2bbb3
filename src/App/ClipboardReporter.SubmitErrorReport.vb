' Runs one command from the string table against the add-in's shared database connection, then
' clears the clipboard. It then builds a long text from string-table entries, the running
' assembly's version and five DictionaryAddIn module flags. Control runs straight through: the
' command must finish before the clipboard is touched, and the text is built piece by piece in a
' fixed order before it goes to CopyFormattedText. The ProjectAccountingActive and
' TimeTrackingActive flags include or skip whole blocks, and some blocks are nested so they need
' both flags on. The flags are read again on each call, so the output reflects their state at that
' moment.
Namespace App
Partial Friend Class ClipboardReporter

    ''' <summary>
    ''' Shared and parameterless, so every input comes from DictionaryAddIn's shared flags and
    ''' connection, the string table and the executing assembly. Nothing is returned; the results
    ''' are the command's effect on the database and the text passed to CopyFormattedText.
    ''' </summary>
    Public Shared Sub SubmitErrorReport()
        Dim objSQLCmd As New SqlClient.SqlCommand
        ' Two separate strings: strSQL is only the command text executed below, while SQL collects
        ' the text passed to CopyFormattedText and is never executed in this method.
        Dim SQL As String
        Dim strSQL As String

        ' The command text is read from the string table, not written as a literal, so changing
        ' what runs means changing entry 374396.
        strSQL = StringTable.ReadString(374396)
        ' Must come before the Connection property is read on the next line, so the command picks
        ' up whatever connection DictionaryAddIn holds once this call returns.
        DictionaryAddIn.EnsureConnected(False)
        ' The command uses the shared connection rather than opening its own, so its state is
        ' whatever EnsureConnected left.
        objSQLCmd.Connection = DictionaryAddIn.Connection
        ' CommandType.Text makes the server treat the string as statement text rather than as a
        ' stored procedure name.
        objSQLCmd.CommandType = CommandType.Text
        objSQLCmd.CommandText = strSQL
        ' Using disposes the command when the block ends, even on an exception. The connection
        ' object belongs to DictionaryAddIn and is not closed here.
        Using objSQLCmd
            ' The reader is closed as soon as it is returned, so any rows the command produces are
            ' discarded. Closing it frees the connection for later commands, because a
            ' SqlConnection without multiple active result sets allows only one open reader. If
            ' execution throws, the exception leaves the method before the clipboard is cleared or
            ' any text is built.
            objSQLCmd.ExecuteReader().Close()
        End Using

        ' This runs before the text is built, so an exception in a later ReadString call leaves
        ' the clipboard empty. Clipboard access has to run on an STA thread.
        Clipboard.Clear()

        SQL = StringTable.ReadString(376062) + System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString + StringTable.ReadString(127907)
        ' Each += builds a new string from the old one plus the entry, so the pieces appear in
        ' exactly the order of the statements.
        SQL += StringTable.ReadString(127946)
        SQL += StringTable.ReadString(376326)
        SQL += StringTable.ReadString(128097)
        ' IIf evaluates both branches before choosing, so every ReadString here runs whatever the
        ' flags are. TimeTrackingActive picks between two entries, while the other four flags each
        ' add an entry or nothing. Example: TimeTracking on, ProjectAccounting on and the rest off
        ' gives 135894, 128408, 128457, 128566, in that order.
        SQL = SQL + StringTable.ReadString(135894) +
            IIf(DictionaryAddIn.TimeTrackingActive, StringTable.ReadString(128408), StringTable.ReadString(128425)) +
            IIf(DictionaryAddIn.FixedAssetsActive, StringTable.ReadString(128440), "") +
            IIf(DictionaryAddIn.ProjectAccountingActive, StringTable.ReadString(128457), "") +
            IIf(DictionaryAddIn.ReceivablesManagementActive, StringTable.ReadString(128488), "") +
            IIf(DictionaryAddIn.CollectionActive, StringTable.ReadString(128535), "") +
            StringTable.ReadString(128566)
        SQL += StringTable.ReadString(128589)
        SQL += StringTable.ReadString(128620)
        SQL += StringTable.ReadString(214215)
        ' Everything up to the matching End If appears only with ProjectAccountingActive on; the
        ' inner TimeTracking part needs both flags.
        If DictionaryAddIn.ProjectAccountingActive Then
            SQL += StringTable.ReadString(376502)
            SQL += StringTable.ReadString(376573)
            SQL += StringTable.ReadString(376678)
            ' Entries 154625 and 154594 recur many times in a set order. Each occurrence adds its
            ' text again, so the count and position of each call are part of the output, and
            ' merging or reordering the calls changes the text.
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154594)
            SQL += StringTable.ReadString(154594)
            SQL += StringTable.ReadString(376803)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(177574)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(178066)
            SQL += StringTable.ReadString(154594)
            SQL += StringTable.ReadString(177574)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(376834)
            SQL += StringTable.ReadString(376865)
            SQL += StringTable.ReadString(154594)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154594)
            SQL += StringTable.ReadString(154594)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154594)
            ' Nested inside the ProjectAccounting block, so with ProjectAccounting off these
            ' entries are skipped even when TimeTrackingActive is true.
            If DictionaryAddIn.TimeTrackingActive Then
                SQL += StringTable.ReadString(154625)
                SQL += StringTable.ReadString(377023)
                SQL += StringTable.ReadString(154594)
                SQL += StringTable.ReadString(154625)
                SQL += StringTable.ReadString(154625)
                SQL += StringTable.ReadString(178097)
                SQL += StringTable.ReadString(154594)
                SQL += StringTable.ReadString(377225)
                SQL += StringTable.ReadString(377338)
                SQL += StringTable.ReadString(377492)
                SQL += StringTable.ReadString(377638)
                SQL += StringTable.ReadString(377761)
                SQL += StringTable.ReadString(377919)
                SQL += StringTable.ReadString(378034)
                SQL += StringTable.ReadString(378190)
                SQL += StringTable.ReadString(378320)
                SQL += StringTable.ReadString(378431)
                SQL += StringTable.ReadString(378591)
                SQL += StringTable.ReadString(378718)
                SQL += StringTable.ReadString(378856)
                SQL += StringTable.ReadString(379014)
                SQL += StringTable.ReadString(379137)
                SQL += StringTable.ReadString(379309)
            End If
        End If
        ' From here to the next If, entries are appended for every combination of flags. IDs such
        ' as 178066 and 379615 appear more than once, and each repetition is part of the output.
        SQL += StringTable.ReadString(379443)
        SQL += StringTable.ReadString(178066)
        SQL += StringTable.ReadString(379615)
        SQL += StringTable.ReadString(379648)
        SQL += StringTable.ReadString(178066)
        SQL += StringTable.ReadString(379615)
        SQL += StringTable.ReadString(176542)
        SQL += StringTable.ReadString(379751)
        SQL += StringTable.ReadString(379780)
        SQL += StringTable.ReadString(154625)
        SQL += StringTable.ReadString(154625)
        SQL += StringTable.ReadString(224828)
        SQL += StringTable.ReadString(178066)
        SQL += StringTable.ReadString(154625)
        SQL += StringTable.ReadString(379918)
        SQL += StringTable.ReadString(380019)
        SQL += StringTable.ReadString(380169)
        SQL += StringTable.ReadString(380339)
        SQL += StringTable.ReadString(154594)
        SQL += StringTable.ReadString(154625)
        SQL += StringTable.ReadString(154594)
        SQL += StringTable.ReadString(307367)
        SQL += StringTable.ReadString(154625)
        ' Depends on TimeTrackingActive alone, unlike the earlier nested part, so it is included
        ' even with ProjectAccounting off.
        If DictionaryAddIn.TimeTrackingActive Then
            SQL += StringTable.ReadString(380509)
            SQL += StringTable.ReadString(380647)
            SQL += StringTable.ReadString(380789)
            SQL += StringTable.ReadString(381003)
            SQL += StringTable.ReadString(177574)
            SQL += StringTable.ReadString(177574)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154594)
            ' Entry 154675 is appended fifteen times in a row, then 154625 twenty times. Those
            ' counts exist only as repeated calls, so adding or removing a line changes the output
            ' directly.
            SQL += StringTable.ReadString(154675)
            SQL += StringTable.ReadString(154675)
            SQL += StringTable.ReadString(154675)
            SQL += StringTable.ReadString(154675)
            SQL += StringTable.ReadString(154675)
            SQL += StringTable.ReadString(154675)
            SQL += StringTable.ReadString(154675)
            SQL += StringTable.ReadString(154675)
            SQL += StringTable.ReadString(154675)
            SQL += StringTable.ReadString(154675)
            SQL += StringTable.ReadString(154675)
            SQL += StringTable.ReadString(154675)
            SQL += StringTable.ReadString(154675)
            SQL += StringTable.ReadString(154675)
            SQL += StringTable.ReadString(154675)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
            SQL += StringTable.ReadString(154625)
        End If
        ' Always appended. It separates the TimeTracking-only block above from the
        ' ProjectAccounting block below.
        SQL += StringTable.ReadString(136125)
        ' Second ProjectAccounting block, again with its own nested TimeTracking part that needs
        ' both flags.
        If DictionaryAddIn.ProjectAccountingActive Then
            SQL += StringTable.ReadString(381409)
            SQL += StringTable.ReadString(381763)
            SQL += StringTable.ReadString(382111)
            SQL += StringTable.ReadString(382401)
            SQL += StringTable.ReadString(301775)
            SQL += StringTable.ReadString(226184)
            SQL += StringTable.ReadString(382751)
            SQL += StringTable.ReadString(327102)
            SQL += StringTable.ReadString(383095)
            SQL += StringTable.ReadString(329590)
            SQL += StringTable.ReadString(329878)
            SQL += StringTable.ReadString(383357)
            SQL += StringTable.ReadString(330452)
            SQL += StringTable.ReadString(383643)
            SQL += StringTable.ReadString(383911)
            SQL += StringTable.ReadString(340444)
            SQL += StringTable.ReadString(340736)
            SQL += StringTable.ReadString(341026)
            SQL += StringTable.ReadString(384189)
            SQL += StringTable.ReadString(384453)
            SQL += StringTable.ReadString(384731)
            SQL += StringTable.ReadString(385005)
            SQL += StringTable.ReadString(385267)
            SQL += StringTable.ReadString(385549)
            SQL += StringTable.ReadString(385841)
            SQL += StringTable.ReadString(155390)
            SQL += StringTable.ReadString(343206)
            SQL += StringTable.ReadString(343500)
            SQL += StringTable.ReadString(343806)
            SQL += StringTable.ReadString(344098)
            SQL += StringTable.ReadString(344402)
            SQL += StringTable.ReadString(344684)
            SQL += StringTable.ReadString(344978)
            SQL += StringTable.ReadString(345866)
            SQL += StringTable.ReadString(258204)
            ' With TimeTracking on but ProjectAccounting off, this part is never reached, because
            ' the outer If already skipped the whole block.
            If DictionaryAddIn.TimeTrackingActive Then
                SQL += StringTable.ReadString(346180)
                SQL += StringTable.ReadString(386163)
                SQL += StringTable.ReadString(160228)
                SQL += StringTable.ReadString(341322)
                SQL += StringTable.ReadString(341584)
                SQL += StringTable.ReadString(386473)
                SQL += StringTable.ReadString(386759)
                SQL += StringTable.ReadString(387043)
                SQL += StringTable.ReadString(387311)
                SQL += StringTable.ReadString(387605)
                SQL += StringTable.ReadString(387891)
                SQL += StringTable.ReadString(388169)
                SQL += StringTable.ReadString(388467)
                SQL += StringTable.ReadString(388737)
                SQL += StringTable.ReadString(276707)
                SQL += StringTable.ReadString(389033)
                SQL += StringTable.ReadString(389299)
                SQL += StringTable.ReadString(389599)
                SQL += StringTable.ReadString(276429)
                SQL += StringTable.ReadString(389881)
                SQL += StringTable.ReadString(390179)
                SQL += StringTable.ReadString(390457)
                SQL += StringTable.ReadString(390769)
            End If
        End If
        ' Unconditional entries, present whatever the flags are.
        SQL += StringTable.ReadString(391057)
        SQL += StringTable.ReadString(307398)
        SQL += StringTable.ReadString(391345)
        SQL += StringTable.ReadString(391659)
        SQL += StringTable.ReadString(391933)
        SQL += StringTable.ReadString(348594)
        SQL += StringTable.ReadString(268474)
        SQL += StringTable.ReadString(230134)
        SQL += StringTable.ReadString(230410)
        SQL += StringTable.ReadString(367792)
        SQL += StringTable.ReadString(300403)
        SQL += StringTable.ReadString(392295)
        SQL += StringTable.ReadString(392561)
        SQL += StringTable.ReadString(392835)
        SQL += StringTable.ReadString(393193)
        SQL += StringTable.ReadString(393473)
        SQL += StringTable.ReadString(393803)
        SQL += StringTable.ReadString(394111)
        SQL += StringTable.ReadString(394409)
        SQL += StringTable.ReadString(353970)
        SQL += StringTable.ReadString(394707)
        SQL += StringTable.ReadString(394993)
        SQL += StringTable.ReadString(395279)
        ' Last flag-dependent block, governed by TimeTrackingActive alone. Example:
        ' ProjectAccounting off and TimeTracking on keeps this block and the earlier
        ' TimeTracking-only block, but drops both ProjectAccounting blocks along with the parts
        ' nested in them.
        If DictionaryAddIn.TimeTrackingActive Then
            SQL += StringTable.ReadString(231650)
            SQL += StringTable.ReadString(360072)
            SQL += StringTable.ReadString(395563)
            SQL += StringTable.ReadString(304051)
            SQL += StringTable.ReadString(395839)
            SQL += StringTable.ReadString(396189)
            SQL += StringTable.ReadString(396557)
            SQL += StringTable.ReadString(396823)
            SQL += StringTable.ReadString(397107)
            SQL += StringTable.ReadString(397391)
            SQL += StringTable.ReadString(397675)
            SQL += StringTable.ReadString(397959)
            SQL += StringTable.ReadString(398243)
            SQL += StringTable.ReadString(398527)
            SQL += StringTable.ReadString(398811)
            SQL += StringTable.ReadString(399095)
            SQL += StringTable.ReadString(399379)
            SQL += StringTable.ReadString(399663)
            SQL += StringTable.ReadString(399947)
            SQL += StringTable.ReadString(400231)
            SQL += StringTable.ReadString(400515)
            SQL += StringTable.ReadString(400799)
            SQL += StringTable.ReadString(401085)
            SQL += StringTable.ReadString(401369)
            SQL += StringTable.ReadString(401653)
            SQL += StringTable.ReadString(401937)
            SQL += StringTable.ReadString(402221)
            SQL += StringTable.ReadString(402505)
            SQL += StringTable.ReadString(402789)
            SQL += StringTable.ReadString(403073)
            SQL += StringTable.ReadString(403357)
            SQL += StringTable.ReadString(403641)
            SQL += StringTable.ReadString(403927)
            SQL += StringTable.ReadString(404213)
            SQL += StringTable.ReadString(404499)
            SQL += StringTable.ReadString(404785)
            SQL += StringTable.ReadString(405071)
            SQL += StringTable.ReadString(405357)
            SQL += StringTable.ReadString(405643)
            SQL += StringTable.ReadString(405929)
            SQL += StringTable.ReadString(406215)
            SQL += StringTable.ReadString(406501)
        End If
        ' Closing entry, appended last whatever the flags are.
        SQL += StringTable.ReadString(135409)
        ' The text is passed as one finished string after all pieces are joined, so
        ' CopyFormattedText receives the whole result in a single call.
        CopyFormattedText(SQL)
    End Sub

End Class
End Namespace
