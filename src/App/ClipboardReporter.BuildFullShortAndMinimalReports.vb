' Builds three clipboard reports (full, short and minimal) by joining string-table fragments,
' fetched by numeric id, into one string and passing it to CopyFormattedText. Each report opens
' the same way: a title fragment of its own, the executing assembly's version, shared fragments,
' and a summary whose pieces follow DictionaryAddIn's Importing and module-enabled flags. The same
' flags then choose which body sections are appended. The methods keep no state of their own and
' only read those shared flags. Only the full report uses the database, running one query first to
' learn whether it returns any row.
Imports System.Data.SqlClient

Namespace App
Partial Friend Class ClipboardReporter

    ''' <summary>
    ''' Builds the longest report. It first probes the database so that two body sections can depend
    ''' on whether the query found a row, then builds the text from the module flags.
    ''' </summary>
    Public Shared Sub BuildFullReport()
        Dim strHTMLTableLine As String
        ' Stays False when the query returns nothing or when any step of the probe throws, so
        ' row-dependent fragments are left out in both cases.
        Dim hasRows As Boolean = False
        Dim strQuery As String
        Dim command As New SqlCommand()
        Try
            ' The query text comes from the string table rather than being written inline, so a
            ' change to the probe is made to that entry.
            strQuery = StringTable.ReadString(186010)
            ' The connection has to be ensured before FourthConnection is read on the next line,
            ' because the command is bound to whatever that property holds at this moment.
            DictionaryAddIn.EnsureConnected(False)
            command.Connection = DictionaryAddIn.FourthConnection
            command.CommandType = CommandType.Text
            command.CommandText = strQuery
            Dim reader As SqlDataReader = command.ExecuteReader()
            ' A single Read only tests whether a row exists. No column is read and later rows are
            ' never fetched.
            If reader.Read() Then
                hasRows = True
            End If
            reader.Close()
            command = Nothing
        Catch ex As Exception
        End Try
        ' Runs after the probe and outside the Try, so the clipboard is cleared whether or not the
        ' query succeeded.
        Clipboard.Clear()
        ' Splices the running assembly's four-part version between the full report's title
        ' fragment and a fragment shared with the other two reports.
        strHTMLTableLine = StringTable.ReadString(186194) & System.Reflection.Assembly.GetExecutingAssembly().GetName.Version.ToString & StringTable.ReadString(127907)
        strHTMLTableLine &= StringTable.ReadString(127946)
        strHTMLTableLine &= StringTable.ReadString(186440)
        strHTMLTableLine &= StringTable.ReadString(128097)
        ' IIf evaluates both branches and returns Object, so every listed fragment is read from
        ' the string table either way, and CStr turns the late-bound sum back into a String. For
        ' example, with Importing True and only ThirdModuleEnabled set, the result appends 135894,
        ' 128408, 128457 and 128566 in that order.
        strHTMLTableLine = CStr(strHTMLTableLine + StringTable.ReadString(135894) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) + IIf(DictionaryAddIn.SecondModuleEnabled, StringTable.ReadString(128440), "") + IIf(DictionaryAddIn.ThirdModuleEnabled, StringTable.ReadString(128457), "") + IIf(DictionaryAddIn.FourthModuleEnabled, StringTable.ReadString(128488), "") + IIf(DictionaryAddIn.FifthModuleEnabled, StringTable.ReadString(128535), "") + StringTable.ReadString(128566))
        strHTMLTableLine &= StringTable.ReadString(128589)
        strHTMLTableLine &= StringTable.ReadString(128620)
        If DictionaryAddIn.ThirdModuleEnabled Then
            strHTMLTableLine &= StringTable.ReadString(186602)
            strHTMLTableLine &= StringTable.ReadString(186856)
            strHTMLTableLine &= StringTable.ReadString(187258)
            strHTMLTableLine &= StringTable.ReadString(135977)
            strHTMLTableLine &= StringTable.ReadString(154625)
            ' Nested inside the third-module block, so these fragments need both that flag and a
            ' row from the probe. The same fragment is appended twice.
            If hasRows Then
                strHTMLTableLine &= StringTable.ReadString(187450)
                strHTMLTableLine &= StringTable.ReadString(187450)
            End If
        End If
        strHTMLTableLine &= StringTable.ReadString(175070)
        strHTMLTableLine &= StringTable.ReadString(187774)
        ' Here fragment 176394 depends on FifthModuleEnabled. The short report appends it
        ' unconditionally.
        If DictionaryAddIn.FifthModuleEnabled Then
            strHTMLTableLine &= StringTable.ReadString(176394)
        End If
        strHTMLTableLine &= StringTable.ReadString(188148)
        strHTMLTableLine &= StringTable.ReadString(136125)
        If DictionaryAddIn.ThirdModuleEnabled Then
            strHTMLTableLine &= StringTable.ReadString(188324)
            strHTMLTableLine &= StringTable.ReadString(188724)
            strHTMLTableLine &= StringTable.ReadString(189062)
            strHTMLTableLine &= StringTable.ReadString(189456)
            strHTMLTableLine &= StringTable.ReadString(189864)
            strHTMLTableLine &= StringTable.ReadString(190190)
            strHTMLTableLine &= StringTable.ReadString(190520)
            strHTMLTableLine &= StringTable.ReadString(190838)
            ' Again requires both ThirdModuleEnabled and a row found by the probe, mirroring the
            ' earlier nested check.
            If hasRows Then
                strHTMLTableLine &= StringTable.ReadString(191158)
                strHTMLTableLine &= StringTable.ReadString(191484)
            End If
        End If
        If DictionaryAddIn.FifthModuleEnabled Then
            strHTMLTableLine &= StringTable.ReadString(191810)
            strHTMLTableLine &= StringTable.ReadString(192082)
            strHTMLTableLine &= StringTable.ReadString(192352)
            strHTMLTableLine &= StringTable.ReadString(192628)
            strHTMLTableLine &= StringTable.ReadString(192900)
            strHTMLTableLine &= StringTable.ReadString(193192)
            strHTMLTableLine &= StringTable.ReadString(193478)
            strHTMLTableLine &= StringTable.ReadString(193754)
            strHTMLTableLine &= StringTable.ReadString(194034)
            strHTMLTableLine &= StringTable.ReadString(194306)
            strHTMLTableLine &= StringTable.ReadString(194600)
            strHTMLTableLine &= StringTable.ReadString(194892)
            strHTMLTableLine &= StringTable.ReadString(195178)
            strHTMLTableLine &= StringTable.ReadString(195446)
        End If
        strHTMLTableLine &= StringTable.ReadString(195704)
        strHTMLTableLine &= StringTable.ReadString(196094)
        strHTMLTableLine &= StringTable.ReadString(196480)
        strHTMLTableLine &= StringTable.ReadString(196868)
        ' Appended only while Importing is set. The same flag also picks which of two fragments
        ' the summary shows above.
        If DictionaryAddIn.Importing Then
            strHTMLTableLine &= StringTable.ReadString(197210)
            strHTMLTableLine &= StringTable.ReadString(197546)
            strHTMLTableLine &= StringTable.ReadString(197884)
            strHTMLTableLine &= StringTable.ReadString(198210)
            strHTMLTableLine &= StringTable.ReadString(198540)
            strHTMLTableLine &= StringTable.ReadString(198880)
            strHTMLTableLine &= StringTable.ReadString(199218)
            strHTMLTableLine &= StringTable.ReadString(199572)
        End If
        If DictionaryAddIn.ThirdModuleEnabled Then
            strHTMLTableLine &= StringTable.ReadString(199878)
        End If
        If DictionaryAddIn.FourthModuleEnabled Then
            strHTMLTableLine &= StringTable.ReadString(200194)
            strHTMLTableLine &= StringTable.ReadString(200534)
            strHTMLTableLine &= StringTable.ReadString(200848)
            strHTMLTableLine &= StringTable.ReadString(201164)
            strHTMLTableLine &= StringTable.ReadString(201500)
            strHTMLTableLine &= StringTable.ReadString(201822)
            strHTMLTableLine &= StringTable.ReadString(202136)
            strHTMLTableLine &= StringTable.ReadString(202500)
            strHTMLTableLine &= StringTable.ReadString(202866)
            strHTMLTableLine &= StringTable.ReadString(203226)
            strHTMLTableLine &= StringTable.ReadString(203586)
            strHTMLTableLine &= StringTable.ReadString(203928)
        End If
        ' SixthModuleEnabled takes no part in the header summary. It only decides whether this
        ' section is added.
        If DictionaryAddIn.SixthModuleEnabled Then
            strHTMLTableLine &= StringTable.ReadString(204258)
            strHTMLTableLine &= StringTable.ReadString(204652)
            strHTMLTableLine &= StringTable.ReadString(205046)
            strHTMLTableLine &= StringTable.ReadString(205440)
            strHTMLTableLine &= StringTable.ReadString(205834)
        End If
        ' Closing fragment for the full report. The short and minimal reports end with 135409
        ' instead.
        strHTMLTableLine &= StringTable.ReadString(206228)
        ' The whole report is passed in one call, after every conditional section has been
        ' decided.
        CopyFormattedText(strHTMLTableLine)
    End Sub

    ''' <summary>
    ''' Builds the mid-length report without any database access. Its body depends on the Importing
    ''' flag and on nothing else.
    ''' </summary>
    Public Shared Sub BuildShortReport()
        ' Clearing comes first here, before any fragment is read, unlike the full report where it
        ' follows the probe.
        Clipboard.Clear()
        ' Same layout as the full report's first line but with title fragment 206287, so only the
        ' title and the body set this report apart in its header.
        Dim strHTMLTableLine As String = StringTable.ReadString(206287) & System.Reflection.Assembly.GetExecutingAssembly().GetName.Version.ToString & StringTable.ReadString(127907)
        strHTMLTableLine &= StringTable.ReadString(127946)
        strHTMLTableLine &= StringTable.ReadString(206539)
        strHTMLTableLine &= StringTable.ReadString(128097)
        ' Identical summary expression to the full report, so the three reports describe the flags
        ' the same way.
        strHTMLTableLine = CStr(strHTMLTableLine + StringTable.ReadString(135894) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) + IIf(DictionaryAddIn.SecondModuleEnabled, StringTable.ReadString(128440), "") + IIf(DictionaryAddIn.ThirdModuleEnabled, StringTable.ReadString(128457), "") + IIf(DictionaryAddIn.FourthModuleEnabled, StringTable.ReadString(128488), "") + IIf(DictionaryAddIn.FifthModuleEnabled, StringTable.ReadString(128535), "") + StringTable.ReadString(128566))
        strHTMLTableLine &= StringTable.ReadString(128589)
        strHTMLTableLine &= StringTable.ReadString(128620)
        If DictionaryAddIn.Importing Then
            strHTMLTableLine &= StringTable.ReadString(206705)
            strHTMLTableLine &= StringTable.ReadString(206927)
            strHTMLTableLine &= StringTable.ReadString(207311)
            strHTMLTableLine &= StringTable.ReadString(207615)
            ' The same fragment is appended ten times in a row while Importing is set.
            strHTMLTableLine &= StringTable.ReadString(207615)
            strHTMLTableLine &= StringTable.ReadString(207615)
            strHTMLTableLine &= StringTable.ReadString(207615)
            strHTMLTableLine &= StringTable.ReadString(207615)
            strHTMLTableLine &= StringTable.ReadString(207615)
            strHTMLTableLine &= StringTable.ReadString(207615)
            strHTMLTableLine &= StringTable.ReadString(207615)
            strHTMLTableLine &= StringTable.ReadString(207615)
            strHTMLTableLine &= StringTable.ReadString(207615)
        End If
        strHTMLTableLine &= StringTable.ReadString(175070)
        strHTMLTableLine &= StringTable.ReadString(187774)
        ' Unlike the full report, this fragment does not depend on FifthModuleEnabled.
        strHTMLTableLine &= StringTable.ReadString(176394)
        strHTMLTableLine &= StringTable.ReadString(136125)
        ' A second Importing-only block. When the flag is off, the report goes straight from the
        ' shared fragments to the closing rows.
        If DictionaryAddIn.Importing Then
            strHTMLTableLine &= StringTable.ReadString(207765)
            strHTMLTableLine &= StringTable.ReadString(208115)
            strHTMLTableLine &= StringTable.ReadString(208485)
            strHTMLTableLine &= StringTable.ReadString(208783)
            strHTMLTableLine &= StringTable.ReadString(209089)
            strHTMLTableLine &= StringTable.ReadString(209451)
            strHTMLTableLine &= StringTable.ReadString(209733)
            strHTMLTableLine &= StringTable.ReadString(210029)
            strHTMLTableLine &= StringTable.ReadString(210321)
            strHTMLTableLine &= StringTable.ReadString(210595)
            strHTMLTableLine &= StringTable.ReadString(210877)
            strHTMLTableLine &= StringTable.ReadString(211173)
            strHTMLTableLine &= StringTable.ReadString(211463)
        End If
        strHTMLTableLine &= StringTable.ReadString(211753)
        strHTMLTableLine &= StringTable.ReadString(212103)
        strHTMLTableLine &= StringTable.ReadString(212451)
        strHTMLTableLine &= StringTable.ReadString(212801)
        ' Shared closing fragment, also used by the minimal report.
        strHTMLTableLine &= StringTable.ReadString(135409)
        CopyFormattedText(strHTMLTableLine)
    End Sub

    ''' <summary>
    ''' Builds the shortest report. Its body varies only with ThirdModuleEnabled, apart from the
    ''' flag-driven summary in the header.
    ''' </summary>
    Public Shared Sub BuildMinimalReport()
        Clipboard.Clear()
        ' Title fragment 213079 is the only header piece unique to this report, apart from 213317
        ' two lines later.
        Dim strHTMLTableLine As String = StringTable.ReadString(213079) & System.Reflection.Assembly.GetExecutingAssembly().GetName.Version.ToString & StringTable.ReadString(127907)
        strHTMLTableLine &= StringTable.ReadString(127946)
        strHTMLTableLine &= StringTable.ReadString(213317)
        strHTMLTableLine &= StringTable.ReadString(128097)
        strHTMLTableLine = CStr(strHTMLTableLine + StringTable.ReadString(135894) + IIf(DictionaryAddIn.Importing, StringTable.ReadString(128408), StringTable.ReadString(128425)) + IIf(DictionaryAddIn.SecondModuleEnabled, StringTable.ReadString(128440), "") + IIf(DictionaryAddIn.ThirdModuleEnabled, StringTable.ReadString(128457), "") + IIf(DictionaryAddIn.FourthModuleEnabled, StringTable.ReadString(128488), "") + IIf(DictionaryAddIn.FifthModuleEnabled, StringTable.ReadString(128535), "") + StringTable.ReadString(128566))
        strHTMLTableLine &= StringTable.ReadString(128589)
        strHTMLTableLine &= StringTable.ReadString(128620)
        ' Appended right after the shared header fragments, before the optional third-module rows.
        strHTMLTableLine &= StringTable.ReadString(129652)
        If DictionaryAddIn.ThirdModuleEnabled Then
            strHTMLTableLine &= StringTable.ReadString(213473)
            strHTMLTableLine &= StringTable.ReadString(213598)
        End If
        ' Fragment 213762 is appended twice, once on each side of 213871.
        strHTMLTableLine &= StringTable.ReadString(213762)
        strHTMLTableLine &= StringTable.ReadString(213871)
        strHTMLTableLine &= StringTable.ReadString(213762)
        strHTMLTableLine &= StringTable.ReadString(214023)
        strHTMLTableLine &= StringTable.ReadString(130777)
        strHTMLTableLine &= StringTable.ReadString(214215)
        ' A second third-module block. With the flag off, the fixed rows from 217932 onward follow
        ' directly after 214215.
        If DictionaryAddIn.ThirdModuleEnabled Then
            strHTMLTableLine &= StringTable.ReadString(214252)
            strHTMLTableLine &= StringTable.ReadString(214658)
            strHTMLTableLine &= StringTable.ReadString(215068)
            strHTMLTableLine &= StringTable.ReadString(215474)
            strHTMLTableLine &= StringTable.ReadString(215868)
            strHTMLTableLine &= StringTable.ReadString(216268)
            strHTMLTableLine &= StringTable.ReadString(216616)
            strHTMLTableLine &= StringTable.ReadString(216950)
            strHTMLTableLine &= StringTable.ReadString(217288)
            strHTMLTableLine &= StringTable.ReadString(217618)
        End If
        ' These fixed rows are appended whatever the flags are, so every minimal report carries
        ' them.
        strHTMLTableLine &= StringTable.ReadString(217932)
        strHTMLTableLine &= StringTable.ReadString(218318)
        strHTMLTableLine &= StringTable.ReadString(218652)
        strHTMLTableLine &= StringTable.ReadString(219062)
        strHTMLTableLine &= StringTable.ReadString(219382)
        strHTMLTableLine &= StringTable.ReadString(219698)
        strHTMLTableLine &= StringTable.ReadString(220014)
        strHTMLTableLine &= StringTable.ReadString(220338)
        strHTMLTableLine &= StringTable.ReadString(220668)
        strHTMLTableLine &= StringTable.ReadString(220986)
        strHTMLTableLine &= StringTable.ReadString(221302)
        strHTMLTableLine &= StringTable.ReadString(221622)
        strHTMLTableLine &= StringTable.ReadString(221940)
        strHTMLTableLine &= StringTable.ReadString(222260)
        strHTMLTableLine &= StringTable.ReadString(222598)
        strHTMLTableLine &= StringTable.ReadString(135409)
        ' Same hand-off as the other two reports: the finished string goes to CopyFormattedText
        ' once, after Clipboard.Clear has already run.
        CopyFormattedText(strHTMLTableLine)
    End Sub

End Class
End Namespace
