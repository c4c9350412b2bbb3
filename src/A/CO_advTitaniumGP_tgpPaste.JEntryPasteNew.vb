Namespace A
  Partial Public Class CO_advTitaniumGP_tgpPaste

    ''' <summary>
    ''' Loads the clipboard into dt and reads its header row to choose iPasteMode. It renames pasted
    ''' columns to fixed names, adds the names that were not pasted, and checks and defaults each
    ''' row from the journal entry window. It then appends to sSql one insert row per kept line and
    ''' one row per numbered sub-distribution found in the pasted columns. The batch is sent once,
    ''' through ExecuteNonQuery near the end, so an Exit Sub before that point sends none of the
    ''' built text.
    ''' </summary>
    Public Shared Sub CO_JEntryPaste_New(ByVal e As Object, ByVal g As System.EventArgs)

      Dim oFieldNames() As Object
      Dim oFieldOrdinals() As Object
      Dim oFieldTypes() As Object
      Dim sDefBatch As String
      ' Target column names in insert order. The same index selects the matching entries in
      ' sAPPLCableFormat and iDist, so the three arrays are read in step and have to stay aligned.
      Dim sApplyTo() As String
      Dim iDefJournal As Integer
      ' Per-column argument handed to CO_PrepSql when a value is written as quoted text; indexed
      ' like sApplyTo.
      Dim iDist() As Integer
      ' Per-column format code. The value loop compares it with two codes to pick numeric or date
      ' rendering, and quotes anything else as text.
      Dim sAPPLCableFormat() As String
      Dim bIsIntercompany As Boolean
      ' Chosen from the header row. It later decides the window checks, the journal column value,
      ' the save validation before the batch, and the window restore in Finally.
      Dim iPasteMode As Integer
      Dim i As Integer
      Dim sResult As String
      ' Entry-group counter for insert rows. It advances when the batch-cell test in the row loop
      ' fires and is written, padded, into each insert row; iLineCount numbers lines inside the
      ' current group and restarts with it.
      Dim iOurLine As Integer
      Dim iLineCount As Integer
      Dim bAccountCol As Boolean
      Dim bAmountCol As Boolean
      Dim bRevSet As Boolean
      Dim sCurColumn As String
      Dim bCreditCol As Boolean
      Dim bDebitCol As Boolean
      Dim bOptionCol As Boolean
      Dim bExtraCol As Boolean
      ' One command object serves both lookups and the final batch. Its text, type and timeout are
      ' reassigned before each use, and only the final batch adds a parameter.
      Dim sCmd As New SqlClient.SqlCommand
      Dim dt As New System.Data.DataTable
      Dim sRdr As SqlClient.SqlDataReader
      Dim sSql As String
      Dim sHeader As String
      Dim t As TimeSpan
      Dim start_query As DateTime
      Dim start As DateTime
      Dim dcPushDate As System.Data.DataColumn
      Dim sSeq As String
      Dim bSubFlagA As Boolean
      Dim bSubHasValue As Boolean
      Dim bSubDebit As Boolean
      Dim bSubCredit As Boolean
      Dim bSubRef As Boolean
      Dim bSubFlagB As Boolean
      Dim bSubDesc As Boolean
      Dim bSubNum2 As Boolean
      Dim bSubNum1 As Boolean
      Dim bSubFlagC As Boolean
      Dim bSubFlagD As Boolean
      Dim bSubText1 As Boolean
      Dim bSubText2 As Boolean
      Dim bSubFlagE As Boolean
      Dim bSubFlagF As Boolean
      Dim bSubFlagG As Boolean
      Dim bSubFlagH As Boolean
      Dim iSubLine As Integer
      ' Starts from a looked-up value and is replaced by the answer to the amount prompt. The row
      ' filter compares it with two values to decide which rows go into the batch.
      Dim iAnswer As Integer
      Dim bHasSubColumns As Boolean
      Dim sLoopInfo As String
      Dim sColName As String
      Dim iSubExtra As Integer
      Dim sSubExtra As String
      Dim dSubDebit As Decimal
      Dim dSubCredit As Decimal
      Dim sSubRef As String
      Dim iSubCount As Integer
      Dim sSubDesc As String
      Dim iSubNum2 As Integer
      Dim iSubNum1 As Integer
      Dim iSubNum6 As Integer
      Dim iSubNum5 As Integer
      Dim sSubText1 As String
      Dim sSubText2 As String
      Dim bSubOption As Boolean
      Dim dtSubDate As DateTime
      Dim iSubNum3 As Integer
      Dim iSubNum4 As Integer
      Dim bZeroAmounts As Boolean
      Dim iHdr As Integer
      Dim iRow As Integer
      Dim iFld As Integer
      Dim sDate As String
      Dim iSubRow As Integer
      Dim iSeq As Integer
      Dim sTiming As String
      ' Passed to CO_advMessage where no explicit color is given. It is not assigned in this
      ' method, so it holds the default Color value.
      Dim clrMsg As System.Drawing.Color
      Dim sDrCr As String

      ' Starting values for the intercompany flag and the two line counters. The flag is replaced
      ' from the window once the paste proceeds; iOurLine and iLineCount keep these values until
      ' the row loop advances them.
      bIsIntercompany = tgpCO.CO_TGPAdjustments(161780) <> 0
      iOurLine = tgpCO.CO_TGPAdjustments(161784)
      iLineCount = tgpCO.CO_TGPAdjustments(161788)
      i = tgpCO.CO_TGPAdjustments(161792)
      ' Start of the whole run; Finally subtracts it from Now for the total elapsed time.
      start = Now

      ' CO_Clipboard2DataTable fills dt and returns False when it finds nothing usable. In that
      ' case CO_advTemplate asks the user, and when its answer equals the looked-up value the
      ' journal entry template is produced instead of a paste.
      If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dt) Then
        'No usable data on the clipboard, offer the template
        If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(tgpText.CO_TGPString(1850628), tgpText.CO_TGPString(1850876), tgpCO.CO_TGPAdjustments(161796), tgpCO.CO_TGPAdjustments(161800), tgpCO.CO_TGPAdjustments(161804)) = tgpCO.CO_TGPAdjustments(161808) Then CO_advTitaniumGP_tgpPasteTemplates.CO_GetJournalEntryTemplate()
      Else
        ' Comparison binds tighter than And, so this reads as: disabled, And the free flag as 1/0
        ' equals the looked-up value. When both hold, a message is shown and nothing is pasted.
        If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP And If(CO_advTitaniumGP_TitaniumGP.CO_FreeVersion, 1, 0) = tgpCO.CO_TGPAdjustments(161812) Then
          Dim bFreeMsg As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(tgpText.CO_TGPString(80009), tgpText.CO_TGPString(80245), tgpCO.CO_TGPAdjustments(161816), tgpCO.CO_TGPAdjustments(161820), "", clrMsg, tgpText.CO_TGPString(16354))
        Else
          ' Window values captured before any row work. sDefBatch fills blank batch cells, and
          ' iDefJournal goes into the journal column and is written back in Finally. The
          ' intercompany flag decides whether accounts pass through CO_PrepAccount and whether the
          ' intercompany-ID check can stop the paste.
          sDefBatch = CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.BatchNumber.Value.ToString.Trim
          iDefJournal = CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.JournalEntry.Value
          bIsIntercompany = CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.LocalIntercompany.Value
          ' Default mode, replaced below when the header row shows a column that
          ' CO_TGPString(200598) lists.
          iPasteMode = tgpCO.CO_TGPAdjustments(161824)

          ' Looks for a header whose normalized name occurs inside the looked-up list text and
          ' whose cell is not blank. Each match assigns the same mode, so one match is enough. The
          ' Length comparison rejects blank cells, which Contains alone would accept if they
          ' normalize to an empty string, because Contains returns True for an empty argument.
          For i = tgpCO.CO_TGPAdjustments(161828) To dt.Columns.Count - tgpCO.CO_TGPAdjustments(161832) Step tgpCO.CO_TGPAdjustments(161852)
            If tgpText.CO_TGPString(200598).Contains(CStr(CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dt.Rows(tgpCO.CO_TGPAdjustments(161836))(i).ToString))) And dt.Rows(tgpCO.CO_TGPAdjustments(161840))(i).ToString.Trim.Length > tgpCO.CO_TGPAdjustments(161844) Then iPasteMode = tgpCO.CO_TGPAdjustments(161848)
          Next i

          ' In this mode the window must already hold a reference, a source document and a journal
          ' number not below the looked-up minimum. Otherwise a gold warning is shown and the
          ' method ends before the Try block, so the Finally restore does not run.
          If iPasteMode = tgpCO.CO_TGPAdjustments(161856) Then
            If CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.Reference.Value.Trim = "" Or CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.SourceDocument.Value.Trim = "" Or CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.JournalEntry.Value < tgpCO.CO_TGPAdjustments(161876) Then
              Dim bTemplateMsg As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(tgpText.CO_TGPString(1850921), tgpText.CO_TGPString(1851205), tgpCO.CO_TGPAdjustments(161880), tgpCO.CO_TGPAdjustments(161884), tgpText.CO_TGPString(428237), System.Drawing.Color.Gold, tgpText.CO_TGPString(16354))
              Exit Sub
            End If
            ' Opens the shared connection CO_sConn, with a flag argument taken from a looked-up
            ' value.
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(tgpCO.CO_TGPAdjustments(161888) <> 0)
            ' The journal number is an Integer, so its ToString puts only digits, and a minus sign
            ' for negatives, into the query text.
            sSql = tgpText.CO_TGPString(1851294) & iDefJournal.ToString
            sCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            sCmd.CommandType = CType(tgpCO.CO_TGPAdjustments(161892), CommandType)
            sCmd.CommandText = sSql
            sCmd.CommandTimeout = tgpCO.CO_TGPAdjustments(161896)
            ' Read moves to the first row, but HasRows reports whether the result had rows
            ' regardless of that call. When the HasRows test as 1/0 equals the looked-up value, a
            ' message is shown and the method ends.
            sRdr = sCmd.ExecuteReader()
            Dim bReadFirst As Boolean = sRdr.Read()
            If If(sRdr.HasRows, 1, 0) = tgpCO.CO_TGPAdjustments(161900) Then
              CO_advTitaniumGP_TitaniumGP.CO_advMessage(tgpText.CO_TGPString(1851373), tgpText.CO_TGPString(1850876), tgpCO.CO_TGPAdjustments(161904), tgpCO.CO_TGPAdjustments(161908), "", clrMsg, tgpText.CO_TGPString(16354))
              ' Closed on this exit path as well, so the shared connection is not left holding an
              ' open reader.
              sRdr.Close()
              Exit Sub
            End If
            ' Must be closed before the next ExecuteReader on the same connection; a second reader
            ' on a connection with an open one fails unless multiple active result sets are
            ' enabled.
            sRdr.Close()
          End If

          'Check whether the journal entry was already added
          sSql = tgpText.CO_TGPString(1851545) & iDefJournal.ToString
          ' Second lookup for the same journal number, on the same command object and shared
          ' connection.
          sCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
          sCmd.CommandType = CType(tgpCO.CO_TGPAdjustments(161912), CommandType)
          sCmd.CommandText = sSql
          sCmd.CommandTimeout = tgpCO.CO_TGPAdjustments(161916)
          sRdr = sCmd.ExecuteReader()
          Dim bReadSecond As Boolean = sRdr.Read()
          If sRdr.HasRows Then
            ' The MessageBox result is cast to Integer and compared with one looked-up value, and
            ' that 1/0 outcome is compared with another. On a match the reader is closed and the
            ' paste stops before anything is built.
            If If(CInt(System.Windows.Forms.MessageBox.Show(tgpText.CO_TGPString(1851624), tgpText.CO_TGPString(1850876), CType(tgpCO.CO_TGPAdjustments(161920), MessageBoxButtons), CType(tgpCO.CO_TGPAdjustments(161924), MessageBoxIcon), CType(tgpCO.CO_TGPAdjustments(161928), MessageBoxDefaultButton))) = tgpCO.CO_TGPAdjustments(161932), 1, 0) = tgpCO.CO_TGPAdjustments(161936) Then
              sRdr.Close()
              Exit Sub
            End If
          End If
          ' Closed on the continuing path too, before the connection is reused for the final
          ' batch.
          sRdr.Close()

          ' Column-presence flags start from looked-up values. The renaming loop sets them when it
          ' recognizes the matching header, and the required-column check and the second
          ' extra-column pass read them afterwards.
          bRevSet = tgpCO.CO_TGPAdjustments(161940) <> 0
          bAccountCol = tgpCO.CO_TGPAdjustments(161944) <> 0
          bAmountCol = tgpCO.CO_TGPAdjustments(161948) <> 0
          bDebitCol = tgpCO.CO_TGPAdjustments(161952) <> 0
          bCreditCol = tgpCO.CO_TGPAdjustments(161956) <> 0
          bOptionCol = tgpCO.CO_TGPAdjustments(161960) <> 0
          bExtraCol = tgpCO.CO_TGPAdjustments(161964) <> 0
          ' All three arrays are sized from looked-up counts and filled at fixed indices below.
          ' The value loop indexes them together with iFld up to sApplyTo.Length, so
          ' sAPPLCableFormat and iDist need at least as many entries as sApplyTo.
          ReDim sApplyTo(tgpCO.CO_TGPAdjustments(161968) - 1)
          ReDim iDist(tgpCO.CO_TGPAdjustments(161972) - 1)
          ReDim sAPPLCableFormat(tgpCO.CO_TGPAdjustments(161976) - 1)

          ' These are the names the renaming loop gives to pasted columns; the add-missing loop
          ' creates the rest, and the header loop writes them into each insert's column list.
          ' Reordering here changes the column list and the value order together.
          sApplyTo(tgpCO.CO_TGPAdjustments(161980)) = tgpText.CO_TGPString(83892)
          sApplyTo(tgpCO.CO_TGPAdjustments(161984)) = tgpText.CO_TGPString(83426)
          sApplyTo(tgpCO.CO_TGPAdjustments(161988)) = tgpText.CO_TGPString(83458)
          sApplyTo(tgpCO.CO_TGPAdjustments(161992)) = tgpText.CO_TGPString(83443)
          sApplyTo(tgpCO.CO_TGPAdjustments(161996)) = tgpText.CO_TGPString(1851745)
          sApplyTo(tgpCO.CO_TGPAdjustments(162000)) = tgpText.CO_TGPString(1851762)
          sApplyTo(tgpCO.CO_TGPAdjustments(162004)) = tgpText.CO_TGPString(83475)
          sApplyTo(tgpCO.CO_TGPAdjustments(162008)) = tgpText.CO_TGPString(1246741)
          sApplyTo(tgpCO.CO_TGPAdjustments(162012)) = tgpText.CO_TGPString(1851779)
          sApplyTo(tgpCO.CO_TGPAdjustments(162016)) = tgpText.CO_TGPString(1851796)
          sApplyTo(tgpCO.CO_TGPAdjustments(162020)) = tgpText.CO_TGPString(1851813)
          sApplyTo(tgpCO.CO_TGPAdjustments(162024)) = tgpText.CO_TGPString(1851830)
          sApplyTo(tgpCO.CO_TGPAdjustments(162028)) = tgpText.CO_TGPString(1851847)
          sApplyTo(tgpCO.CO_TGPAdjustments(162032)) = tgpText.CO_TGPString(1851864)
          sApplyTo(tgpCO.CO_TGPAdjustments(162036)) = tgpText.CO_TGPString(1851885)
          sApplyTo(tgpCO.CO_TGPAdjustments(162040)) = tgpText.CO_TGPString(1851904)
          sApplyTo(tgpCO.CO_TGPAdjustments(162044)) = tgpText.CO_TGPString(205212)
          sApplyTo(tgpCO.CO_TGPAdjustments(162048)) = tgpText.CO_TGPString(1851921)
          sApplyTo(tgpCO.CO_TGPAdjustments(162052)) = tgpText.CO_TGPString(428472)
          sApplyTo(tgpCO.CO_TGPAdjustments(162056)) = tgpText.CO_TGPString(84125)
          sApplyTo(tgpCO.CO_TGPAdjustments(162060)) = tgpText.CO_TGPString(593423)
          sApplyTo(tgpCO.CO_TGPAdjustments(162064)) = tgpText.CO_TGPString(593440)
          sApplyTo(tgpCO.CO_TGPAdjustments(162068)) = tgpText.CO_TGPString(205411)
          sApplyTo(tgpCO.CO_TGPAdjustments(162072)) = tgpText.CO_TGPString(593457)
          sApplyTo(tgpCO.CO_TGPAdjustments(162076)) = tgpText.CO_TGPString(593474)
          sApplyTo(tgpCO.CO_TGPAdjustments(162080)) = tgpText.CO_TGPString(593491)
          sApplyTo(tgpCO.CO_TGPAdjustments(162084)) = tgpText.CO_TGPString(593508)
          sApplyTo(tgpCO.CO_TGPAdjustments(162088)) = tgpText.CO_TGPString(593525)
          sApplyTo(tgpCO.CO_TGPAdjustments(162092)) = tgpText.CO_TGPString(593542)
          sApplyTo(tgpCO.CO_TGPAdjustments(162096)) = tgpText.CO_TGPString(593559)
          sApplyTo(tgpCO.CO_TGPAdjustments(162100)) = tgpText.CO_TGPString(593576)
          sApplyTo(tgpCO.CO_TGPAdjustments(162104)) = tgpText.CO_TGPString(593593)
          sApplyTo(tgpCO.CO_TGPAdjustments(162108)) = tgpText.CO_TGPString(593610)
          sApplyTo(tgpCO.CO_TGPAdjustments(162112)) = tgpText.CO_TGPString(593627)
          sApplyTo(tgpCO.CO_TGPAdjustments(162116)) = tgpText.CO_TGPString(205386)
          sApplyTo(tgpCO.CO_TGPAdjustments(162120)) = tgpText.CO_TGPString(176086)
          sApplyTo(tgpCO.CO_TGPAdjustments(162124)) = tgpText.CO_TGPString(176105)
          sApplyTo(tgpCO.CO_TGPAdjustments(162128)) = tgpText.CO_TGPString(176124)
          sApplyTo(tgpCO.CO_TGPAdjustments(162132)) = tgpText.CO_TGPString(176143)
          sApplyTo(tgpCO.CO_TGPAdjustments(162136)) = tgpText.CO_TGPString(176162)
          sApplyTo(tgpCO.CO_TGPAdjustments(162140)) = tgpText.CO_TGPString(1851944)
          sApplyTo(tgpCO.CO_TGPAdjustments(162144)) = tgpText.CO_TGPString(593746)
          sApplyTo(tgpCO.CO_TGPAdjustments(162148)) = tgpText.CO_TGPString(1851953)
          sApplyTo(tgpCO.CO_TGPAdjustments(162152)) = tgpText.CO_TGPString(398236)
          sApplyTo(tgpCO.CO_TGPAdjustments(162156)) = tgpText.CO_TGPString(1851976)
          sApplyTo(tgpCO.CO_TGPAdjustments(162160)) = tgpText.CO_TGPString(1851993)
          sApplyTo(tgpCO.CO_TGPAdjustments(162164)) = tgpText.CO_TGPString(1852008)
          sApplyTo(tgpCO.CO_TGPAdjustments(162168)) = tgpText.CO_TGPString(1852021)

          ' Three distinct codes appear. The one tested first in the value loop sends the value
          ' through CO_PrepAmount unquoted, and the one tested second takes the date path; any
          ' other code, the third included, is quoted as text through CO_PrepSql.
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162172)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162176)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162180)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162184)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162188)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162192)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162196)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162200)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162204)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162208)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162212)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162216)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162220)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162224)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162228)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162232)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162236)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162240)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162244)) = tgpText.CO_TGPString(156584)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162248)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162252)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162256)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162260)) = tgpText.CO_TGPString(156584)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162264)) = tgpText.CO_TGPString(156584)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162268)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162272)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162276)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162280)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162284)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162288)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162292)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162296)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162300)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162304)) = tgpText.CO_TGPString(156584)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162308)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162312)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162316)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162320)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162324)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162328)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162332)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162336)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162340)) = tgpText.CO_TGPString(156750)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162344)) = tgpText.CO_TGPString(156584)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162348)) = tgpText.CO_TGPString(156584)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162352)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162356)) = tgpText.CO_TGPString(156774)
          sAPPLCableFormat(tgpCO.CO_TGPAdjustments(162360)) = tgpText.CO_TGPString(156750)

          ' iDist(k) is handed to CO_PrepSql as its second argument when column k is written as
          ' text. Entries for numeric or date columns are filled but not read by the value loop.
          iDist(tgpCO.CO_TGPAdjustments(162364)) = tgpCO.CO_TGPAdjustments(162368)
          iDist(tgpCO.CO_TGPAdjustments(162372)) = tgpCO.CO_TGPAdjustments(162376)
          iDist(tgpCO.CO_TGPAdjustments(162380)) = tgpCO.CO_TGPAdjustments(162384)
          iDist(tgpCO.CO_TGPAdjustments(162388)) = tgpCO.CO_TGPAdjustments(162392)
          iDist(tgpCO.CO_TGPAdjustments(162396)) = tgpCO.CO_TGPAdjustments(162400)
          iDist(tgpCO.CO_TGPAdjustments(162404)) = tgpCO.CO_TGPAdjustments(162408)
          iDist(tgpCO.CO_TGPAdjustments(162412)) = tgpCO.CO_TGPAdjustments(162416)
          iDist(tgpCO.CO_TGPAdjustments(162420)) = tgpCO.CO_TGPAdjustments(162424)
          iDist(tgpCO.CO_TGPAdjustments(162428)) = tgpCO.CO_TGPAdjustments(162432)
          iDist(tgpCO.CO_TGPAdjustments(162436)) = tgpCO.CO_TGPAdjustments(162440)
          iDist(tgpCO.CO_TGPAdjustments(162444)) = tgpCO.CO_TGPAdjustments(162448)
          iDist(tgpCO.CO_TGPAdjustments(162452)) = tgpCO.CO_TGPAdjustments(162456)
          iDist(tgpCO.CO_TGPAdjustments(162460)) = tgpCO.CO_TGPAdjustments(162464)
          iDist(tgpCO.CO_TGPAdjustments(162468)) = tgpCO.CO_TGPAdjustments(162472)
          iDist(tgpCO.CO_TGPAdjustments(162476)) = tgpCO.CO_TGPAdjustments(162480)
          iDist(tgpCO.CO_TGPAdjustments(162484)) = tgpCO.CO_TGPAdjustments(162488)
          iDist(tgpCO.CO_TGPAdjustments(162492)) = tgpCO.CO_TGPAdjustments(162496)
          iDist(tgpCO.CO_TGPAdjustments(162500)) = tgpCO.CO_TGPAdjustments(162504)
          iDist(tgpCO.CO_TGPAdjustments(162508)) = tgpCO.CO_TGPAdjustments(162512)
          iDist(tgpCO.CO_TGPAdjustments(162516)) = tgpCO.CO_TGPAdjustments(162520)
          iDist(tgpCO.CO_TGPAdjustments(162524)) = tgpCO.CO_TGPAdjustments(162528)
          iDist(tgpCO.CO_TGPAdjustments(162532)) = tgpCO.CO_TGPAdjustments(162536)
          iDist(tgpCO.CO_TGPAdjustments(162540)) = tgpCO.CO_TGPAdjustments(162544)
          iDist(tgpCO.CO_TGPAdjustments(162548)) = tgpCO.CO_TGPAdjustments(162552)
          iDist(tgpCO.CO_TGPAdjustments(162556)) = tgpCO.CO_TGPAdjustments(162560)
          iDist(tgpCO.CO_TGPAdjustments(162564)) = tgpCO.CO_TGPAdjustments(162568)
          iDist(tgpCO.CO_TGPAdjustments(162572)) = tgpCO.CO_TGPAdjustments(162576)
          iDist(tgpCO.CO_TGPAdjustments(162580)) = tgpCO.CO_TGPAdjustments(162584)
          iDist(tgpCO.CO_TGPAdjustments(162588)) = tgpCO.CO_TGPAdjustments(162592)
          iDist(tgpCO.CO_TGPAdjustments(162596)) = tgpCO.CO_TGPAdjustments(162600)
          iDist(tgpCO.CO_TGPAdjustments(162604)) = tgpCO.CO_TGPAdjustments(162608)
          iDist(tgpCO.CO_TGPAdjustments(162612)) = tgpCO.CO_TGPAdjustments(162616)
          iDist(tgpCO.CO_TGPAdjustments(162620)) = tgpCO.CO_TGPAdjustments(162624)
          iDist(tgpCO.CO_TGPAdjustments(162628)) = tgpCO.CO_TGPAdjustments(162632)
          iDist(tgpCO.CO_TGPAdjustments(162636)) = tgpCO.CO_TGPAdjustments(162640)
          iDist(tgpCO.CO_TGPAdjustments(162644)) = tgpCO.CO_TGPAdjustments(162648)
          iDist(tgpCO.CO_TGPAdjustments(162652)) = tgpCO.CO_TGPAdjustments(162656)
          iDist(tgpCO.CO_TGPAdjustments(162660)) = tgpCO.CO_TGPAdjustments(162664)
          iDist(tgpCO.CO_TGPAdjustments(162668)) = tgpCO.CO_TGPAdjustments(162672)
          iDist(tgpCO.CO_TGPAdjustments(162676)) = tgpCO.CO_TGPAdjustments(162680)
          iDist(tgpCO.CO_TGPAdjustments(162684)) = tgpCO.CO_TGPAdjustments(162688)
          iDist(tgpCO.CO_TGPAdjustments(162692)) = tgpCO.CO_TGPAdjustments(162696)
          iDist(tgpCO.CO_TGPAdjustments(162700)) = tgpCO.CO_TGPAdjustments(162704)
          iDist(tgpCO.CO_TGPAdjustments(162708)) = tgpCO.CO_TGPAdjustments(162712)
          iDist(tgpCO.CO_TGPAdjustments(162716)) = tgpCO.CO_TGPAdjustments(162720)
          iDist(tgpCO.CO_TGPAdjustments(162724)) = tgpCO.CO_TGPAdjustments(162728)
          iDist(tgpCO.CO_TGPAdjustments(162732)) = tgpCO.CO_TGPAdjustments(162736)
          iDist(tgpCO.CO_TGPAdjustments(162740)) = tgpCO.CO_TGPAdjustments(162744)

          ' oFieldNames lists further columns that the late-bound loop after the add-missing loop
          ' makes sure dt has. Several of these names are also rename targets in the renaming
          ' chain.
          ReDim oFieldNames(tgpCO.CO_TGPAdjustments(162748) - 1)
          ReDim oFieldOrdinals(tgpCO.CO_TGPAdjustments(162752) - 1)
          ReDim oFieldTypes(tgpCO.CO_TGPAdjustments(162756) - 1)
          oFieldNames(tgpCO.CO_TGPAdjustments(162760)) = tgpText.CO_TGPString(969306)
          oFieldNames(tgpCO.CO_TGPAdjustments(162764)) = tgpText.CO_TGPString(969323)
          oFieldNames(tgpCO.CO_TGPAdjustments(162768)) = tgpText.CO_TGPString(1852032)
          oFieldNames(tgpCO.CO_TGPAdjustments(162772)) = tgpText.CO_TGPString(83475)
          oFieldNames(tgpCO.CO_TGPAdjustments(162776)) = tgpText.CO_TGPString(83443)
          oFieldNames(tgpCO.CO_TGPAdjustments(162780)) = tgpText.CO_TGPString(593349)
          oFieldNames(tgpCO.CO_TGPAdjustments(162784)) = tgpText.CO_TGPString(211059)
          oFieldNames(tgpCO.CO_TGPAdjustments(162788)) = tgpText.CO_TGPString(84444)
          oFieldNames(tgpCO.CO_TGPAdjustments(162792)) = tgpText.CO_TGPString(84461)
          oFieldNames(tgpCO.CO_TGPAdjustments(162796)) = tgpText.CO_TGPString(1852057)
          oFieldNames(tgpCO.CO_TGPAdjustments(162800)) = tgpText.CO_TGPString(1852088)
          oFieldNames(tgpCO.CO_TGPAdjustments(162804)) = tgpText.CO_TGPString(1852121)
          oFieldNames(tgpCO.CO_TGPAdjustments(162808)) = tgpText.CO_TGPString(1852154)
          oFieldNames(tgpCO.CO_TGPAdjustments(162812)) = tgpText.CO_TGPString(1852175)
          oFieldNames(tgpCO.CO_TGPAdjustments(162816)) = tgpText.CO_TGPString(1852198)
          oFieldNames(tgpCO.CO_TGPAdjustments(162820)) = tgpText.CO_TGPString(1852231)
          oFieldNames(tgpCO.CO_TGPAdjustments(162824)) = tgpText.CO_TGPString(1852266)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162828)) = tgpCO.CO_TGPAdjustments(162832)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162836)) = tgpCO.CO_TGPAdjustments(162840)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162844)) = tgpCO.CO_TGPAdjustments(162848)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162852)) = tgpCO.CO_TGPAdjustments(162856)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162860)) = tgpCO.CO_TGPAdjustments(162864)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162868)) = tgpCO.CO_TGPAdjustments(162872)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162876)) = tgpCO.CO_TGPAdjustments(162880)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162884)) = tgpCO.CO_TGPAdjustments(162888)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162892)) = tgpCO.CO_TGPAdjustments(162896)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162900)) = tgpCO.CO_TGPAdjustments(162904)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162908)) = tgpCO.CO_TGPAdjustments(162912)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162916)) = tgpCO.CO_TGPAdjustments(162920)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162924)) = tgpCO.CO_TGPAdjustments(162928)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162932)) = tgpCO.CO_TGPAdjustments(162936)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162940)) = tgpCO.CO_TGPAdjustments(162944)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162948)) = tgpCO.CO_TGPAdjustments(162952)
          oFieldOrdinals(tgpCO.CO_TGPAdjustments(162956)) = tgpCO.CO_TGPAdjustments(162960)
          oFieldTypes(tgpCO.CO_TGPAdjustments(162964)) = tgpText.CO_TGPString(156774)
          oFieldTypes(tgpCO.CO_TGPAdjustments(162968)) = tgpText.CO_TGPString(156774)
          oFieldTypes(tgpCO.CO_TGPAdjustments(162972)) = tgpText.CO_TGPString(156774)
          oFieldTypes(tgpCO.CO_TGPAdjustments(162976)) = tgpText.CO_TGPString(156750)
          oFieldTypes(tgpCO.CO_TGPAdjustments(162980)) = tgpText.CO_TGPString(156774)
          oFieldTypes(tgpCO.CO_TGPAdjustments(162984)) = tgpText.CO_TGPString(156750)
          oFieldTypes(tgpCO.CO_TGPAdjustments(162988)) = tgpText.CO_TGPString(156750)
          oFieldTypes(tgpCO.CO_TGPAdjustments(162992)) = tgpText.CO_TGPString(156750)
          oFieldTypes(tgpCO.CO_TGPAdjustments(162996)) = tgpText.CO_TGPString(156750)
          oFieldTypes(tgpCO.CO_TGPAdjustments(163000)) = tgpText.CO_TGPString(156774)
          oFieldTypes(tgpCO.CO_TGPAdjustments(163004)) = tgpText.CO_TGPString(729820)
          oFieldTypes(tgpCO.CO_TGPAdjustments(163008)) = tgpText.CO_TGPString(156584)
          oFieldTypes(tgpCO.CO_TGPAdjustments(163012)) = tgpText.CO_TGPString(156750)
          oFieldTypes(tgpCO.CO_TGPAdjustments(163016)) = tgpText.CO_TGPString(156750)
          oFieldTypes(tgpCO.CO_TGPAdjustments(163020)) = tgpText.CO_TGPString(156774)
          oFieldTypes(tgpCO.CO_TGPAdjustments(163024)) = tgpText.CO_TGPString(156774)
          oFieldTypes(tgpCO.CO_TGPAdjustments(163028)) = tgpText.CO_TGPString(156774)

          Try
            ' Adds a column whose name and type come from looked-up strings, the type through
            ' Type.GetType. SetOrdinal shifts the columns after that position by one and carries
            ' their cells, so the header row still lines up with its columns in the loops that
            ' follow.
            dcPushDate = dt.Columns.Add(tgpText.CO_TGPString(1852305), System.Type.GetType(tgpText.CO_TGPString(1852318)))
            dcPushDate.SetOrdinal(tgpCO.CO_TGPAdjustments(163032))

            'Name the pasted columns by their header row
            For i = tgpCO.CO_TGPAdjustments(163036) To dt.Columns.Count - tgpCO.CO_TGPAdjustments(163040) Step tgpCO.CO_TGPAdjustments(163344)
              ' The header text is normalized by CO_FixColumnName and tested against one list per
              ' target; with ElseIf the first matching list wins. Some targets appear in more than
              ' one branch. Renaming a second column to a name dt already has throws
              ' DuplicateNameException, which the Catch shows as an error.
              sCurColumn = CStr(CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dt.Rows(tgpCO.CO_TGPAdjustments(163044))(i).ToString))
              If tgpText.CO_TGPString(1852345).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163048) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1851944)
              ElseIf tgpText.CO_TGPString(200598).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163052) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(83892)
              ElseIf tgpText.CO_TGPString(1852412).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163056) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(83426)
              ElseIf tgpText.CO_TGPString(1852499).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163060) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(398236)
              ElseIf tgpText.CO_TGPString(1852568).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163064) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1851976)
              ElseIf tgpText.CO_TGPString(1852619).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163068) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1851993)
              ElseIf tgpText.CO_TGPString(1852672).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163072) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1852008)
              ElseIf tgpText.CO_TGPString(1852689).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163076) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1852021)
              ElseIf tgpText.CO_TGPString(1852732).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163080) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(83458)
              ElseIf tgpText.CO_TGPString(1852781).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163084) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(83443)
              ElseIf tgpText.CO_TGPString(1852828).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163088) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1851745)
                ' Branches that rename to these targets also set the matching presence flag:
                ' bCreditCol here, then bDebitCol, bAmountCol, bAccountCol, bOptionCol and
                ' bExtraCol below.
                bCreditCol = tgpCO.CO_TGPAdjustments(163092) <> 0
              ElseIf tgpText.CO_TGPString(1852941).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163096) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1851762)
                bDebitCol = tgpCO.CO_TGPAdjustments(163100) <> 0
              ElseIf tgpText.CO_TGPString(1853036).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163104) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593733)
                bAmountCol = tgpCO.CO_TGPAdjustments(163108) <> 0
              ElseIf tgpText.CO_TGPString(1853083).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163112) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(83475)
                bAccountCol = tgpCO.CO_TGPAdjustments(163116) <> 0
              ElseIf tgpText.CO_TGPString(1853257).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163120) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1246741)
                bOptionCol = tgpCO.CO_TGPAdjustments(163124) <> 0
              ElseIf tgpText.CO_TGPString(1853362).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163128) Or sCurColumn.Length = tgpCO.CO_TGPAdjustments(163132) And sCurColumn = tgpText.CO_TGPString(1853502) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593746)
                bExtraCol = tgpCO.CO_TGPAdjustments(163144) <> 0
              ElseIf tgpText.CO_TGPString(1853509).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163148) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1851779)
              ElseIf tgpText.CO_TGPString(1853582).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163152) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1851796)
              ElseIf tgpText.CO_TGPString(1853657).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163156) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1851813)
              ElseIf tgpText.CO_TGPString(1853720).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163160) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1851830)
              ElseIf tgpText.CO_TGPString(1853787).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163164) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1851847)
              ElseIf tgpText.CO_TGPString(1853902).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163168) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1851864)
              ElseIf tgpText.CO_TGPString(1853981).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163172) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1851885)
              ElseIf tgpText.CO_TGPString(1854127).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163176) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1851904)
              ElseIf tgpText.CO_TGPString(209671).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163180) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(205212)
              ElseIf tgpText.CO_TGPString(1854174).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163184) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1851921)
              ElseIf tgpText.CO_TGPString(428731).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163188) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(428472)
              ElseIf tgpText.CO_TGPString(210020).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163192) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(84125)
              ElseIf tgpText.CO_TGPString(663912).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163196) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593423)
              ElseIf tgpText.CO_TGPString(663961).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163200) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593440)
              ElseIf tgpText.CO_TGPString(430667).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163204) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(205411)
              ElseIf tgpText.CO_TGPString(664006).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163208) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593457)
              ElseIf tgpText.CO_TGPString(664055).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163212) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593474)
              ElseIf tgpText.CO_TGPString(664122).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163216) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593491)
              ElseIf tgpText.CO_TGPString(664183).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163220) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593508)
              ElseIf tgpText.CO_TGPString(1854237).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163224) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593525)
              ElseIf tgpText.CO_TGPString(664331).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163228) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593542)
              ElseIf tgpText.CO_TGPString(664380).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163232) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593559)
              ElseIf tgpText.CO_TGPString(664449).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163236) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593576)
              ElseIf tgpText.CO_TGPString(1854336).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163240) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593593)
              ElseIf tgpText.CO_TGPString(664579).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163244) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593610)
              ElseIf tgpText.CO_TGPString(1854397).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163248) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593627)
              ElseIf tgpText.CO_TGPString(210344).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163252) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(205386)
              ElseIf tgpText.CO_TGPString(430889).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163256) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(176086)
              ElseIf tgpText.CO_TGPString(430980).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163260) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(176105)
              ElseIf tgpText.CO_TGPString(431071).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163264) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(176124)
              ElseIf tgpText.CO_TGPString(431162).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163268) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(176143)
              ElseIf tgpText.CO_TGPString(431253).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163272) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(176162)
              ElseIf tgpText.CO_TGPString(1854436).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163276) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(969306)
              ElseIf tgpText.CO_TGPString(1854457).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163280) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(969323)
              ElseIf tgpText.CO_TGPString(1854496).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163284) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1852032)
              ElseIf tgpText.CO_TGPString(1854525).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163288) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(83475)
              ElseIf tgpText.CO_TGPString(1854546).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163292) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(83443)
              ElseIf tgpText.CO_TGPString(1854565).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163296) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(593349)
              ElseIf tgpText.CO_TGPString(1854584).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163300) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(211059)
              ElseIf tgpText.CO_TGPString(1854605).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163304) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(84444)
              ElseIf tgpText.CO_TGPString(1854626).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163308) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(84461)
              ElseIf tgpText.CO_TGPString(1854655).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163312) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1852057)
              ElseIf tgpText.CO_TGPString(1854690).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163316) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1852088)
              ElseIf tgpText.CO_TGPString(1854727).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163320) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1852121)
              ElseIf tgpText.CO_TGPString(1854764).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163324) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1852154)
              ElseIf tgpText.CO_TGPString(1854789).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163328) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1852175)
              ElseIf tgpText.CO_TGPString(1854816).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163332) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1852198)
              ElseIf tgpText.CO_TGPString(1854853).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163336) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1852231)
              ElseIf tgpText.CO_TGPString(1854892).Contains(sCurColumn) And sCurColumn.Length > tgpCO.CO_TGPAdjustments(163340) Then
                dt.Columns(i).ColumnName = tgpText.CO_TGPString(1852266)
              End If
            Next i

            ' Second pass for the extra column, taken when the extra flag as 1/0 equals the
            ' looked-up value, the option flag is set and the mode matches. The header row still
            ' holds the pasted text, because renaming a column leaves its cells unchanged.
            If If(bExtraCol, 1, 0) = tgpCO.CO_TGPAdjustments(163348) And bOptionCol And iPasteMode = tgpCO.CO_TGPAdjustments(163352) Then
              For i = tgpCO.CO_TGPAdjustments(163356) To dt.Columns.Count - tgpCO.CO_TGPAdjustments(163360) Step tgpCO.CO_TGPAdjustments(163372)
                If tgpText.CO_TGPString(1854935).Contains(CStr(CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dt.Rows(tgpCO.CO_TGPAdjustments(163364))(i).ToString))) Then
                  dt.Columns(i).ColumnName = tgpText.CO_TGPString(593746)
                  bExtraCol = tgpCO.CO_TGPAdjustments(163368) <> 0
                End If
              Next i
            End If

            ' IndexOf returns -1 for a name dt lacks. That result, compared and turned into 1/0,
            ' decides whether the free-version message is shown and the paste stops; Finally still
            ' runs, because this exit is inside Try.
            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
              If If(dt.Columns.IndexOf(tgpText.CO_TGPString(1851944)) = tgpCO.CO_TGPAdjustments(163376), 1, 0) = tgpCO.CO_TGPAdjustments(163380) Then
                Dim bFreeColMsg As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(tgpText.CO_TGPString(1855030), tgpText.CO_TGPString(80245), tgpCO.CO_TGPAdjustments(163384), tgpCO.CO_TGPAdjustments(163388), "", clrMsg, tgpText.CO_TGPString(16354))
                Exit Sub
              End If
            End If

            'Add the columns that were not pasted
            For i = tgpCO.CO_TGPAdjustments(163392) To sApplyTo.Length - tgpCO.CO_TGPAdjustments(163396) Step tgpCO.CO_TGPAdjustments(163404)
              ' A column added here holds DBNull in each existing row, and DBNull.ToString gives
              ' an empty string. The row loop therefore sees these cells as blank and applies its
              ' defaults, or writes the blank literal for them.
              If dt.Columns.IndexOf(sApplyTo(i)) = tgpCO.CO_TGPAdjustments(163400) Then
                Dim dcNew As System.Data.DataColumn = dt.Columns.Add(sApplyTo(i))
              End If
            Next i

            For i = tgpCO.CO_TGPAdjustments(163408) To oFieldNames.Length - tgpCO.CO_TGPAdjustments(163412) Step tgpCO.CO_TGPAdjustments(163484)
              ' Late-bound calls on dt.Columns, with member names taken from strings and resolved
              ' at run time rather than by the compiler. When the first member's result for the
              ' field name equals the looked-up value, the second member is invoked with the same
              ' name.
              If CallByName(dt.Columns, tgpText.CO_TGPString(1855300), CallType.Get, oFieldNames(i)) = tgpCO.CO_TGPAdjustments(163444) Then
                CallByName(dt.Columns, tgpText.CO_TGPString(1855315), CallType.Method, oFieldNames(i))
              End If
            Next i

            ' Requires the account flag together with at least one of the amount, debit or credit
            ' flags. The combined result as 1/0 is compared with the looked-up value; on a match a
            ' message is shown and the method ends through Finally.
            If If(bAccountCol And (bAmountCol Or bDebitCol Or bCreditCol), 1, 0) = tgpCO.CO_TGPAdjustments(163488) Then
              Dim bAcctMsg As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(tgpText.CO_TGPString(1855322), tgpText.CO_TGPString(1850876), tgpCO.CO_TGPAdjustments(163492), tgpCO.CO_TGPAdjustments(163496), "", clrMsg, tgpText.CO_TGPString(16354))
              Exit Sub
            End If

            'Look for lines without amounts
            bZeroAmounts = tgpCO.CO_TGPAdjustments(163500) <> 0
            ' iAnswer keeps this value when no prompt is shown. The row filter compares it with
            ' two values to choose between keeping rows and dropping those whose debit and credit
            ' both normalize to CO_TGPString(1855540).
            iAnswer = tgpCO.CO_TGPAdjustments(163504)
            ' Sets bZeroAmounts when a row's account-cell test equals the looked-up value and both
            ' its debit and credit, after CO_PrepAmount, equal the reference text. The flag is not
            ' cleared inside the loop, so one such row is enough.
            For i = tgpCO.CO_TGPAdjustments(163508) To dt.Rows.Count - tgpCO.CO_TGPAdjustments(163512) Step tgpCO.CO_TGPAdjustments(163548)
              If If(dt.Rows(i)(tgpText.CO_TGPString(83475)).ToString.Trim = "", 1, 0) = tgpCO.CO_TGPAdjustments(163524) And CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(i)(tgpText.CO_TGPString(1851762)).ToString, tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(163528)) = tgpText.CO_TGPString(1855540) And CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(i)(tgpText.CO_TGPString(1851745)).ToString, tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(163536)) = tgpText.CO_TGPString(1855540) Then bZeroAmounts = tgpCO.CO_TGPAdjustments(163544) <> 0
            Next i
            If bZeroAmounts Then
              ' The answer is cast to Integer and kept in iAnswer. One answer ends the paste here;
              ' the others reach the row filter, which decides whether the flagged rows are
              ' included.
              iAnswer = CInt(System.Windows.Forms.MessageBox.Show(tgpText.CO_TGPString(1855549), tgpText.CO_TGPString(1855711), CType(tgpCO.CO_TGPAdjustments(163552), MessageBoxButtons), CType(tgpCO.CO_TGPAdjustments(163556), MessageBoxIcon), CType(tgpCO.CO_TGPAdjustments(163560), MessageBoxDefaultButton)))
              If iAnswer = tgpCO.CO_TGPAdjustments(163572) Then
                Exit Sub
              End If
            End If

            ' In this mode the window's save button is validated before the batch is built.
            ' Finally later puts iDefJournal back into the window and validates the journal field.
            If iPasteMode = tgpCO.CO_TGPAdjustments(163576) Then CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.SaveButton.RunValidate()

            ' The final batch reuses sCmd. Its text starts with fixed statements, and the header
            ' and value rows are appended after them.
            sCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            sCmd.CommandType = CType(tgpCO.CO_TGPAdjustments(163580), CommandType)
            sSql = tgpText.CO_TGPString(1855760)
            sSql += tgpText.CO_TGPString(1855867)
            sSql += tgpText.CO_TGPString(974480)
            sSql += tgpText.CO_TGPString(1855992)
            sSql += tgpText.CO_TGPString(1858716)
            ' sHeader is the prefix for each insert row: a fixed opening plus each sApplyTo name,
            ' trimmed and followed by a separator. Its column order is the same as the value order
            ' the iFld loop writes.
            sHeader = ""
            sHeader += tgpText.CO_TGPString(1860082)
            For iHdr = tgpCO.CO_TGPAdjustments(163584) To sApplyTo.Length - tgpCO.CO_TGPAdjustments(163588) Step tgpCO.CO_TGPAdjustments(163592)
              sHeader = sHeader & sApplyTo(iHdr).ToString.Trim & tgpText.CO_TGPString(94134)
            Next iHdr
            ' Mid is 1-based, and Mid(s, start, Len(s) - cut) keeps Len(s) - cut characters from
            ' start. Were start 1 and cut 1, a 40-character header would keep its first 39
            ' characters, dropping a one-character separator after the last name before the
            ' closing text.
            sHeader = Mid(sHeader, tgpCO.CO_TGPAdjustments(163596), Len(sHeader) - tgpCO.CO_TGPAdjustments(163600)) & tgpText.CO_TGPString(217919)

            'One insert row per distribution line
            For iRow = tgpCO.CO_TGPAdjustments(163604) To dt.Rows.Count - tgpCO.CO_TGPAdjustments(163608) Step tgpCO.CO_TGPAdjustments(163940)
              ' Row filter: with iAnswer equal to the first value the row passes. With the second
              ' value it passes only when its debit and credit do not both normalize to
              ' CO_TGPString(1855540). CO_PrepAmount runs on both columns, since And evaluates
              ' both sides.
              If iAnswer = tgpCO.CO_TGPAdjustments(163612) Or (iAnswer = tgpCO.CO_TGPAdjustments(163616) And Not (CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(iRow)(tgpText.CO_TGPString(1851762)).ToString, tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(163620)) = tgpText.CO_TGPString(1855540) And CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(iRow)(tgpText.CO_TGPString(1851745)).ToString, tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(163628)) = tgpText.CO_TGPString(1855540))) Then
                ' Rows without an account are dropped before anything is appended, so they add no
                ' text and do not move iOurLine or iLineCount.
                If dt.Rows(iRow)(tgpText.CO_TGPString(83475)).ToString.Trim = "" Then Continue For
                sSql += sHeader
                ' The group test reads the pasted batch cell before the value loop fills blanks
                ' with sDefBatch. When the test as 1/0 equals the looked-up value, iOurLine
                ' advances and iLineCount restarts, so line numbers restart with each group.
                If If(dt.Rows(iRow)(tgpText.CO_TGPString(83892)).ToString.Trim = "", 1, 0) = tgpCO.CO_TGPAdjustments(163652) Then
                  iOurLine = iOurLine + tgpCO.CO_TGPAdjustments(163656)
                  iLineCount = tgpCO.CO_TGPAdjustments(163660)
                End If
                ' Str puts a leading space before non-negative numbers, hence the trims. Right
                ' keeps the last characters of pad plus number, which pads on the left; were the
                ' width 4, a counter of 12345 would keep only 2345.
                sSql = sSql & Right(tgpText.CO_TGPString(170607) & LTrim(RTrim(Str(iOurLine))), tgpCO.CO_TGPAdjustments(163664)) & tgpText.CO_TGPString(1860171)
                iLineCount = iLineCount + tgpCO.CO_TGPAdjustments(163668)
                ' The line number is written into the row's own line column, one of the sApplyTo
                ' names, so the value loop below puts it into this row's insert.
                dt.Rows(iRow)(tgpText.CO_TGPString(83458)) = iLineCount
                ' Stops the paste when three tests, each as 1/0, equal their looked-up values: the
                ' intercompany-ID cell is blank, it matches the company's IntercompanyId, and the
                ' window's intercompany flag is set. Nothing has been executed yet, so the partly
                ' built batch is dropped; Finally still runs.
                If If(dt.Rows(iRow)(tgpText.CO_TGPString(1851944)).ToString.Trim = "", 1, 0) = tgpCO.CO_TGPAdjustments(163680) And If(dt.Rows(iRow)(tgpText.CO_TGPString(1851944)).ToString.Trim = Microsoft.Dexterity.Applications.Dynamics.Globals.IntercompanyId.Value.Trim, 1, 0) = tgpCO.CO_TGPAdjustments(163692) And If(bIsIntercompany, 1, 0) = tgpCO.CO_TGPAdjustments(163696) Then
                  Dim bICMsg As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(tgpText.CO_TGPString(1860184), tgpText.CO_TGPString(1860368), tgpCO.CO_TGPAdjustments(163700), tgpCO.CO_TGPAdjustments(163704), "", clrMsg, tgpText.CO_TGPString(16354))
                  Exit Sub
                End If
                ' When debit and credit both Val to the looked-up number, the columns at two
                ' looked-up ordinals get a row error. This marks the DataTable only; the row stays
                ' in the batch.
                If If(Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(iRow)(tgpText.CO_TGPString(1851762)).ToString, tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(163708))) = tgpCO.CO_TGPAdjustmentsDbl(163712), 1, 0) = tgpCO.CO_TGPAdjustments(163720) And If(Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(iRow)(tgpText.CO_TGPString(1851745)).ToString, tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(163724))) = tgpCO.CO_TGPAdjustmentsDbl(163728), 1, 0) = tgpCO.CO_TGPAdjustments(163736) Then
                  dt.Rows(iRow).SetColumnError(tgpCO.CO_TGPAdjustments(163740), tgpText.CO_TGPString(1860421))
                  dt.Rows(iRow).SetColumnError(tgpCO.CO_TGPAdjustments(163744), tgpText.CO_TGPString(1860421))
                End If

                ' Walks sApplyTo in header order. It first defaults or normalizes certain cells in
                ' place, then appends the cell in the form its sAPPLCableFormat code picks.
                For iFld = tgpCO.CO_TGPAdjustments(163748) To sApplyTo.Length - tgpCO.CO_TGPAdjustments(163752) Step tgpCO.CO_TGPAdjustments(163928)
                  ' Because this writes into dt, the sub-distribution pass later sees the filled
                  ' batch for rows that got this far. Rows skipped above keep their pasted cell.
                  If sApplyTo(iFld) = tgpText.CO_TGPString(83892) And dt.Rows(iRow)(sApplyTo(iFld)).ToString.ToUpper.Trim = "" Then dt.Rows(iRow)(sApplyTo(iFld)) = sDefBatch
                  If sApplyTo(iFld) = tgpText.CO_TGPString(1851993) Then
                    ' This column's text is uppercased, trimmed, then mapped. Two accepted
                    ' spellings, blank, or the first code give CO_TGPString(11069); two other
                    ' spellings or the second code give CO_TGPString(11072); anything unrecognized
                    ' falls back to the first.
                    sDrCr = dt.Rows(iRow)(sApplyTo(iFld)).ToString.ToUpper.Trim
                    If sDrCr = tgpText.CO_TGPString(1119268) OrElse sDrCr = tgpText.CO_TGPString(1119285) OrElse sDrCr = "" OrElse sDrCr = tgpText.CO_TGPString(11069) Then
                      dt.Rows(iRow)(sApplyTo(iFld)) = tgpText.CO_TGPString(11069)
                    Else
                      If sDrCr = tgpText.CO_TGPString(1860504) OrElse sDrCr = tgpText.CO_TGPString(1860519) OrElse sDrCr = tgpText.CO_TGPString(11072) Then
                        dt.Rows(iRow)(sApplyTo(iFld)) = tgpText.CO_TGPString(11072)
                      Else
                        dt.Rows(iRow)(sApplyTo(iFld)) = tgpText.CO_TGPString(11069)
                      End If
                    End If
                  End If
                  ' The journal column ignores the pasted value: one mode writes
                  ' CO_TGPString(11069), the other writes the window's journal number.
                  If sApplyTo(iFld) = tgpText.CO_TGPString(83426) Then
                    If iPasteMode = tgpCO.CO_TGPAdjustments(163860) Then
                      dt.Rows(iRow)(sApplyTo(iFld)) = tgpText.CO_TGPString(11069)
                    Else
                      dt.Rows(iRow)(sApplyTo(iFld)) = iDefJournal.ToString
                    End If
                  End If
                  ' A blank date cell takes the user date from the Dexterity globals, in its
                  ' ToString form. The date branch below then parses that text with IsDate and
                  ' CDate.
                  If sApplyTo(iFld) = tgpText.CO_TGPString(398236) And dt.Rows(iRow)(sApplyTo(iFld)).ToString.ToUpper.Trim = "" Then
                    dt.Rows(iRow)(sApplyTo(iFld)) = Microsoft.Dexterity.Applications.Dynamics.Globals.UserDate.Value.ToString
                  End If
                  ' When the intercompany flag as 1/0 equals the looked-up value, the account cell
                  ' goes through CO_PrepAccount. IIf evaluates both branches, and a DBNull cell
                  ' becomes an empty string before CStr.
                  If If(bIsIntercompany, 1, 0) = tgpCO.CO_TGPAdjustments(163880) Then
                    Select Case sApplyTo(iFld)
                      Case tgpText.CO_TGPString(83475)
                        dt.Rows(iRow)(sApplyTo(iFld)) = CO_advTitaniumGP_tgpFunctions.CO_PrepAccount(CStr(IIf(IsDBNull(dt.Rows(iRow)(sApplyTo(iFld))), "", dt.Rows(iRow)(sApplyTo(iFld)))), "")
                    End Select
                  End If
                  ' Numeric codes are written unquoted after CO_PrepAmount, followed by the
                  ' separator.
                  If sAPPLCableFormat(iFld) = tgpText.CO_TGPString(156774) Then
                    sSql = sSql + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(iRow)(sApplyTo(iFld)).ToString.Trim, tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(163900)) + tgpText.CO_TGPString(94134)
                  ElseIf sAPPLCableFormat(iFld) = tgpText.CO_TGPString(156584) Then
                    ' Reset per field so a value that does not parse cannot carry the previous
                    ' date. IsDate and CDate parse with the current culture, while the output uses
                    ' the looked-up format under InvariantCulture. A blank cell writes one
                    ' literal; otherwise sDate is written between two wrappers, and it stays empty
                    ' when IsDate rejected the text.
                    sDate = ""
                    If IsDate(dt.Rows(iRow)(sApplyTo(iFld)).ToString.Trim) Then
                      sDate = CDate(dt.Rows(iRow)(sApplyTo(iFld)).ToString.Trim).ToString(tgpText.CO_TGPString(119371), System.Globalization.CultureInfo.InvariantCulture)
                    End If
                    sSql = sSql & If(dt.Rows(iRow)(sApplyTo(iFld)).ToString.Trim = "", tgpText.CO_TGPString(1860577), tgpText.CO_TGPString(1860538) & sDate & tgpText.CO_TGPString(179639)) & tgpText.CO_TGPString(94134)
                  Else
                    ' Other codes are quoted. A blank cell writes a fixed literal; otherwise
                    ' CO_PrepSql prepares the text with this column's iDist entry, and the result
                    ' is wrapped in CO_TGPString(16747) on both sides.
                    sSql = sSql & If(dt.Rows(iRow)(sApplyTo(iFld)).ToString.Trim = "", tgpText.CO_TGPString(119336), tgpText.CO_TGPString(16747) & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(dt.Rows(iRow)(sApplyTo(iFld)).ToString.Trim, iDist(iFld), "") & tgpText.CO_TGPString(16747)) & tgpText.CO_TGPString(94134)
                  End If
                Next iFld
                ' Same Mid trim as the header: the separator after the last value is cut and this
                ' row's closing text is appended.
                sSql = Mid(sSql, tgpCO.CO_TGPAdjustments(163932), Len(sSql) - tgpCO.CO_TGPAdjustments(163936)) & tgpText.CO_TGPString(90729)
              End If
            Next iRow

            'Numbered sub distribution columns
            sLoopInfo = ""
            ' The sub-distribution pass keeps its own counters, iSubLine and iSubCount, apart from
            ' iOurLine and iLineCount. It walks dt again after the row loop has filled defaults.
            bHasSubColumns = tgpCO.CO_TGPAdjustments(163944) <> 0
            bSubDebit = tgpCO.CO_TGPAdjustments(163948) <> 0
            bSubCredit = tgpCO.CO_TGPAdjustments(163952) <> 0
            bSubFlagB = tgpCO.CO_TGPAdjustments(163956) <> 0
            bSubHasValue = tgpCO.CO_TGPAdjustments(163960) <> 0
            bSubFlagA = tgpCO.CO_TGPAdjustments(163964) <> 0
            bSubRef = tgpCO.CO_TGPAdjustments(163968) <> 0
            bSubDesc = tgpCO.CO_TGPAdjustments(163972) <> 0
            bSubText1 = tgpCO.CO_TGPAdjustments(163976) <> 0
            bSubText2 = tgpCO.CO_TGPAdjustments(163980) <> 0
            bSubFlagG = tgpCO.CO_TGPAdjustments(163984) <> 0
            bSubFlagE = tgpCO.CO_TGPAdjustments(163988) <> 0
            bSubFlagF = tgpCO.CO_TGPAdjustments(163992) <> 0
            bSubFlagH = tgpCO.CO_TGPAdjustments(163996) <> 0
            bSubFlagD = tgpCO.CO_TGPAdjustments(164000) <> 0
            bSubFlagC = tgpCO.CO_TGPAdjustments(164004) <> 0
            bSubNum1 = tgpCO.CO_TGPAdjustments(164008) <> 0
            bSubNum2 = tgpCO.CO_TGPAdjustments(164012) <> 0
            iSubLine = tgpCO.CO_TGPAdjustments(164016)
            iSubCount = tgpCO.CO_TGPAdjustments(164020)
            ' Same group rule as the row loop, but with no account or amount filter, so rows the
            ' row loop skipped are scanned here too.
            For iSubRow = tgpCO.CO_TGPAdjustments(164024) To dt.Rows.Count - tgpCO.CO_TGPAdjustments(164028) Step tgpCO.CO_TGPAdjustments(164400)
              If If(dt.Rows(iSubRow)(tgpText.CO_TGPString(83892)).ToString.Trim = "", 1, 0) = tgpCO.CO_TGPAdjustments(164040) Then
                iSubLine = iSubLine + tgpCO.CO_TGPAdjustments(164044)
                iSubCount = tgpCO.CO_TGPAdjustments(164048)
              End If
              ' Sequence numbers run between two looked-up bounds. Each number selects header
              ' names built from a prefix, the number and a suffix.
              For iSeq = tgpCO.CO_TGPAdjustments(164052) To tgpCO.CO_TGPAdjustments(164396) Step tgpCO.CO_TGPAdjustments(164392)
                ' Per-sequence reset, so values found for one number do not leak into the next.
                ' iSubCount is not reset here; it keeps counting across sequences and rows until
                ' the group changes.
                bSubDebit = tgpCO.CO_TGPAdjustments(164056) <> 0
                bSubCredit = tgpCO.CO_TGPAdjustments(164060) <> 0
                bSubFlagB = tgpCO.CO_TGPAdjustments(164064) <> 0
                bSubHasValue = tgpCO.CO_TGPAdjustments(164068) <> 0
                bSubFlagA = tgpCO.CO_TGPAdjustments(164072) <> 0
                bSubRef = tgpCO.CO_TGPAdjustments(164076) <> 0
                bSubDesc = tgpCO.CO_TGPAdjustments(164080) <> 0
                bSubText1 = tgpCO.CO_TGPAdjustments(164084) <> 0
                bSubText2 = tgpCO.CO_TGPAdjustments(164088) <> 0
                bSubFlagG = tgpCO.CO_TGPAdjustments(164092) <> 0
                bSubFlagE = tgpCO.CO_TGPAdjustments(164096) <> 0
                bSubFlagF = tgpCO.CO_TGPAdjustments(164100) <> 0
                bSubFlagH = tgpCO.CO_TGPAdjustments(164104) <> 0
                bSubFlagD = tgpCO.CO_TGPAdjustments(164108) <> 0
                bSubFlagC = tgpCO.CO_TGPAdjustments(164112) <> 0
                bSubNum1 = tgpCO.CO_TGPAdjustments(164116) <> 0
                bSubNum2 = tgpCO.CO_TGPAdjustments(164120) <> 0
                dSubDebit = 0D
                dSubCredit = 0D
                sSubExtra = ""
                iSubExtra = tgpCO.CO_TGPAdjustments(164124)
                sSubRef = ""
                sSubDesc = ""
                sSubText1 = ""
                sSubText2 = ""
                iSubNum3 = tgpCO.CO_TGPAdjustments(164128)
                bSubOption = tgpCO.CO_TGPAdjustments(164132) <> 0
                ' The reset date comes from CDate on a looked-up string, parsed with the current
                ' culture. The scan does not change it, so each sub row carries this value.
                dtSubDate = CDate(tgpText.CO_TGPString(104343))
                iSubNum4 = tgpCO.CO_TGPAdjustments(164136)
                iSubNum5 = tgpCO.CO_TGPAdjustments(164140)
                iSubNum6 = tgpCO.CO_TGPAdjustments(164144)
                iSubNum1 = tgpCO.CO_TGPAdjustments(164148)
                iSubNum2 = tgpCO.CO_TGPAdjustments(164152)
                ' Str(5) gives " 5", trimmed to "5". One sequence number maps to an empty string,
                ' so that pass matches the unnumbered form of each header.
                sSeq = RTrim(LTrim(Str(iSeq)))
                If iSeq = tgpCO.CO_TGPAdjustments(164156) Then sSeq = ""
                ' The column scan runs only while bHasSubColumns is set. It gets its first value
                ' before the row loop and is set again whenever a sequence produces a sub row.
                If bHasSubColumns Then
                  For i = tgpCO.CO_TGPAdjustments(164160) To dt.Columns.Count - tgpCO.CO_TGPAdjustments(164164) Step tgpCO.CO_TGPAdjustments(164336)
                    ' The header row is re-read and re-normalized for each column, sequence and
                    ' row, so the cost grows with rows × sequences × columns.
                    sColName = CStr(CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dt.Rows(tgpCO.CO_TGPAdjustments(164168))(i).ToString))
                    If sColName.Contains(tgpText.CO_TGPString(1087481) & sSeq & tgpText.CO_TGPString(10131)) Then
                      ' A cell counts as filled when its blank test equals the looked-up value;
                      ' the cell is uppercased, stripped of the suffix text and trimmed first. The
                      ' same test guards each field below.
                      If If(dt.Rows(iSubRow)(i).ToString.ToUpper.Replace(tgpText.CO_TGPString(10131), "").Trim = "", 1, 0) = tgpCO.CO_TGPAdjustments(164180) Then
                        bSubHasValue = tgpCO.CO_TGPAdjustments(164184) <> 0
                        ' Each filled column of this kind sets bSubHasValue and adds to iSubCount,
                        ' which goes into the sub row as its count value.
                        iSubCount = iSubCount + tgpCO.CO_TGPAdjustments(164188)
                      End If
                    End If
                    If sColName.Contains(tgpText.CO_TGPString(981841) & sSeq & tgpText.CO_TGPString(10131)) Then
                      If If(dt.Rows(iSubRow)(i).ToString.ToUpper.Replace(tgpText.CO_TGPString(10131), "").Trim = "", 1, 0) = tgpCO.CO_TGPAdjustments(164200) Then
                        bSubDebit = tgpCO.CO_TGPAdjustments(164204) <> 0
                        ' Val reads the leading numeric part with a period as decimal separator,
                        ' so "12.5x" gives 12.5; CDec then converts the result to Decimal.
                        dSubDebit = CDec(Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(iSubRow)(i).ToString, tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(164208))))
                      End If
                    End If
                    If sColName.Contains(tgpText.CO_TGPString(981858) & sSeq & tgpText.CO_TGPString(10131)) Then
                      If If(dt.Rows(iSubRow)(i).ToString.ToUpper.Replace(tgpText.CO_TGPString(10131), "").Trim = "", 1, 0) = tgpCO.CO_TGPAdjustments(164220) Then
                        bSubCredit = tgpCO.CO_TGPAdjustments(164224) <> 0
                        dSubCredit = CDec(Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(iSubRow)(i).ToString, tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(164228))))
                      End If
                    End If
                    ' Three header prefixes feed the same reference value; when several are
                    ' filled, the last column scanned wins.
                    If sColName.Contains(tgpText.CO_TGPString(981893) & sSeq & tgpText.CO_TGPString(10131)) Or sColName.Contains(tgpText.CO_TGPString(981926) & sSeq & tgpText.CO_TGPString(10131)) Or sColName.Contains(tgpText.CO_TGPString(981945) & sSeq & tgpText.CO_TGPString(10131)) Then
                      If If(dt.Rows(iSubRow)(i).ToString.ToUpper.Replace(tgpText.CO_TGPString(10131), "").Trim = "", 1, 0) = tgpCO.CO_TGPAdjustments(164240) Then
                        bSubRef = tgpCO.CO_TGPAdjustments(164244) <> 0
                        sSubRef = dt.Rows(iSubRow)(i).ToString
                      End If
                    End If
                    If sColName.Contains(tgpText.CO_TGPString(981992) & sSeq & tgpText.CO_TGPString(10131)) Or sColName.Contains(tgpText.CO_TGPString(981992) & sSeq & tgpText.CO_TGPString(10131)) Then
                      If If(dt.Rows(iSubRow)(i).ToString.ToUpper.Replace(tgpText.CO_TGPString(10131), "").Trim = "", 1, 0) = tgpCO.CO_TGPAdjustments(164256) Then
                        bSubDesc = tgpCO.CO_TGPAdjustments(164260) <> 0
                        sSubDesc = dt.Rows(iSubRow)(i).ToString
                      End If
                    End If
                    If sColName.Contains(tgpText.CO_TGPString(982013) & sSeq & tgpText.CO_TGPString(10131)) Or sColName.Contains(tgpText.CO_TGPString(982013) & sSeq & tgpText.CO_TGPString(10131)) Then
                      If If(dt.Rows(iSubRow)(i).ToString.ToUpper.Replace(tgpText.CO_TGPString(10131), "").Trim = "", 1, 0) = tgpCO.CO_TGPAdjustments(164272) Then
                        bSubText1 = tgpCO.CO_TGPAdjustments(164276) <> 0
                        sSubText1 = dt.Rows(iSubRow)(i).ToString
                      End If
                    End If
                    If sColName.Contains(tgpText.CO_TGPString(982030) & sSeq & tgpText.CO_TGPString(10131)) Or sColName.Contains(tgpText.CO_TGPString(982030) & sSeq & tgpText.CO_TGPString(10131)) Then
                      If If(dt.Rows(iSubRow)(i).ToString.ToUpper.Replace(tgpText.CO_TGPString(10131), "").Trim = "", 1, 0) = tgpCO.CO_TGPAdjustments(164288) Then
                        bSubText2 = tgpCO.CO_TGPAdjustments(164292) <> 0
                        sSubText2 = dt.Rows(iSubRow)(i).ToString
                      End If
                    End If
                    If sColName.Contains(tgpText.CO_TGPString(1091737) & sSeq & tgpText.CO_TGPString(10131)) Then
                      If If(dt.Rows(iSubRow)(i).ToString.ToUpper.Replace(tgpText.CO_TGPString(10131), "").Trim = "", 1, 0) = tgpCO.CO_TGPAdjustments(164304) Then
                        bSubNum1 = tgpCO.CO_TGPAdjustments(164308) <> 0
                        ' CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4. A value
                        ' outside the Integer range throws OverflowException, which ends the paste
                        ' through the Catch.
                        iSubNum1 = CInt(Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(iSubRow)(i).ToString, tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(164312))))
                      End If
                    End If
                    If sColName.Contains(tgpText.CO_TGPString(1091772) & sSeq & tgpText.CO_TGPString(10131)) Then
                      If If(dt.Rows(iSubRow)(i).ToString.ToUpper.Replace(tgpText.CO_TGPString(10131), "").Trim = "", 1, 0) = tgpCO.CO_TGPAdjustments(164324) Then
                        bSubNum2 = tgpCO.CO_TGPAdjustments(164328) <> 0
                        iSubNum2 = CInt(Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(iSubRow)(i).ToString, tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(164332))))
                      End If
                    End If
                  Next i
                  ' A sub row is written when any listed flag is set. bSubHasValue and bSubFlagA
                  ' are not in this list, and flags the scan does not set keep their reset values.
                  If bSubDebit Or bSubCredit Or bSubFlagB Or bSubRef Or bSubDesc Or bSubText1 Or bSubText2 Or bSubFlagG Or bSubFlagE Or bSubFlagF Or bSubFlagH Or bSubFlagD Or bSubFlagC Or bSubNum1 Or bSubNum2 Then
                    bHasSubColumns = tgpCO.CO_TGPAdjustments(164340) <> 0
                    ' Each sub row is appended as its own statement, with iSubLine padded through
                    ' Right in the same way as iOurLine.
                    sSql += tgpText.CO_TGPString(1860638)
                    ' dSubDebit goes through Decimal.ToString, which follows the current culture,
                    ' with a different second argument to CO_PrepAmount. The other numbers use
                    ' Str, which writes a period in any culture and adds a leading space to
                    ' non-negative values. ToShortDateString also follows the current culture.
                    sSql = (sSql & tgpText.CO_TGPString(16747) & Right(tgpText.CO_TGPString(483497) & RTrim(LTrim(CStr(iSubLine))), tgpCO.CO_TGPAdjustments(164344)) & tgpText.CO_TGPString(90571)) _
                      + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dSubDebit.ToString, tgpText.CO_TGPString(119362), tgpCO.CO_TGPAdjustments(164348)) + tgpText.CO_TGPString(80889) _
                      + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Str(dSubCredit), tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(164352)) + tgpText.CO_TGPString(80889) _
                      + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Str(iSubCount), tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(164356)) + tgpText.CO_TGPString(80889) _
                      + CO_advTitaniumGP_tgpFunctions.CO_PrepString(sSubRef, tgpCO.CO_TGPAdjustments(164360), "") + tgpText.CO_TGPString(80889) + "" _
                      + CO_advTitaniumGP_tgpFunctions.CO_PrepString(sSubDesc, tgpCO.CO_TGPAdjustments(164364), "") + tgpText.CO_TGPString(80889) _
                      + CO_advTitaniumGP_tgpFunctions.CO_PrepString(sSubText1, tgpCO.CO_TGPAdjustments(164368), "") + tgpText.CO_TGPString(80889) _
                      + CO_advTitaniumGP_tgpFunctions.CO_PrepString(sSubText2, tgpCO.CO_TGPAdjustments(164372), "") + tgpText.CO_TGPString(80889) _
                      + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Str(iSubNum3), tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(164376)) + tgpText.CO_TGPString(80889) _
                      + IIf(bSubOption, tgpText.CO_TGPString(11072), tgpText.CO_TGPString(11069)) + tgpText.CO_TGPString(80889) + "" _
                      + CO_advTitaniumGP_tgpFunctions.CO_PrepString(dtSubDate.ToShortDateString, tgpCO.CO_TGPAdjustments(164380), "") + tgpText.CO_TGPString(80889) _
                      + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Str(iSubNum1), tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(164384)) + tgpText.CO_TGPString(80889) _
                      + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Str(iSubNum2), tgpText.CO_TGPString(11069), tgpCO.CO_TGPAdjustments(164388)) + tgpText.CO_TGPString(90729)
                  End If
                End If
              Next iSeq
            Next iSubRow

            ' Closing statements follow the rows; two of them repeat pieces appended right after
            ' the opening of the batch.
            sSql += tgpText.CO_TGPString(337547)
            sSql += tgpText.CO_TGPString(337566)
            sSql += tgpText.CO_TGPString(1861098)
            sSql += tgpText.CO_TGPString(337827)
            sSql += tgpText.CO_TGPString(434404)
            sSql += tgpText.CO_TGPString(1861236)
            sSql += tgpText.CO_TGPString(1855867)
            sSql += tgpText.CO_TGPString(974480)
            sSql += tgpText.CO_TGPString(197528)
            ' Query timing starts just before the batch is sent, so Finally can report database
            ' time apart from the total.
            start_query = Now
            sCmd.CommandText = sSql
            ' The batch uses CO_TGPSQLTimeout rather than the looked-up timeouts set for the two
            ' lookups.
            sCmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            ' Output parameter added by name, with a looked-up type and size. Its value is read
            ' only after ExecuteNonQuery returns, and it becomes the text shown to the user.
            Dim prmResult As SqlClient.SqlParameter = sCmd.Parameters.Add(tgpText.CO_TGPString(200045), CType(tgpCO.CO_TGPAdjustments(164404), SqlDbType), tgpCO.CO_TGPAdjustments(164408))
            sCmd.Parameters(tgpText.CO_TGPString(200045)).Direction = CType(tgpCO.CO_TGPAdjustments(164412), ParameterDirection)
            ' The whole batch runs in one call; a SQL error raises a SqlException, which the Catch
            ' shows.
            Dim iRows As Integer = sCmd.ExecuteNonQuery()
            sResult = sCmd.Parameters(tgpText.CO_TGPString(200045)).Value.ToString

            ' Free version: outside the web client an extra notice is shown through advMsgBox
            ' after the batch has run.
            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
              If CO_advTitaniumGP_TitaniumGP.CO_InWebClient Then
              Else
                Dim dlgResult As DialogResult = daltaDex.advMsgBox.Show(tgpText.CO_TGPString(1917826), tgpText.CO_TGPString(7725), CType(tgpCO.CO_TGPAdjustments(164416), daltaDex.advMsgBox.Buttons), CType(tgpCO.CO_TGPAdjustments(164420), daltaDex.advMsgBox.MsgIcon), CType(tgpCO.CO_TGPAdjustments(164424), daltaDex.advMsgBox.AnimateStyle))
              End If
            End If
            ' Value.ToString turns a DBNull result into an empty string. When the blank test as
            ' 1/0 equals the looked-up value, the result text is shown in green.
            If If(sResult.Trim = "", 1, 0) = tgpCO.CO_TGPAdjustments(164436) Then
              Dim bDoneMsg As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(sResult, tgpText.CO_TGPString(1917887), tgpCO.CO_TGPAdjustments(164440), tgpCO.CO_TGPAdjustments(164444), "", System.Drawing.Color.LimeGreen, tgpText.CO_TGPString(16354))
            End If

          Catch ex As Exception
            ' Any exception from the Try is shown in red, such as a duplicate column name, an
            ' overflow or a SQL error, and Err.Number is set to a looked-up value.
            Dim bErrMsg As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, tgpText.CO_TGPString(1850876), tgpCO.CO_TGPAdjustments(164448), tgpCO.CO_TGPAdjustments(164452), "", System.Drawing.Color.Red, tgpText.CO_TGPString(16354))
            Err.Number = tgpCO.CO_TGPAdjustments(164456)

          Finally
            ' Runs after normal completion, after the Catch, and after the Exit Sub statements
            ' inside the Try, but not after the exits placed before it. In this mode the window
            ' gets iDefJournal back and its journal field is validated.
            If iPasteMode = tgpCO.CO_TGPAdjustments(164460) Then
              CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.JournalEntry.Value = iDefJournal
              CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.JournalEntry.RunValidate()
            End If
            ' Total time is measured from the method start. The second figure uses start_query,
            ' which still holds DateTime's default value when the Try ended before the batch was
            ' sent.
            t = Now - start
            sTiming = tgpText.CO_TGPString(1917926) & t.TotalSeconds.ToString & tgpText.CO_TGPString(104571)
            t = Now - start_query
            sTiming = sTiming & tgpText.CO_TGPString(1917951) & t.TotalSeconds.ToString
          End Try
        End If
      End If

    End Sub

  End Class
End Namespace
