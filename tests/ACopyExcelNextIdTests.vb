Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports TGP = A.CO_advTitaniumGP_TitaniumGP

''' <summary>
''' A's Copy, Save to Excel and Next ID, each run as the host runs its menu item once the add-in is turned on behind a
''' good licence.
''' </summary>
Public Class ACopyExcelNextIdTests
    Implements IClassFixture(Of AFormsDatabaseFixture)

    Public Sub New(ByVal db As AFormsDatabaseFixture)
    End Sub

    <Fact>
    Public Sub CopyOnReceivingsPutsTheReceiptsLinesOnTheClipboard()
        Using c = AMenuItems.Open(), cmd As New SqlCommand("INSERT INTO POP10310 (POPRCTNM, ITEMNMBR, EXTDCOST, DSCRIPTN) VALUES ('RCT3001', '100XLG', 25, 'Phones'), ('RCT3001', '128 SDRAM', 200, 'Memory')", c)
            cmd.ExecuteNonQuery()
        End Using
        Dim window = TGP.CO_tnReceivingsWindow
        Dim copied As String = Nothing
        Try
            window.PopReceiptNumber.Value = "RCT3001"
            Dim messages = AMenuItems.Run(TGP.CO_tn_frmReceivings, "Copy")
            AFormsTests.OnWindowThread(Sub() copied = Clipboard.GetText())

            Assert.True(messages.Count = 0, String.Join(" ~ ", messages))
            Assert.Contains("Phones", copied)
            Assert.Contains("Memory", copied)
        Finally
            window.PopReceiptNumber.Clear()
            If TGP.CO_fGrid IsNot Nothing AndAlso Not TGP.CO_fGrid.IsDisposed Then TGP.CO_fGrid.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SaveToExcelOnASalesOrderWritesItsHeaderAndLinesToTheFile()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "order-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Dim window = TGP.CO_tnSOPEntryWindow
        Try
            window.SopTypeDatabase.Value = 2
            window.SopNumber.Value = "ORDST2225"
            Dim messages = AMenuItems.Run(TGP.CO_tn_frmSOPEntry, "Save to Excel", saveAs:=file)

            Assert.True(messages.Count = 0, String.Join(" ~ ", messages))
            Dim saved As String = IO.File.ReadAllText(file)
            Assert.Contains("Aaron Fitz Electrical", saved)
            Assert.Contains("100XLG", saved)
            Assert.Contains("128 SDRAM", saved)
        Finally
            window.SopTypeDatabase.Clear()
            window.SopNumber.Clear()
            If IO.File.Exists(file) Then IO.File.Delete(file)
        End Try
    End Sub

    ''' <summary>
    ''' Save to Excel on Inventory Transaction Entry writes the adjustment's lines to the file, and the menu handler ends
    ''' though no program here opens the saved file; a missing document's failed export shows its message and opens no file.
    ''' </summary>
    <Fact>
    Public Sub SaveToExcelOnAnInventoryAdjustmentWritesItsLinesToTheFile()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "adjustment-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Dim window = TGP.CO_tnInvTransactionWindow
        Try
            window.IvDocumentType.Value = 1
            window.IvDocumentNumber.Value = "IADJ9999"
            Dim failed = AMenuItems.Run(TGP.CO_tn_frmInvTran, "Save to Excel", saveAs:=file)
            Assert.True(failed.Count = 1, String.Join(" ~ ", failed))
            window.IvDocumentNumber.Value = "IADJ0001"
            Dim messages = AMenuItems.Run(TGP.CO_tn_frmInvTran, "Save to Excel", saveAs:=file, reconnect:=False)

            Assert.True(messages.Count = 0, String.Join(" ~ ", messages))
            Dim saved As String = IO.File.ReadAllText(file)
            Assert.Contains("IADJ0001", saved)
            Assert.Contains("100XLG,Green Phone", saved)
            Assert.Contains("128 SDRAM,128 meg SDRAM", saved)
        Finally
            window.IvDocumentType.Clear()
            window.IvDocumentNumber.Clear()
            If IO.File.Exists(file) Then IO.File.Delete(file)
        End Try
    End Sub

    ''' <summary>
    ''' Generate and Insert put the next ID into the host's customer number; the second run gives the one after it and
    ''' shows the setup the first run saved.
    ''' </summary>
    <Fact>
    Public Sub NextIdOnCustomerMaintenanceGivesTheHostANewIdEachRunAndKeepsItsSetup()
        Dim customer = Dynamics.Forms.RmCustomerMaintenance
        Dim ids As New List(Of String)
        Dim digits As New List(Of Decimal)
        Try
            customer.Open()
            For Each run As Integer In {1, 2}
                ' (what the check of the add-in's SQL objects before it says is not this job's)
                AMenuItems.Run(customer, "Next ID",
                                              Sub()
                                                  Dim dialog = TGP.CO_fNextCustID
                                                  digits.Add(dialog.CO_nDigitCount.Value)
                                                  dialog.CO_nDigitCount.Value = 6
                                                  dialog.CO_btnGenerate.PerformClick()
                                                  dialog.CO_btnInsert.PerformClick()
                                                  ids.Add(customer.RmCustomerMaintenance.CustomerNumber.Value)
                                              End Sub)
            Next

            Assert.Equal(2, ids.Count)
            Assert.NotEqual("", ids(0))
            Assert.Equal(CInt(ids(0)) + 1, CInt(ids(1)))
            Assert.Equal({0D, 6D}, digits)
        Finally
            customer.RmCustomerMaintenance.CustomerNumber.Clear()
            customer.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Generate on Prospect Maintenance gives the host a new prospect ID with no error shown (the duplicate check has
    ''' no query for prospects).
    ''' </summary>
    <Fact>
    Public Sub NextIdOnProspectMaintenanceGeneratesWithoutAnError()
        Dim prospect = Dynamics.Forms.SopProspectMaintenance
        Dim shown As New List(Of String)
        Try
            prospect.Open()
            AMenuItems.Run(prospect, "Next ID",
                           Sub()
                               ' a message the clicks show is noted and closed, as a person closes it
                               Dim answer As New Timer With {.Interval = 100}
                               AddHandler answer.Tick, Sub()
                                                           For Each m In Application.OpenForms.OfType(Of A.CO_advTitaniumGP_frmMessage)().Where(Function(f) f.Visible).ToList()
                                                               shown.Add(m.CO_Message)
                                                               m.Close()
                                                           Next
                                                       End Sub
                               answer.Start()
                               TGP.CO_fNextProspectID.CO_btnGenerate.PerformClick()
                               TGP.CO_fNextProspectID.CO_btnInsert.PerformClick()
                               answer.Stop()
                           End Sub)

            Assert.Empty(shown)
            Assert.NotEqual("", prospect.SopProspectMaintenance.ProspectId.Value)
        Finally
            prospect.SopProspectMaintenance.ProspectId.Clear()
            prospect.Close()
        End Try
    End Sub

End Class

''' <summary>
''' The menu items A registers when it is turned on, run as the host runs them, with the dialogs they show answered.
''' </summary>
Friend Module AMenuItems

    Friend ReadOnly Property Company As String
        Get
            Return HostSettings.Value("IntercompanyId")
        End Get
    End Property

    ''' <summary>
    ''' Runs the item with the form's caption on a window thread, with the flags a good licence sets (the add-in opens
    ''' its connections again, on the server the host settings name); the add-in is turned on first if the item is not registered yet (it turns on
    ''' once a session, and an earlier turn-on may have run with these features off). A timer answers the dialogs:
    ''' A's messages and the server's message boxes are noted and closed, an input message goes on, a save dialog gets
    ''' the file name given; the add-in's own windows the item opens are handed to <paramref name="inWindow"/>. Copy
    ''' and paste can be left off the licence for the run itself, and a run after another can keep the connections it left.
    ''' A message box with a <paramref name="boxAnswer"/> button is answered with it. Returns the messages shown.
    ''' </summary>
    Friend Function Run(ByVal form As DictionaryForm, ByVal caption As String,
                        Optional ByVal inWindow As Action = Nothing, Optional ByVal saveAs As String = Nothing,
                        Optional ByVal copyPasteLicensed As Boolean = True, Optional ByVal reconnect As Boolean = True,
                        Optional ByVal boxAnswer As String = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        AFormsTests.OnWindowThread(
            Sub()
                For Each c As SqlConnection In {TGP.CO_sConn, TGP.CO_sCon1, TGP.CO_sCon2}
                    If c IsNot Nothing AndAlso reconnect Then c.Close()
                Next
                TGP.CO_InWebClient = False
                TGP.CO_tgpPasteBuffer = ""
                TGP.CO_EnabledCopyPaste = True : TGP.CO_rFeatureCopyPaste = True
                TGP.CO_EnabledCopy = True : TGP.CO_EnabledSaveToExcel = True : TGP.CO_EnabledNextID = True
                Dim answer As New Timer With {.Interval = 100}
                Dim handed As Boolean = False
                AddHandler answer.Tick, Sub() AnswerDialogs(messages, saveAs, inWindow, handed, boxAnswer)
                Try
                    Dim item = HostRegistry.MenuItems.LastOrDefault(Function(m) m.Form Is form AndAlso m.Caption = caption)
                    If item Is Nothing Then
                        ' turned on here as if for the first time, and left as it was found for the tests that turn it on
                        Dim turnedOn = GetType(TGP).GetField("CO_TitaniumTurnedOn", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
                        Dim was As Object = turnedOn.GetValue(Nothing)
                        turnedOn.SetValue(Nothing, False)
                        TGP.CO_TurnOnTitanium()
                        turnedOn.SetValue(Nothing, was)
                        TGP.CO_tmrDayChange.Enabled = False : TGP.CO_tmrTGPCheckUpdates.Enabled = False
                        item = HostRegistry.MenuItems.Last(Function(m) m.Form Is form AndAlso m.Caption = caption)
                    End If
                    TGP.CO_EnabledCopyPaste = copyPasteLicensed : TGP.CO_rFeatureCopyPaste = copyPasteLicensed
                    answer.Start()
                    item.Run()
                    ' windows the item shows without waiting on them (the grid, Next ID) are answered here
                    Dim until As Date = Now.AddSeconds(5)
                    While inWindow IsNot Nothing AndAlso Not handed AndAlso Now < until
                        Application.DoEvents()
                    End While
                Finally
                    answer.Stop()
                    TGP.CO_EnabledCopyPaste = False : TGP.CO_rFeatureCopyPaste = False
                    TGP.CO_EnabledCopy = False : TGP.CO_EnabledSaveToExcel = False : TGP.CO_EnabledNextID = False
                End Try
            End Sub)
        Return messages
    End Function

    Private Sub AnswerDialogs(ByVal messages As List(Of String), ByVal saveAs As String, ByVal inWindow As Action, ByRef handed As Boolean, ByVal boxAnswer As String)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible Then Continue For
            If TypeOf f Is A.CO_advTitaniumGP_frmMessage Then
                Dim m = DirectCast(f, A.CO_advTitaniumGP_frmMessage)
                messages.Add(m.CO_Header & " | " & m.CO_Message)
                m.Close()
            ElseIf TypeOf f Is A.CO_advTitaniumGP_frmInputMessage Then
                Dim m = DirectCast(f, A.CO_advTitaniumGP_frmInputMessage)
                messages.Add(m.CO_Header & " | " & m.CO_Message)
                m.DialogResult = DialogResult.Yes
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                messages.Add(f.Text & " | " & If(text Is Nothing, "", CStr(text.GetValue(f))))
                Dim button = Controls(f).OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = boxAnswer)
                If button Is Nothing Then f.Close() Else button.PerformClick()
            ElseIf saveAs IsNot Nothing AndAlso Controls(f).OfType(Of Button).Any(Function(b) b.Text.Replace("&", "") = "Save") Then
                ' the save dialog: its file name box is the one combo box the user types into
                Controls(f).OfType(Of ComboBox).First(Function(b) b.GetType() Is GetType(ComboBox) AndAlso b.DropDownStyle <> ComboBoxStyle.DropDownList).Text = saveAs
                Controls(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
            ElseIf inWindow IsNot Nothing AndAlso Not handed AndAlso f.GetType().Namespace = "A" Then
                handed = True
                inWindow()
            End If
        Next
    End Sub

    ''' <summary>A connection of the test's own to the company database on the server the host settings name.</summary>
    Friend Function Open() As SqlConnection
        Dim c As New SqlConnection("Data Source=127.0.0.1," & HostSettings.Value("SqlPort") & ";Initial Catalog=" & Company & ";User ID=sa;Password=test;Pooling=false")
        c.Open()
        Return c
    End Function

    Private Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

End Module
