' Turns one line typed into the search box into an action: a command word chooses a window or tool
' to open, and an optional document number in parentheses is loaded into that window. SearchCode
' reads and clears txtSearchCode, takes the command from inside square brackets and the number
' from inside parentheses, upper-cases the command, and dispatches through one Select Case. Cases
' that need a document type first look it up over DictionaryAddIn.Connection through one shared
' SqlCommand and reader. They then set the window's fields and run their validation in a fixed
' order. Any exception is logged and swallowed.
Imports System.Data.SqlClient

Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports SmartList = Microsoft.Dexterity.Applications.SmartList
Imports FieldService = Microsoft.Dexterity.Applications.FieldService

Namespace App
Partial Friend Class SearchForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once for each submitted search line. Worked parse: "  Customer [CUSTOMER] (C100)"
    ''' becomes command "CUSTOMER" with document number "C100", so the customer window opens on
    ''' customer C100. A line with no "]" keeps its whole text as the command and never yields a
    ''' document number, so "ITEM (A1)" becomes the command "ITEM (A1)", which matches no Case.
    ''' There is no Case Else, so an unknown command does nothing.
    ''' </summary>
    Public Sub SearchCode()
        ' One command object serves the whole call. Only one Case runs per call, so @DocNumber is
        ' added to its Parameters at most once.
        Dim sqlCmd As New SqlCommand
        ' Declared outside the Try body so the Catch block can close a reader left open when a
        ' query or a later field update throws.
        Dim reader As SqlDataReader = Nothing
        ' Holds the 1-based position of the "[" that opens the command. It stays 0 when no "["
        ' comes before the first "]", and then the command text is left as typed.
        Dim bracketPos As Integer
        ' Composite account values whose segments are filled from the ActInx columns of GL00100 in
        ' the GLACCOUNT and GLUNITACCOUNT cases.
        Dim glAccountNumber, unitAccountNumber As Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberCsCompositeData
        Dim searchText As String
        ' Holds the text between the first "(" and the first ")" of the typed line, trimmed. It
        ' stays empty unless the line also contains a "]".
        Dim documentNumber As String = ""
        ' docType and docSeq carry values read from the database into window fields or procedure
        ' calls. Reader values are converted to Short implicitly on assignment.
        Dim docType As Short = 0
        Dim docSeq As Short = 0
        ' Untrimmed copy of the input, used for the parenthesis search because searchText is later
        ' cut down to the bracketed command.
        Dim originalText As String
        Dim commandCode As String = ""
        Try
            ' While the add-in is shutting down nothing is parsed or dispatched, and the typed
            ' text stays in the box.
            If DictionaryAddIn.IsStopping Then
                Exit Sub
            End If
            ' Only leading spaces are removed. The box is emptied at once, so it is already empty
            ' when a case later leaves through Exit Sub and skips the clear at the end.
            searchText = LTrim(txtSearchCode.Text)
            txtSearchCode.Text = ""
            ' Called before any case so the queries below have a connection to use. The False
            ' argument is passed as it stands.
            DictionaryAddIn.EnsureConnected(False)
            originalText = searchText
            documentNumber = ""
            ' An unclosed bracket cuts the text just before the "[". For example, "GL [abc"
            ' becomes "GL " with its trailing space kept, and that value no longer equals "GL".
            If searchText.Contains("[") And searchText.IndexOf("]") = -1 Then
                searchText = Mid(searchText, 1, searchText.IndexOf("["))
            End If
            ' Runs only when a "]" exists after the first character. Both the command and the
            ' document number are extracted inside this branch.
            If searchText.IndexOf("]") > 0 Then
                ' Walks backwards from just left of the first "]" to find the nearest "[". The
                ' loop starts at the 0-based index of "]", which as a 1-based Mid position is the
                ' character before it. In "Customer [CUSTOMER] (C100)" the "]" is at index 18, the
                ' scan stops at position 10, and bracketPos becomes 10.
                For pos As Integer = searchText.IndexOf("]") To 1 Step -1
                    If Mid(searchText, pos, 1) = "[" Then
                        bracketPos = pos
                        Exit For
                    End If
                Next
                ' All three tests use And, so each one is evaluated. A "(" at index 0, or a ")"
                ' that does not come after "(", leaves documentNumber empty. In the example "(" is
                ' at 20 and ")" is at 25, giving a length of 25 - 20 - 1 = 4.
                If originalText.IndexOf("(") > 0 And (originalText.IndexOf("(") + 2) < originalText.Length And (originalText.IndexOf(")") - originalText.IndexOf("(") - 1) > 0 Then
                    ' Mid is 1-based, so the start IndexOf("(") + 2 is the first character after
                    ' "(". The example takes 4 characters from position 22 and gets "C100".
                    documentNumber = Mid(originalText, originalText.IndexOf("(") + 2, originalText.IndexOf(")") - originalText.IndexOf("(") - 1)
                End If
                ' Needs a "[" with at least one character between it and the "]". In the example,
                ' Mid from position 11 for 18 - 10 = 8 characters yields "CUSTOMER". Adjacent
                ' brackets such as "[]" give a length of 0 and leave searchText unchanged.
                If bracketPos > 0 And (bracketPos + 1) < searchText.Length And (searchText.IndexOf("]") - bracketPos) > 0 Then
                    searchText = LTrim(Mid(searchText, bracketPos + 1, searchText.IndexOf("]") - bracketPos))
                End If
            End If
            ' Drops spaces inside the parentheses, so "( C100 )" yields "C100". Later comparisons
            ' with an empty string rely on this trimmed value.
            documentNumber = documentNumber.Trim
            ' Upper-casing makes matching case-insensitive. Trailing spaces and any text left
            ' outside the brackets are not removed, so the whole remaining text must equal a Case
            ' label.
            commandCode = UCase(searchText.ToString)

            ' Each command is listed twice, with and without a trailing semicolon, so "item;" and
            ' "ITEM" select the same branch.
            Select Case commandCode
                Case "NAVDYNAMICS", "NAVDYNAMICS;"
                    ' Shows the running assembly's four-part version next to
                    ' DictionaryAddIn.ProductName as an information message.
                    DictionaryAddIn.ShowMessage("Cartpass " + System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString + "     " + DictionaryAddIn.ProductName, "", 0, 0, "", Color.Empty, "Information")

                Case "GPTELE", "GPTELE;"
                    ' The open-forms report runs for every user who types this. Only user type "A"
                    ' goes on to the admin tables; everyone else gets a refusal message.
                    LookupHandlers.ReportOpenForms()
                    If DictionaryAddIn.UserType = "A" Then
                        LookupHandlers.OpenAdminTables()
                    Else
                        DictionaryAddIn.ShowMessage("You are not Administrator do not connect to Titanium tables", "", 0, 0, "", Color.Red, "Information")
                        Exit Select
                    End If

                Case "ICDYNAMICS", "ICDYNAMICS;"
                    ' Hides this search form without closing or disposing it.
                    Me.Visible = False

                Case "GPDIARY", "GPDIARY;"
                    Dim screenShotWindow As New ScreenShotForm
                    screenShotWindow.Show()

                Case "MYDYNAMICS", "MYDYNAMICS;"
                    System.Diagnostics.Process.Start("http://www.product-site.example")

                Case "SITENAME", "SITENAME;"
                    ' Opens the browser with the trimmed site name and the maximum user count,
                    ' read from the Dynamics globals, appended as query-string values.
                    System.Diagnostics.Process.Start("http://www.product-site.example/siteregister.aspx?sitename=" + Dynamics.Globals.SiteName.Value.ToString.Trim + "&maxuser=" + Dynamics.Globals.MaxNumberUserInSystem.Value.ToString)

                Case "GL", "GL;"
                    ' The shared configuration window is reused while it is alive and recreated
                    ' when it was never made or is already disposed. The Nothing test must come
                    ' first because IsDisposed cannot be read on Nothing. The same sequence is
                    ' repeated in the JOB and HELP cases.
                    If DictionaryAddIn.MainWindow Is Nothing Then
                        DictionaryAddIn.MainWindow = New ConfigForm
                    End If
                    If DictionaryAddIn.MainWindow.IsDisposed Then
                        DictionaryAddIn.MainWindow = New ConfigForm
                    End If
                    DictionaryAddIn.MainWindow.Show()
                    DictionaryAddIn.MainWindow.BringToFront()
                    DictionaryAddIn.MainWindow.Focus()

                Case "JOB", "JOB;", "BATCH", "BATCH;", "JRML", "JRML;"
                    ' The Boolean from ExecuteDayClose("") chooses the branch. True opens a new
                    ' LicenseForm. False shows the message and then falls back to the
                    ' configuration window using the same reuse-or-recreate steps as GL.
                    If DictionaryAddIn.ExecuteDayClose("") Then
                        Dim licenseForm As New LicenseForm
                        licenseForm.Show()
                    Else
                        DictionaryAddIn.ShowMessage("Job entry not vaild this year  Please Login with waiting for approval Year", "", 0, 0, "", Color.Empty, "Information")
                        If DictionaryAddIn.MainWindow Is Nothing Then
                            DictionaryAddIn.MainWindow = New ConfigForm
                        End If
                        If DictionaryAddIn.MainWindow.IsDisposed Then
                            DictionaryAddIn.MainWindow = New ConfigForm
                        End If
                        DictionaryAddIn.MainWindow.Show()
                        DictionaryAddIn.MainWindow.BringToFront()
                        DictionaryAddIn.MainWindow.Focus()
                    End If


                Case "DAYCLOSE", "DAYCLOSE;"
                    ' Starts the add-in's day-close timer and announces it through the tray
                    ' balloon. The 10 passed to ShowBalloonTip is the balloon timeout in
                    ' milliseconds, not the delay named in the text.
                    DictionaryAddIn.tmrDayClose.Enabled = True
                    DictionaryAddIn.TrayIcon.BalloonTipText = "Day closes in 10 seconds."
                    DictionaryAddIn.TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                    DictionaryAddIn.TrayIcon.ShowBalloonTip(10)

                Case "CMCASHTRANS", "CMCASHTRANS;"
                    Dim aboutForm As New AboutForm
                    aboutForm.Show()

                Case "EXECEIPT", "EXECEIPT;"
                    Dim designerWindow As New ControlDesignerForm
                    designerWindow.Show()

                Case "ADMIN", "ADMIN;"
                    ToggleKeepOnTop()

                Case "KWMAN", "KWMAN;", "KEYWORD", "KEYWORD;"
                    ' Both conditions must hold: no processing under way and FlagBit8 set.
                    ' Otherwise the refusal message is shown and no form opens.
                    If Not DictionaryAddIn.IsProcessing And DictionaryAddIn.FlagBit8 Then
                        Dim detailsForm As New DetailsForm
                        detailsForm.Show()
                    Else
                        DictionaryAddIn.ShowMessage("You are not System administrator", "", 0, 0, "", Color.Chocolate, "Action")
                    End If

                Case "SECURITY", "SECURITY;"
                    ' While processing is under way this command does nothing, not even show a
                    ' message. Otherwise any one of debug mode, the SQL sa login or the admin
                    ' bypass is enough to open the form.
                    If Not DictionaryAddIn.IsProcessing Then
                        If DictionaryAddIn.IsDebugMode Or Dynamics.Globals.SqlSaUser.Value Or DictionaryAddIn.IsAdminBypass Then
                            Dim sqlObjectForm As New SqlObjectForm
                            sqlObjectForm.Show()
                        Else
                            DictionaryAddIn.ShowMessage("You do not have rights to open this", "", 0, 0, "", Color.Chocolate, "Action")
                        End If
                    End If

                Case "ADVRULE", "ADVRULE;"
                    Dim rememberForm As New RememberResultsForm
                    rememberForm.Show()

                Case "HELP", "HELP;"
                    ' Grants more than SECURITY does: the dbo login, or a client named "DEMO",
                    ' also qualifies. Processing state is not checked here.
                    If DictionaryAddIn.IsDebugMode Or Dynamics.Globals.SqlSaUser.Value Or Dynamics.Globals.SqlDboUser.Value Or DictionaryAddIn.ClientName = "DEMO" Or DictionaryAddIn.IsAdminBypass Then
                        If DictionaryAddIn.MainWindow Is Nothing Then
                            DictionaryAddIn.MainWindow = New ConfigForm
                        End If
                        If DictionaryAddIn.MainWindow.IsDisposed Then
                            DictionaryAddIn.MainWindow = New ConfigForm
                        End If
                        DictionaryAddIn.MainWindow.Show()
                        DictionaryAddIn.MainWindow.BringToFront()
                        DictionaryAddIn.MainWindow.Focus()
                        ' Runs after the window is shown and focused, on every successful HELP,
                        ' whether the window was reused or just created.
                        DictionaryAddIn.MainWindow.ShowButtonPanel()
                    Else
                        DictionaryAddIn.ShowMessage("You are not Administartor do not open this", "", 0, 0, "", Color.Chocolate, "Action")
                    End If

                Case "BATCHENTRY", "BATCHENTRY;"
                    ' This is the open-if-needed step used by many entry cases. The window is
                    ' opened, then DoEvents pumps pending messages so the opening can be processed
                    ' before any field is written.
                    If Not Dynamics.Forms.GlBatchEntry.IsOpen Then
                        Dynamics.Forms.GlBatchEntry.Open()
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    ' The batch is loaded only into a window without unsaved changes, so a typed
                    ' number never replaces pending edits. Origin is set to 1 after the batch
                    ' number and is validated in turn.
                    If Not Dynamics.Forms.GlBatchEntry.IsChanged And (documentNumber.Trim <> "") Then
                        Dynamics.Forms.GlBatchEntry.GlBatchEntry.BatchNumber.Value = documentNumber.Trim
                        Dynamics.Forms.GlBatchEntry.GlBatchEntry.BatchNumber.RunValidate()
                        Dynamics.Forms.GlBatchEntry.GlBatchEntry.Origin.Value = 1
                        Dynamics.Forms.GlBatchEntry.GlBatchEntry.Origin.RunValidate()
                    End If

                Case "TRANENTRY", "TRANENTRY;"
                    If Not Dynamics.Forms.GlTransactionEntry.IsOpen Then
                        Dynamics.Forms.GlTransactionEntry.Open()
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        ' An already open window is only raised, using the handle FindWindowHandle
                        ' returns for DictionaryAddIn.MessageKey48. Its contents are left as they
                        ' are unless the load below applies.
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.MessageKey48))
                    End If
                    If Not Dynamics.Forms.GlTransactionEntry.IsChanged And (documentNumber.Trim <> "") Then
                        ' CInt throws for a non-numeric number such as "JE12". The exception ends
                        ' the call, and the Catch block logs it together with the number.
                        DictionaryAddIn.GlTransactionWindow.JournalEntry.Value = CInt(documentNumber)
                        DictionaryAddIn.GlTransactionWindow.JournalEntry.RunValidate()
                    End If

                Case "SOPENTRY", "SOPENTRY;"
                    If Not Dynamics.Forms.SopEntry.IsOpen Then
                        Dynamics.Forms.SopEntry.Open()
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.MessageKey42))
                    End If
                    ' The lookup and field updates need a live window, so they are skipped if the
                    ' window is not open at this point.
                    If Dynamics.Forms.SopEntry.IsOpen Then
                        If Not Dynamics.Forms.SopEntry.IsChanged And (documentNumber.Trim <> "") Then
                            sqlCmd.Connection = DictionaryAddIn.Connection
                            sqlCmd.CommandType = CommandType.Text
                            ' Abs makes the stored type non-negative before it is passed through
                            ' LookupHandlers.NextLevel. The number is bound as a parameter, not
                            ' pasted into the SQL text.
                            sqlCmd.CommandText = "Select Abs(sopType) as SopTypeId from SOP10100 Where Sopnumbe = @DocNumber"
                            sqlCmd.Parameters.AddWithValue("@DocNumber", documentNumber)
                            sqlCmd.CommandTimeout = 60
                            reader = sqlCmd.ExecuteReader
                            ' Read moves to the first row. If several headers share the number,
                            ' only that first row's type is used.
                            Dim hasRow As Boolean = reader.Read
                            If reader.HasRows Then
                                ' The type is set first and the number second, each followed by
                                ' RunValidate. This runs the window's own field scripts in the
                                ' same order a user typing them would.
                                DictionaryAddIn.EntryWindow.SopType.Value = LookupHandlers.NextLevel(reader.Item("SopTypeId"))
                                DictionaryAddIn.EntryWindow.SopType.RunValidate()
                                DictionaryAddIn.EntryWindow.SopNumber.Value = documentNumber.Trim
                                DictionaryAddIn.EntryWindow.SopNumber.RunValidate()
                            End If
                            ' Closed on the normal path so the connection is free for later
                            ' commands. The Catch block covers the path where a field update above
                            ' throws.
                            reader.Close()
                        End If
                    End If

                Case "PURCHENTRY", "PURCHENTRY;"
                    If Not DictionaryAddIn.PoEntryWindow.IsOpen Then
                        DictionaryAddIn.PoEntryWindow.Open()
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.MessageKey32))
                    End If
                    ' The purchase order is loaded only when the window has no unsaved changes and
                    ' a number was typed. The PO type comes from POP30100, so only numbers with a
                    ' row there load anything.
                    If Not DictionaryAddIn.PoEntryWindow.IsChanged And (documentNumber.Trim <> "") Then
                        sqlCmd.Connection = DictionaryAddIn.Connection
                        sqlCmd.CommandType = CommandType.Text
                        sqlCmd.CommandText = "Select Abs(Potype) as PoTypeId  from POP30100 Where Ponumber = @DocNumber"
                        sqlCmd.Parameters.AddWithValue("@DocNumber", documentNumber)
                        sqlCmd.CommandTimeout = 60
                        reader = sqlCmd.ExecuteReader
                        Dim hasRow As Boolean = reader.Read
                        If reader.HasRows Then
                            ' The PO type is set and validated first. LocalClearWindow is then
                            ' validated to reset the window before the number goes in. Focus is
                            ' placed on PoNumber before the number is set, and moved to BuyerId
                            ' after it is validated.
                            DictionaryAddIn.PoEntryWindow.PoType.Value = reader.Item("PoTypeId")
                            DictionaryAddIn.PoEntryWindow.PoType.RunValidate()
                            DictionaryAddIn.PoEntryWindow.LocalClearWindow.RunValidate()
                            DictionaryAddIn.PoEntryWindow.PoNumber.Focus()
                            DictionaryAddIn.PoEntryWindow.PoNumber.Value = documentNumber.Trim
                            DictionaryAddIn.PoEntryWindow.PoNumber.RunValidate()
                            DictionaryAddIn.PoEntryWindow.BuyerId.Focus()
                        End If
                        reader.Close()
                    End If

                Case "POPRECEIVE", "POPRECEIVE;"
                    ' An open window with no unsaved changes is raised and the method returns. A
                    ' document number is therefore loaded only when this call opens the window.
                    ' Exit Sub also skips the final clear, but the box was emptied before parsing.
                    If Dynamics.Forms.PopReceivingsEntry.IsOpen And Not Dynamics.Forms.PopReceivingsEntry.IsChanged Then
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.MessageKey35))
                        Exit Sub
                    End If

                    If Not Dynamics.Forms.PopReceivingsEntry.IsOpen Then
                        Dynamics.Forms.PopReceivingsEntry.Open()
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.MessageKey35))
                    End If
                    If Not Dynamics.Forms.PopReceivingsEntry.IsChanged And (documentNumber.Trim <> "") Then
                        sqlCmd.Connection = DictionaryAddIn.Connection
                        sqlCmd.CommandType = CommandType.Text
                        ' When the receipt number repeats, Top 1 with Dex_row_id descending picks
                        ' the most recently inserted POP30300 row. Its Abs type is written before
                        ' the receipt number.
                        sqlCmd.CommandText = "Select Top 1 Abs(poptype) as PopTypeId from POP30300 Where Poprctnm = @DocNumber Order by Dex_row_id desc"
                        sqlCmd.Parameters.AddWithValue("@DocNumber", documentNumber)
                        sqlCmd.CommandTimeout = 60
                        reader = sqlCmd.ExecuteReader
                        Dim hasRow As Boolean = reader.Read
                        If reader.HasRows Then
                            DictionaryAddIn.PopReceivingsWindow.PopType.Value = reader.Item("PopTypeId")
                            DictionaryAddIn.PopReceivingsWindow.PopType.RunValidate()
                            DictionaryAddIn.PopReceivingsWindow.PopReceiptNumber.Value = documentNumber
                            DictionaryAddIn.PopReceivingsWindow.PopReceiptNumber.RunValidate()
                        End If
                        reader.Close()
                    End If

                Case "POPENTRY", "POPENTRY;"
                    If Not Dynamics.Forms.PopInvoiceEntry.IsOpen Then
                        Dynamics.Forms.PopInvoiceEntry.Open()
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.ScreenTitleSkipAq))
                    End If
                    If documentNumber.Trim <> "" Then
                        sqlCmd.Connection = DictionaryAddIn.Connection
                        sqlCmd.CommandType = CommandType.Text
                        ' Finds the receipt number that belongs to an AP voucher number by joining
                        ' POP30300 with POP.POP30310 on POPRCTNM. The newest matching receipt row
                        ' wins, and its trimmed number is what the invoice window receives.
                        sqlCmd.CommandText = "Select top 1 Pop30300.POPRCTNM as VoucherNumber from POP30300 INNER JOIN POP.POP30310 on POP30300.POPRCTNM = POP.POP30310.POPRCTNM" +
                                            " Where pop.pop30310.apVoucherNumber = @DocNumber order by POP30300.Dex_row_id desc"
                        sqlCmd.Parameters.AddWithValue("@DocNumber", documentNumber)
                        sqlCmd.CommandTimeout = 60
                        reader = sqlCmd.ExecuteReader
                        Dim hasRow As Boolean = reader.Read
                        If reader.HasRows Then
                            Dynamics.Forms.PopInvoiceEntry.PopInvoiceEntry.PopReceiptNumber.Value = reader.Item("VoucherNumber").ToString.Trim
                            Dynamics.Forms.PopInvoiceEntry.PopInvoiceEntry.PopReceiptNumber.RunValidate()
                        End If
                        reader.Close()
                    End If

                Case "GLACCOUNT", "GLACCOUNT;"
                    If Not Dynamics.Forms.GlAccountMaintenance.IsOpen Then
                        Dynamics.Forms.GlAccountMaintenance.Open()
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.Choice42))
                    End If
                    If documentNumber.Trim <> "" Then
                        sqlCmd.Connection = DictionaryAddIn.Connection
                        sqlCmd.CommandType = CommandType.Text
                        ' All columns are read because the ActInx segment columns are addressed by
                        ' name in the loop below.
                        sqlCmd.CommandText = "Select * from GL00100 Where acctnumb = @DocNumber"
                        sqlCmd.Parameters.AddWithValue("@DocNumber", documentNumber)
                        sqlCmd.CommandTimeout = 60
                        reader = sqlCmd.ExecuteReader
                        reader.Read()
                        If reader.HasRows Then
                            Dim segment As Integer
                            ' Segment i, counted from 1, fills element i - 1 from column
                            ' ActInx<i>. With a three-segment composite, for example, the loop
                            ' reads ActInx1, ActInx2 and ActInx3. The loop count is taken from the
                            ' composite's Length, so the row must have a column for each segment.
                            For segment = 1 To glAccountNumber.Length
                                glAccountNumber(segment - 1) = reader.Item("ActInx" + segment.ToString.Trim)
                            Next
                            ' The whole composite is assigned in one step and then validated, so
                            ' the window looks up that account.
                            Dynamics.Forms.GlAccountMaintenance.GlAccountMaintenance.AccountNumberCs.Value = glAccountNumber
                            Dynamics.Forms.GlAccountMaintenance.GlAccountMaintenance.AccountNumberCs.RunValidate()
                        End If
                        reader.Close()
                    End If

                Case "GLUNITACCOUNT", "GLUNITACCOUNT;"
                    ' Unlike GLACCOUNT, an already open window is not raised, and there is no
                    ' unsaved-changes test before the account is loaded.
                    If Not Dynamics.Forms.GlUnitAccountMaintenance.IsOpen Then
                        Dynamics.Forms.GlUnitAccountMaintenance.Open()
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    If documentNumber.Trim <> "" Then
                        Dim segment As Integer = unitAccountNumber.Length
                        sqlCmd.Connection = DictionaryAddIn.Connection
                        sqlCmd.CommandType = CommandType.Text
                        sqlCmd.CommandText = "Select * from GL00100 Where acctnumb = @DocNumber"
                        sqlCmd.Parameters.AddWithValue("@DocNumber", documentNumber)
                        sqlCmd.CommandTimeout = 60
                        reader = sqlCmd.ExecuteReader
                        Dim hasRow As Boolean = reader.Read
                        If reader.HasRows Then
                            ' Uses the same segment-to-column mapping as GLACCOUNT: element i - 1
                            ' receives ActInx<i>.
                            For segment = 1 To unitAccountNumber.Length
                                unitAccountNumber(segment - 1) = reader.Item("ActInx" + segment.ToString.Trim)
                            Next
                            Dynamics.Forms.GlUnitAccountMaintenance.GlUnitAccountMaintenance.AccountNumberCs.Value = unitAccountNumber
                            Dynamics.Forms.GlUnitAccountMaintenance.GlUnitAccountMaintenance.AccountNumberCs.RunValidate()
                        End If
                        reader.Close()
                    End If

                Case "MCACCOUNT", "MCACCOUNT;"
                    ' In this and the similar one-window cases below, the window opens with
                    ' nothing loaded, and any parsed document number is ignored.
                    Dynamics.Forms.McAccountMaintenance.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "GLHISTORY", "GLHISTORY;"
                    Dynamics.Forms.GlAccountSummaryHistory.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "CMBANK", "CMBANK;"
                    Dynamics.Forms.CmCheckbookMaintenance.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "MCHISTORY", "MCHISTORY;"
                    Dynamics.Forms.McAccountHistory.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "MCUPDATE", "MCUPDATE;"
                    Dynamics.Forms.McMassAccountUpdate.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "CMEFT", "CMEFT;"
                    Dynamics.Forms.CmEftFormatSetup.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "GLFIXED", "GLFIXED;"
                    Dynamics.Forms.GlFixedAllocationMaintenance.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "GLCOPYMOVE", "GLCOPYMOVE;"
                    Dynamics.Forms.GlCopyMoveAccounts.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "GLVARIABLE", "GLVARIABLE;"
                    Dynamics.Forms.GlVariableAllocationMaintenance.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "BMBILLMAINT", "BMBILLMAINT;"
                    Dynamics.Forms.BmBillMaintenance.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "IVBINITEM", "IVBINITEM;"
                    Dynamics.Forms.IvSiteBinMnt.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "IVSTOCKCOUNT", "IVSTOCKCOUNT;"
                    Dynamics.Forms.IvStockCountCycleAssignment.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "ITEMHISTORY", "ITEMHISTORY;"
                    Dynamics.Forms.IvItemHistory.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "SOPPRICE", "SOPPRICE;"
                    Dynamics.Forms.SopPriceSheetMaintenance.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "ITEM", "ITEM;"
                    ' An open window with no unsaved changes is cleared first, so the new item
                    ' starts from an empty window. A window with unsaved changes is raised but
                    ' neither cleared nor loaded.
                    If Dynamics.Forms.IvItemMaintenance.IsOpen And Not Dynamics.Forms.IvItemMaintenance.IsChanged Then
                        Dynamics.Forms.IvItemMaintenance.IvItemMaintenance.ClearButton.RunValidate()
                    End If
                    If Not Dynamics.Forms.IvItemMaintenance.IsOpen Then
                        Dynamics.Forms.IvItemMaintenance.Open()
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.MessageKey17))
                    End If
                    If Not Dynamics.Forms.IvItemMaintenance.IsChanged And (documentNumber.Trim <> "") Then
                        Dynamics.Forms.IvItemMaintenance.IvItemMaintenance.ItemNumber.Value = documentNumber.Trim
                        Dynamics.Forms.IvItemMaintenance.IvItemMaintenance.ItemNumber.RunValidate()
                    End If

                Case "ITEMCUR", "ITEMCUR;"
                    Dynamics.Forms.IvItemCurrMnt.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "ITEMPUR", "ITEMPUR;"
                    Dynamics.Forms.IvItemPurchMnt.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "ITEMREP", "ITEMREP;"
                    Dynamics.Forms.IvRpItemSiteMnt.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "ITEMKIT", "ITEMKIT;"
                    Dynamics.Forms.IvItemKits.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "LNDCOST", "LNDCOST;"
                    Dynamics.Forms.IvLandedCostMnt.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "CSTGRPS", "CSTGRPS;"
                    Dynamics.Forms.IvLandedCostGroupMnt.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "PRTSETUP", "PRTSETUP;"
                    Dynamics.Forms.SopOverrideItemPrintOption.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "PLANNER", "PLANNER;"
                    Dynamics.Forms.IvPlanners.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "PRCLIST", "PRCLIST;"
                    Dynamics.Forms.IvItemPriceListMnt.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "ITEMQTY", "ITEMQTY;"
                    Dynamics.Forms.IvItemQtysLocs.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "LOCATION", "LOCATION;"
                    Dynamics.Forms.IvLocationSetup.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "ITEMDEFAULT", "ITEMDEFAULT;"
                    Dynamics.Forms.IvRpSiteDefaultsMnt.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "VENDORITEM", "VENDORITEM;"
                    Dynamics.Forms.IvItemVendors.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "VENDADRS", "VENDADRS;"
                    Dynamics.Forms.PmVendorAddress.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "MISC1099", "MISC1099;"
                    Dynamics.Forms.Pm1099Detail.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "PACUSTVEND", "PACUSTVEND;"
                    Dynamics.Forms.PaCustomerVendorMaintenance.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "VENDOR", "VENDOR;"
                    ' Leaves at once when the open vendor window has unsaved changes. Those edits
                    ' are not touched and the window is not even raised.
                    If Dynamics.Forms.PmVendorMaintenance.IsOpen Then
                        If Dynamics.Forms.PmVendorMaintenance.IsChanged Then Exit Sub
                    End If
                    If Not Dynamics.Forms.PmVendorMaintenance.IsOpen Then
                        Dynamics.Forms.PmVendorMaintenance.Open()
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.MessageKey51))
                    End If
                    ' No unsaved-changes test is needed here, because an open window with changes
                    ' has already left through Exit Sub.
                    If documentNumber.Trim <> "" Then
                        DictionaryAddIn.VendorMaintenanceWindow.VendorId.Value = documentNumber.Trim
                        DictionaryAddIn.VendorMaintenanceWindow.VendorId.RunValidate()
                    End If

                Case "CUSTADRS", "CUSTADRS;"
                    Dynamics.Forms.RmCustomerAddress.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "CUSTOMER", "CUSTOMER;"
                    If Dynamics.Forms.RmCustomerMaintenance.IsOpen Then
                        ' Same guard as VENDOR: an open customer window with unsaved changes ends
                        ' the call before anything else happens.
                        If Dynamics.Forms.RmCustomerMaintenance.IsChanged Then Exit Sub
                    End If
                    If Not Dynamics.Forms.RmCustomerMaintenance.IsOpen Then
                        Dynamics.Forms.RmCustomerMaintenance.Open()
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.MessageKey05))
                    End If
                    If documentNumber.Trim <> "" Then
                        DictionaryAddIn.CustomerMaintenanceWindow.CustomerNumber.Value = documentNumber.Trim
                        DictionaryAddIn.CustomerMaintenanceWindow.CustomerNumber.RunValidate()
                        ' Focus moves to the name field once the customer number has been
                        ' validated.
                        DictionaryAddIn.CustomerMaintenanceWindow.CustomerName.Focus()
                    End If

                Case "CUSTITEM", "CUSTITEM;"
                    Dynamics.Forms.SopCustomerItemMnt.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "PACUSTVEND", "PACUSTVEND;"
                    Dynamics.Forms.PaCustomerVendorMaintenance.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "PICKINST", "PICKINST;"
                    Dynamics.Forms.SopPickingInstructionMnt.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "ACRULE", "ACRULE;"
                    Dynamics.Forms.PalbMaintenance.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "SOPINSTR", "SOPINSTR;"
                    Dynamics.Forms.SopInstructionIdProcessing.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "NATACT", "NATACT;"
                    Dynamics.Forms.RmNationalAccountsLookup.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "SALESRMS", "SALESRMS;"
                    Dynamics.Forms.RmSalesperson.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "SOPPROSP", "SOPPROSP;"
                    Dynamics.Forms.SopProspectLookup.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "TERRITRY", "TERRITRY;"
                    Dynamics.Forms.RmSalesTerritory.Open()

                Case "EMPLOYEE", "EMPLOYEE;"
                    ' Same early exit as VENDOR and CUSTOMER when the open employee window has
                    ' unsaved changes.
                    If Dynamics.Forms.UprEmployeeMnt.IsOpen Then
                        If Dynamics.Forms.UprEmployeeMnt.IsChanged Then Exit Sub
                    End If
                    If Not Dynamics.Forms.UprEmployeeMnt.IsOpen Then
                        Dynamics.Forms.UprEmployeeMnt.Open()
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.MessageKey10))
                    End If
                    If Not Dynamics.Forms.UprEmployeeMnt.IsChanged And (documentNumber.Trim <> "") Then
                        Dynamics.Forms.UprEmployeeMnt.UprEmployeeMnt.EmployeeId.Value = documentNumber.Trim
                        Dynamics.Forms.UprEmployeeMnt.UprEmployeeMnt.EmployeeId.RunValidate()
                    End If

                Case "GLINQUIRY", "GLINQUIRY;"
                    If Not Dynamics.Forms.GlJournalEntryInquiry.IsOpen Then
                        Dynamics.Forms.GlJournalEntryInquiry.Open()
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.Choice03))
                    End If
                    If Not documentNumber.Trim = "" Then
                        ' Non-numeric text becomes 0. IsNumeric("12A") is False, so Val("") gives
                        ' 0, while "125" gives 125. Unlike TRANENTRY, this never throws on a bad
                        ' number.
                        Dynamics.Forms.GlJournalEntryInquiry.GlJournalEntryInquiry.JournalEntry.Value = Val(IIf(IsNumeric(documentNumber), documentNumber, ""))
                        Dynamics.Forms.GlJournalEntryInquiry.GlJournalEntryInquiry.JournalEntry.RunValidate()
                    End If


                Case "LINKGRP", "LINKGRP;"
                    Dynamics.Forms.LkLinkGroupLookup.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "ITEMINQ", "ITEMINQ;"
                    Dynamics.Forms.IvItemInquiry.Open()
                    System.Windows.Forms.Application.DoEvents()
                    ' The second Open runs only if the first one left the window closed. The item
                    ' number is then loaded without any unsaved-changes test.
                    If Not Dynamics.Forms.IvItemInquiry.IsOpen Then
                        Dynamics.Forms.IvItemInquiry.Open()
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    If Not documentNumber.Trim = "" Then
                        Dynamics.Forms.IvItemInquiry.IvItemInquiry.ItemNumber.Value = documentNumber
                        Dynamics.Forms.IvItemInquiry.IvItemInquiry.ItemNumber.RunValidate()
                    End If

                Case "ITEMINQSC", "ITEMINQSC;"
                    Dynamics.Forms.IvRpItemSiteMnt.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "VENDINQ", "VENDINQ;"
                    Dynamics.Forms.PopPoItemLookup.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "POPRET", "POPRET;"
                    Dynamics.Forms.PopInquiryReceivingsEntry.PopInquiryReceivingsEntry.Open()

                Case "POPPRC", "POPPRC;"
                    If documentNumber.Trim <> "" Then
                        sqlCmd.Connection = DictionaryAddIn.Connection
                        sqlCmd.CommandType = CommandType.Text
                        ' Reads the receipt's Abs type into docType and its PO type into docSeq,
                        ' from the newest POP30300 row with that number.
                        sqlCmd.CommandText = "Select Top 1 Abs(poptype) as PopTypeId,Potype from POP30300 Where Poprctnm = @DocNumber Order by Dex_row_id desc"
                        sqlCmd.Parameters.AddWithValue("@DocNumber", documentNumber)
                        sqlCmd.CommandTimeout = 60
                        reader = sqlCmd.ExecuteReader
                        reader.Read()
                        If reader.HasRows Then
                            docType = reader.Item("PopTypeId")
                            docSeq = reader.Item("PoType")
                        End If
                        reader.Close()
                    End If

                Case "POPINV", "POPINV;"
                    Dynamics.Forms.PopInquiryInvoiceEntry.Open()
                    System.Windows.Forms.Application.DoEvents()
                    If documentNumber.Trim <> "" Then
                        Dynamics.Forms.PopInquiryInvoiceEntry.PopInquiryInvoiceEntry.PopReceiptNumber.Value = documentNumber.Trim
                        Dynamics.Forms.PopInquiryInvoiceEntry.PopInquiryInvoiceEntry.PopReceiptNumber.RunValidate()
                    End If

                Case "POPORD", "POPORD;"
                    Dynamics.Forms.PopInquiryPoEntry.Open()
                    System.Windows.Forms.Application.DoEvents()
                    If documentNumber.Trim <> "" Then
                        Dynamics.Forms.PopInquiryPoEntry.PopInquiryPoEntry.PoNumber.Value = documentNumber.Trim
                        Dynamics.Forms.PopInquiryPoEntry.PopInquiryPoEntry.PoNumber.RunValidate()
                    End If

                Case "VENDINQ", "VENDINQ;"
                    Dynamics.Forms.PmVendorInquiry.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "CUSTINQ", "CUSTINQ;"
                    Dynamics.Forms.RmCustomerInquiry.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "ACRULINQ", "ACRULINQ;"
                    Dynamics.Forms.PalbMaintenance.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "NATLINQ", "NATLINQ;"
                    Dynamics.Forms.RmNationalAccountsLookup.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "EDIDOCIN", "EDIDOCIN;"
                    Dynamics.Forms.SopEditDocuments.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "ORDINQ", "ORDINQ;"
                    Dynamics.Forms.SalesDocLookup.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "SOPINQ", "SOPINQ;"
                    If documentNumber.Trim <> "" Then
                        sqlCmd.Connection = DictionaryAddIn.Connection
                        sqlCmd.CommandType = CommandType.Text
                        ' When the number has several history rows, the one with the highest
                        ' Sopnumsq wins. Its type and sequence go to the SopInquiry Open
                        ' procedure, along with the number and fixed arguments passed as they
                        ' stand. Nothing opens when no row matches.
                        sqlCmd.CommandText = "Select Top 1 Sopnumsq,SopType as SopTypeId,Sopnumbe from SOP30300 Where Sopnumbe = @DocNumber Order by SopNumSQ desc"
                        sqlCmd.Parameters.AddWithValue("@DocNumber", documentNumber)
                        sqlCmd.CommandTimeout = 60
                        reader = sqlCmd.ExecuteReader
                        Dim hasRow As Boolean = reader.Read
                        If reader.HasRows Then
                            docType = reader.Item("SopTypeId")
                            docSeq = reader.Item("Sopnumsq")
                            Dynamics.Forms.SopInquiry.Procedures.Open.Invoke(docType, documentNumber, 2, 11, docSeq, 10806)
                        End If
                        reader.Close()
                    End If

                Case "BALSHEET", "BALSHEET;"
                    Dynamics.Forms.GlChartOfAccountsReport.MainReports.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "BUDGET", "BUDGET;"
                    Dynamics.Forms.GlBudgetReports.MainReports.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "CMREPORT", "CMREPORT;"
                    Dynamics.Forms.CmCheckbookReports.MainReports.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "PRIORADJ", "PRIORADJ;"
                    Dynamics.Forms.AfPriorPeriodAdjustments.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "TRIBAL", "TRIBAL;"
                    Dynamics.Forms.GlTrialBalanceReport.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "ITEMRPT", "ITEMRPT;"
                    Dynamics.Forms.IvItemReports.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "PURCHREC", "PURCHREC;"
                    Dynamics.Forms.IvPoGenItemRpt.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "CMCASH", "CMCASH;"
                    Dynamics.Forms.CmTransactionEntry.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "CMXFER", "CMXFER;"
                    Dynamics.Forms.CmTransferEntry.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "LNGLKGRP", "LNGLKGRP;"
                    Dynamics.Forms.LkLinkGroupLookup.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "BUSINESS", "BUSINESS;"
                    Dynamics.Forms.BmTrxEntry.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "STCOUNT", "STCOUNT;"
                    Dynamics.Forms.IvStockCountEntry.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "STCOUNTINF", "STCOUNTINF;"
                    Dynamics.Forms.IvStockCountScheduleMnt.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "ITEMTRA", "ITEMTRA;"
                    ' docType is reset to 0 before the query and stays 0 when no IV30300 row
                    ' matches. Item(0) is the Abs(IvDocType) column.
                    docType = 1
                    If documentNumber.Trim <> "" Then
                        sqlCmd.Connection = DictionaryAddIn.Connection
                        sqlCmd.CommandType = CommandType.Text
                        sqlCmd.CommandText = "Select Abs(IvDocType) as IvTypeId from IV30300 Where IvDocNumbe = @DocNumber"
                        ' The trimmed number is bound, matching the trimmed value written to the
                        ' window below.
                        sqlCmd.Parameters.AddWithValue("@DocNumber", documentNumber.Trim)
                        sqlCmd.CommandTimeout = 60
                        reader = sqlCmd.ExecuteReader
                        Dim hasRow As Boolean = reader.Read
                        docType = 0
                        If reader.HasRows Then
                            docType = reader.Item(0)
                        End If
                        reader.Close()
                    End If
                    If Not Dynamics.Forms.IvTransactionEntry.IsOpen Then
                        Dynamics.Forms.IvTransactionEntry.Open()
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.MessageKey20))
                    End If
                    If Not Dynamics.Forms.IvTransactionEntry.IsChanged And documentNumber.Trim <> "" Then
                        ' The document type is written and validated before the document number,
                        ' so the number is entered under the looked-up type, which is 0 when no
                        ' row was found.
                        Dynamics.Forms.IvTransactionEntry.IvTransactionEntry.IvDocumentType.Value = docType
                        Dynamics.Forms.IvTransactionEntry.IvTransactionEntry.IvDocumentType.RunValidate()
                        Dynamics.Forms.IvTransactionEntry.IvTransactionEntry.IvDocumentNumber.Value = documentNumber.Trim
                        Dynamics.Forms.IvTransactionEntry.IvTransactionEntry.IvDocumentNumber.RunValidate()
                    End If

                Case "ITEMTRF", "ITEMTRF;"
                    If Not Dynamics.Forms.IvTransferEntry.IsOpen Then
                        Dynamics.Forms.IvTransferEntry.Open()
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.MessageKey22))
                    End If
                    If Not Dynamics.Forms.IvTransferEntry.IsChanged And documentNumber.Trim <> "" Then
                        Dynamics.Forms.IvTransferEntry.IvTransferEntry.IvDocumentNumber.Value = documentNumber.Trim
                        Dynamics.Forms.IvTransferEntry.IvTransferEntry.IvDocumentNumber.RunValidate()
                    End If

                Case "PMBATCH", "PMBATCH;"
                    Dynamics.Forms.PmBatchEntry.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "EDTPMT", "EDTPMT;"
                    Dynamics.Forms.PmPaymentEdit.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "PAYMENT", "PAYMENT;"
                    Dynamics.Forms.PmEditCheckBatch.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "BTCHPUR", "BTCHPUR;"
                    Dynamics.Forms.PopBatchEntry.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "PMACHECK", "PMACHECK;"
                    Dynamics.Forms.PmManualPayments.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "PORRETN", "PORRETN;"
                    Dynamics.Forms.PorReturnsEntry.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "PAYTRAN", "PAYTRAN;"
                    Dynamics.Forms.UprTrxStandardEntry.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "GLTRAN", "GLTRAN;"
                    If Not Dynamics.Forms.PmTransactionEntry.IsOpen Then
                        Dynamics.Forms.PmTransactionEntry.Open()
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.MessageKey23))
                    End If
                    If Not Dynamics.Forms.PmTransactionEntry.IsChanged And documentNumber.Trim <> "" Then
                        ' The number goes into the voucher work field of the payables transaction
                        ' window. It is loaded only when that window has no unsaved changes.
                        Dynamics.Forms.PmTransactionEntry.PmTransactionEntry.VoucherNumberWork.Value = documentNumber.Trim
                        Dynamics.Forms.PmTransactionEntry.PmTransactionEntry.VoucherNumberWork.RunValidate()
                    End If

                Case "INVOCE", "INVOCE;"
                    Dynamics.Forms.IvcInvoiceEntry.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "GLRULE", "GLRULE;"
                    Dynamics.Forms.PalbEntry.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "SOPPRT", "SOPPRT;"
                    Dynamics.Forms.SopPrintSalesDocuments.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "ORDER", "ORDER;"
                    Dynamics.Forms.SopBatchEntry.Open()
                    System.Windows.Forms.Application.DoEvents()

                Case "ARINVENT", "ARINVENT;"

                    ' The query runs whether or not a number was typed, binding the trimmed value.
                    ' docType stays 0 when no row matches, and then the window opens without
                    ' anything loaded.
                    sqlCmd.Connection = DictionaryAddIn.Connection
                    sqlCmd.CommandType = CommandType.Text
                    sqlCmd.CommandText = "Select Rmddtlsq as Sritemnbrid from Rm30301 where Rmdocnumber=@DocNumber"
                    sqlCmd.Parameters.AddWithValue("@DocNumber", documentNumber.Trim)
                    sqlCmd.CommandTimeout = 60
                    reader = sqlCmd.ExecuteReader
                    Dim hasRow As Boolean = reader.Read
                    docType = 0
                    If reader.HasRows Then
                        ' The Rmddtlsq value, aliased Sritemnbrid, becomes the document type
                        ' written to the sales entry window.
                        docType = reader.Item("Sritemnbrid")
                    End If
                    reader.Close()
                    If Not Dynamics.Forms.RmSalesEntry.IsOpen Then
                        Dynamics.Forms.RmSalesEntry.Open()
                    Else
                        DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.MessageKey48))
                    End If
                    ' Fields are set only when three things hold: the type is nonzero, the window
                    ' has no unsaved changes, and a number was typed. The type is validated before
                    ' the number.
                    If docType <> 0 Then
                        If Not Dynamics.Forms.RmSalesEntry.IsChanged And documentNumber.Trim <> "" Then
                            Dynamics.Forms.RmSalesEntry.RmSalesEntry.DocumentType.Value = docType
                            Dynamics.Forms.RmSalesEntry.RmSalesEntry.DocumentType.RunValidate()
                            Dynamics.Forms.RmSalesEntry.RmSalesEntry.RmDocumentNumberWork.Value = documentNumber
                            Dynamics.Forms.RmSalesEntry.RmSalesEntry.RmDocumentNumberWork.RunValidate()
                        End If
                    End If

                Case "ARTRAN", "ARTRAN;"
                    If Not Dynamics.Forms.RmCashReceipts.IsOpen Then
                        Dynamics.Forms.RmCashReceipts.Open()
                        System.Windows.Forms.Application.DoEvents()
                    End If
                    If Not Dynamics.Forms.RmCashReceipts.IsChanged And documentNumber.Trim <> "" Then
                        ' Cash receipts are loaded by number alone; no type lookup is made.
                        Dynamics.Forms.RmCashReceipts.RmCashReceipts.DocumentNumber.Value = documentNumber
                        Dynamics.Forms.RmCashReceipts.RmCashReceipts.DocumentNumber.RunValidate()
                    End If

                Case "SCL", "SCL;"
                    ' A document number such as "abc|3" splits into "abc" and "3". The first part
                    ' and the type 3 go to OpenWithShortcut, with the other arguments fixed. A
                    ' non-numeric second part makes CInt throw, which the Catch block logs.
                    ' Without "|" the explorer opens with no shortcut.
                    Dim parts(2) As String
                    docType = 0
                    If documentNumber.Contains("|") Then
                        parts = documentNumber.Split("|"c)
                        docType = CInt(parts(1))
                        SmartList.Forms.AsiExplorer.Procedures.OpenWithShortcut.Invoke(parts(0), "", "", CInt(docType), 1, 0)
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        SmartList.Forms.AsiExplorer.Open()
                    End If

                Case "RMA", "RMA;"
                    ' When DictionaryAddIn.FieldServiceEnabled is not set, RMA does nothing and
                    ' shows no message.
                    If DictionaryAddIn.FieldServiceEnabled Then
                        If Not FieldService.Forms.SvcRmaUpdate.IsOpen Then
                            FieldService.Forms.SvcRmaUpdate.Open()
                            System.Windows.Forms.Application.DoEvents()
                        Else
                            DictionaryAddIn.BringWindowToTop(DictionaryAddIn.FindWindowHandle(DictionaryAddIn.MessageKey37))
                        End If
                        If FieldService.Forms.SvcRmaUpdate.IsOpen Then
                            If Not FieldService.Forms.SvcRmaUpdate.IsChanged Then
                                If (documentNumber.Trim <> "") Then
                                    ' The number goes into the return document field of
                                    ' DictionaryAddIn.RmaEntryDropDownWindow, after the form
                                    ' itself was checked for being open and unchanged.
                                    DictionaryAddIn.RmaEntryDropDownWindow.ReturnDocumentId.Value = documentNumber.Trim
                                    DictionaryAddIn.RmaEntryDropDownWindow.ReturnDocumentId.RunValidate()
                                End If
                            End If
                        End If
                    End If

            End Select
            ' Clears the box again once dispatch finishes. Paths that leave through Exit Sub skip
            ' this line, but the box was already emptied before parsing.
            txtSearchCode.Text = ""
        Catch ex As Exception
            ' Closes a reader left open when a query or a field update threw, so the shared
            ' connection is not left holding an open reader for the next call.
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
            ' The log entry carries the exception message and the parsed document number. The
            ' number is still empty if the failure happened before parsing completed.
            DictionaryAddIn.WriteSessionLog("Cart Search Failure", "", "", "Error:" + ex.Message + vbNewLine + "Document Number try" + documentNumber)
            ' Resets the VB Err object. The exception is not rethrown, so callers of SearchCode
            ' never see a failure.
            Err.Clear()
        End Try
    End Sub


End Class
End Namespace
