Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports TGP = A.CO_advTitaniumGP_TitaniumGP

''' <summary>
''' A's extension windows as CO_TurnOnTitanium joins them to the host window's own events: the custom fields follow the
''' host record, a value saved with the record is shown again when the record comes back, and the record's delete
''' takes its custom fields with it.
''' </summary>
<Collection("A add-in on the host's database")>
Public Class AElasticEventsTests

    Public Sub New(ByVal host As AFormsDatabaseFixture)
    End Sub

    Private Shared Sub Company(ByVal ParamArray statements() As String)
        TGP.CO_sConnOpen(False)
        For Each sql As String In statements
            Using cmd As New SqlCommand(sql, TGP.CO_sConn)
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Item Maintenance on 100XLG (or Customer Maintenance on AARONFIT0001) with its extension window opened from its
    ''' Extension Maintenance item (one tab, a colour per record), as a good licence turns the add-in on; the window's
    ''' messages are answered. The body gets the extension window, its colour input, the host window's key field and
    ''' its Save Record field (the host sets it when it saves the record).
    ''' </summary>
    Private Shared Sub OnExtension(ByVal window As String, ByVal rows As String, ByVal body As Action(Of A.CO_advTitaniumGP_frmElastic, Control, Microsoft.Dexterity.Bridge.Field, Microsoft.Dexterity.Bridge.Field))
        AFormsTests.OnWindowThread(Sub()
                                       Dim customer As Boolean = window = "Customer Maintenance"
                                       Company("CREATE TABLE TGPEXT01 (" & If(customer, "CUSTNMBR char(15)", "ITEMNMBR char(31)") & " NOT NULL, COLOR nvarchar(30) NULL)", rows,
                                               "INSERT INTO tgp_FormTabs (SQLWindow, SQLTable, SQLType, PostImage, WindowCaption, PopulateFields) VALUES ('" & window & "', 'TGPEXT01', 'Master', '', 'Extra', 'Normal')")
                                       Dim answer As New Timer With {.Interval = 250}
                                       AddHandler answer.Tick, Sub()
                                                                   For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                                                       If f.GetType().Name = "MessageBoxForm" Then f.Close()
                                                                       If TypeOf f Is A.CO_advTitaniumGP_frmInputMessage Then CType(f, A.CO_advTitaniumGP_frmInputMessage).CO_btnYes.PerformClick()
                                                                   Next
                                                               End Sub
                                       answer.Start()
                                       Dim host As Microsoft.Dexterity.Bridge.Window = If(customer, CType(TGP.CO_tnCustomerWindow, Microsoft.Dexterity.Bridge.Window), TGP.CO_tnItemWindow)
                                       Try
                                           TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True
                                           TGP.CO_TurnOnTitanium()
                                           ' Its timers (the day change, the update check) are not this job's.
                                           TGP.CO_tmrDayChange.Enabled = False : TGP.CO_tmrTGPCheckUpdates.Enabled = False
                                           Dim key As Microsoft.Dexterity.Bridge.Field = If(customer, CType(TGP.CO_tnCustomerWindow.CustomerNumber, Microsoft.Dexterity.Bridge.Field), TGP.CO_tnItemWindow.ItemNumber)
                                           host.Open()
                                           key.Value = If(customer, "AARONFIT0001", "100XLG")
                                           Microsoft.Dexterity.Bridge.HostRegistry.MenuItems.Last(Function(m) m.Form Is host.Form AndAlso m.Caption = "Extension Maintenance").Run()
                                           Dim ext = If(customer, TGP.CO_fExtCustomer, TGP.CO_fExtItem)
                                           body(ext, ext.Controls.Find("COLOR", True)(0), key, host.Fields("SaveRecord"))
                                           host.Close()
                                           Assert.Null(If(customer, TGP.CO_fExtCustomer, TGP.CO_fExtItem))
                                       Finally
                                           answer.Stop()
                                           host.Close()
                                           TGP.CO_EnabledElastic = False : TGP.CO_rFeatureElastic = False
                                           If TGP.CO_fExtItem IsNot Nothing Then TGP.CO_fExtItem.Close()
                                           If TGP.CO_fExtCustomer IsNot Nothing Then TGP.CO_fExtCustomer.Close()
                                           Company("DROP TABLE TGPEXT01", "DELETE FROM tgp_FormTabs WHERE SQLWindow = '" & window & "'")
                                       End Try
                                   End Sub)
    End Sub

    ''' <summary>
    ''' A colour typed for the record is saved with the host window's record save (Item Maintenance's, Customer
    ''' Maintenance's); ZZTOP shows none, and the record shows its colour again, all through the host window's key
    ''' field and record save. That save clears the window: a colour typed when the record is shown again is saved by
    ''' the window's own save (its changed label) and comes back too.
    ''' </summary>
    <Theory>
    <InlineData("Item Maintenance")>
    <InlineData("Customer Maintenance")>
    Public Sub AValueSavedWithTheRecordIsShownWhenTheRecordComesBack(ByVal window As String)
        OnExtension(window, "DELETE FROM TGPEXT01", Sub(ext, color, key, save)
                                                        Dim record As Object = key.Value
                                                        Assert.Equal("", color.Text)
                                                        color.Text = "Green"
                                                        save.Value = True

                                                        key.Value = "ZZTOP"
                                                        Assert.Equal("ZZTOP", ext.CO_Key1)
                                                        Assert.Equal("", color.Text)
                                                        key.Value = record
                                                        Assert.Equal("Green", color.Text)

                                                        color.Text = "Blue"
                                                        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ext.CO_lblChanged, New Object() {EventArgs.Empty})
                                                        key.Value = "ZZTOP"
                                                        key.Value = record
                                                        Assert.Equal("Blue", color.Text)
                                                    End Sub)
    End Sub

    ''' <summary>
    ''' The host window's Delete on 100XLG removes the item's extension record with it.
    ''' </summary>
    <Fact>
    Public Sub DeletingTheItemInTheHostWindowRemovesItsExtensionRecord()
        OnExtension("Item Maintenance", "INSERT INTO TGPEXT01 VALUES ('100XLG', 'Green')",
                        Sub(ext, color, key, save)
                            Assert.Equal("Green", color.Text)
                            TGP.CO_tnItemWindow.DeleteButton.RunValidate()
                            Using cmd As New SqlCommand("SELECT COUNT(*) FROM TGPEXT01 WHERE ITEMNMBR = '100XLG'", TGP.CO_sConn)
                                Assert.Equal(0L, CLng(cmd.ExecuteScalar()))
                            End Using
                        End Sub)
    End Sub

    ''' <summary>
    ''' A delete on 100XLG that fails on one of the window's tabs (its table a view over the items and the extension
    ''' table, which can't be deleted from) answers False, and the add-in's connection serves the next command.
    ''' </summary>
    <Fact>
    Public Sub AFailedDeleteSaysSoAndLeavesTheConnectionUsable()
        OnExtension("Item Maintenance", "INSERT INTO TGPEXT01 VALUES ('100XLG', 'Green')",
                        Sub(ext, color, key, save)
                            Company("CREATE VIEW TGPEXT02 AS SELECT i.ITEMNMBR, e.COLOR FROM IV00101 i JOIN TGPEXT01 e ON e.ITEMNMBR = i.ITEMNMBR",
                                    "INSERT INTO tgp_FormTabs (SQLWindow, SQLTable, SQLType, PostImage, WindowCaption) VALUES ('Item Maintenance', 'TGPEXT02', 'Master', '', 'Item')")
                            Try
                                Assert.False(CBool(A.CO_advTitaniumGP_tgpElasticWindows.CO_DeleteRecord(ext, False, "", "100XLG")))
                            Finally
                                Company("DROP VIEW TGPEXT02")
                            End Try
                        End Sub)
    End Sub

    ''' <summary>
    ''' Receivings Transaction Entry on a receipt line with its extension window open (one tab keyed by receipt, vendor,
    ''' item and line): the host window's Delete removes the receipt line's extension record with it.
    ''' </summary>
    <Fact>
    Public Sub DeletingTheReceiptInTheHostWindowRemovesItsExtensionRecord()
        AFormsTests.OnWindowThread(Sub()
                                       Company("CREATE TABLE TGPRCV01 (POPRCTNM char(17) NOT NULL, VENDORID char(15) NOT NULL, ITEMNMBR char(31) NOT NULL, RCPTLNNM int NOT NULL, DOCKNOTE nvarchar(30) NULL)",
                                               "INSERT INTO TGPRCV01 VALUES ('RCT1001', 'ACETRAVE0001', '100XLG', 16384, 'Door 4')",
                                               "INSERT INTO tgp_FormTabs (SQLWindow, SQLTable, SQLType, PostImage, WindowCaption) VALUES ('Receivings Transaction Entry', 'TGPRCV01', 'Master', '', 'Dock')")
                                       Dim receipt = TGP.CO_tnReceivingsWindow
                                       Try
                                           TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True
                                           TGP.CO_TurnOnTitanium()
                                           TGP.CO_tmrDayChange.Enabled = False : TGP.CO_tmrTGPCheckUpdates.Enabled = False
                                           receipt.Open()
                                           receipt.VendorId.Value = "ACETRAVE0001"
                                           receipt.LineScroll.ItemNumber.Value = "100XLG"
                                           receipt.LineScroll.ReceiptLineNumber.Value = 16384
                                           receipt.PopReceiptNumber.Value = "RCT1001"
                                           Microsoft.Dexterity.Bridge.HostRegistry.MenuItems.Last(Function(m) m.Form Is TGP.CO_tn_frmReceivings AndAlso m.Caption = "Extension Maintenance").Run()
                                           Assert.Equal("Door 4", TGP.CO_fExtRecTran.Controls.Find("DOCKNOTE", True)(0).Text)
                                           receipt.DeleteButton.RunValidate()
                                           Using cmd As New SqlCommand("SELECT COUNT(*) FROM TGPRCV01", TGP.CO_sConn)
                                               Assert.Equal(0L, CLng(cmd.ExecuteScalar()))
                                           End Using
                                       Finally
                                           receipt.Close()
                                           TGP.CO_EnabledElastic = False : TGP.CO_rFeatureElastic = False
                                           If TGP.CO_fExtRecTran IsNot Nothing Then TGP.CO_fExtRecTran.Close()
                                           Company("DROP TABLE TGPRCV01", "DELETE FROM tgp_FormTabs WHERE SQLWindow = 'Receivings Transaction Entry'")
                                       End Try
                                   End Sub)
    End Sub

    ''' <summary>
    ''' In-Transit Transfer Entry on a transfer with its extension window open (one tab keyed by the transfer and its two
    ''' locations): the host window's Delete, which empties the window's transfer number, removes the transfer's
    ''' extension record with it.
    ''' </summary>
    <Fact>
    Public Sub DeletingTheTransferInTheHostWindowRemovesItsExtensionRecord()
        AFormsTests.OnWindowThread(Sub()
                                       Dim answer As New Timer With {.Interval = 250}
                                       AddHandler answer.Tick, Sub()
                                                                   For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                                                       If f.GetType().Name = "MessageBoxForm" Then f.Close()
                                                                   Next
                                                               End Sub
                                       answer.Start()
                                       Company("CREATE TABLE TGPINT01 (co_sDocNumber char(17) NOT NULL, POIRcptNo char(11) NOT NULL, LOCNCODE char(11) NOT NULL, CARRIER nvarchar(30) NULL)",
                                               "INSERT INTO TGPINT01 VALUES ('TRF1001', 'NORTH', 'WAREHOUSE', 'Truck 7')",
                                               "INSERT INTO tgp_FormTabs (SQLWindow, SQLTable, SQLType, PostImage, WindowCaption) VALUES ('" & TGP.CO_sWNInTransit & "', 'TGPINT01', 'Master', '', 'Transport')")
                                       ' the host's own delete, after the add-in's handler before it, empties the window
                                       Dim hostDelete As System.ComponentModel.CancelEventHandler = Sub(s, e) TGP.CO_tnInTransitEntryWindow.OrderDocumentId.Value = ""
                                       Try
                                           TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True
                                           TGP.CO_TurnOnTitanium()
                                           TGP.CO_tmrDayChange.Enabled = False : TGP.CO_tmrTGPCheckUpdates.Enabled = False
                                           TGP.CO_tgpFieldService = True
                                           TGP.CO_TurnOnFieldService()
                                           Dim transfer = TGP.CO_tnInTransitEntryWindow
                                           AddHandler transfer.DeleteButton.ClickBeforeOriginal, hostDelete
                                           transfer.Open()
                                           transfer.TransferFromLocation.Value = "NORTH"
                                           transfer.LocationCode.Value = "WAREHOUSE"
                                           transfer.OrderDocumentId.Value = "TRF1001"
                                           Microsoft.Dexterity.Bridge.HostRegistry.MenuItems.Last(Function(m) m.Form Is TGP.CO_tn_frmIntransitTransfer AndAlso m.Caption = "Extension Maintenance").Run()
                                           Assert.True(TGP.CO_fExtInTransit.Visible)
                                           transfer.DeleteButton.RunValidate()
                                           Using cmd As New SqlCommand("SELECT COUNT(*) FROM TGPINT01", TGP.CO_sConn)
                                               Assert.Equal(0L, CLng(cmd.ExecuteScalar()))
                                           End Using
                                       Finally
                                           answer.Stop()
                                           RemoveHandler TGP.CO_tnInTransitEntryWindow.DeleteButton.ClickBeforeOriginal, hostDelete
                                           TGP.CO_tnInTransitEntryWindow.Close()
                                           TGP.CO_tgpFieldService = False
                                           TGP.CO_EnabledElastic = False : TGP.CO_rFeatureElastic = False
                                           If TGP.CO_fExtInTransit IsNot Nothing Then TGP.CO_fExtInTransit.Close()
                                           Company("DROP TABLE TGPINT01", "DELETE FROM tgp_FormTabs WHERE SQLWindow = '" & TGP.CO_sWNInTransit & "'")
                                       End Try
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Sales Transaction Entry's "void this batch" prompt: the add-in asks "void and delete?" in its place, and a No
    ''' to that question answers the host's prompt No, so the batch is not voided.
    ''' </summary>
    <Fact>
    Public Sub ANoToTheVoidQuestionAnswersTheHostsVoidPromptNo()
        AFormsTests.OnWindowThread(Sub()
                                       Dim answer As New Timer With {.Interval = 250}
                                       AddHandler answer.Tick, Sub()
                                                                   For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                                                       If f.GetType().Name <> "MessageBoxForm" Then Continue For
                                                                       For Each b In f.Controls.OfType(Of Button)().ToList()
                                                                           If b.Text.Replace("&", "") = "No" Then b.PerformClick()
                                                                       Next
                                                                   Next
                                                               End Sub
                                       answer.Start()
                                       Dim entry = TGP.CO_tnSOPEntryWindow
                                       Try
                                           TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True
                                           TGP.CO_TurnOnTitanium()
                                           TGP.CO_tmrDayChange.Enabled = False : TGP.CO_tmrTGPCheckUpdates.Enabled = False
                                           entry.Open()
                                           Assert.Equal(Microsoft.Dexterity.Bridge.DialogResponse.No, entry.RunModalDialog("Do you want to void this batch?", Microsoft.Dexterity.Bridge.DialogResponse.None))
                                       Finally
                                           answer.Stop()
                                           entry.Close()
                                           TGP.CO_EnabledElastic = False : TGP.CO_rFeatureElastic = False
                                       End Try
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Customer Address Maintenance's address verification tab: Yes to replacing the window's address with an invoice's
    ''' puts the invoice's address lines, city, state and zip each into the window's field of that name; the country,
    ''' which the invoice has none of, stays.
    ''' </summary>
    <Fact>
    Public Sub YesToAnInvoiceAddressPutsEachValueInItsOwnAddressField()
        AFormsTests.OnWindowThread(Sub()
                                       Company("INSERT INTO tgp_FormTabs (SQLWindow, SQLTable, SQLType, PostImage, WindowCaption) VALUES ('Customer Address Maintenance', 'TGPADDR01', 'MasterDetail', 'Master', 'Verify')", "CREATE TABLE TGPADDR01 (CUSTNMBR char(15) NOT NULL, ADRSCODE char(15) NOT NULL)")
                                       Dim answer As New Timer With {.Interval = 250}
                                       AddHandler answer.Tick, Sub()
                                                                   For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                                                       If f.GetType().Name = "MessageBoxForm" Then f.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick()
                                                                   Next
                                                               End Sub
                                       answer.Start()
                                       Dim address = TGP.CO_tnCustAddrWindow
                                       Try
                                           TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True
                                           TGP.CO_TurnOnTitanium()
                                           TGP.CO_tmrDayChange.Enabled = False : TGP.CO_tmrTGPCheckUpdates.Enabled = False
                                           address.Open()
                                           address.Country.Value = "USA"
                                           Microsoft.Dexterity.Bridge.HostRegistry.MenuItems.Last(Function(m) m.Form Is TGP.CO_tn_frmCustAddr AndAlso m.Caption = "Extension Maintenance").Run()
                                           Dim grid = CType(TGP.CO_fExtCustAddr.Controls.Find("dgAddressVerification", True)(0), DataGridView)
                                           grid.Columns.Add("Invoice", "Invoice")
                                           grid.Rows.Add("<Address><Name>Aaron Fitness</Name><Address1>One Main Street</Address1><Address2>Suite 5</Address2><City>Fargo</City><State>ND</State><Zip>58102</Zip></Address>")
                                           GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {New DataGridViewCellEventArgs(0, 0)})
                                           Assert.Equal({"One Main Street", "Suite 5", "Fargo", "ND", "58102", "USA"}, {address.Address1.Value, address.Address2.Value, address.City.Value, address.State.Value, address.Zip.Value, address.Country.Value})
                                       Finally
                                           answer.Stop()
                                           address.Close()
                                           TGP.CO_EnabledElastic = False : TGP.CO_rFeatureElastic = False
                                           If TGP.CO_fExtCustAddr IsNot Nothing Then TGP.CO_fExtCustAddr.Close()
                                           Company("DROP TABLE TGPADDR01", "DELETE FROM tgp_FormTabs WHERE SQLWindow = 'Customer Address Maintenance'")
                                       End Try
                                   End Sub)
    End Sub

    ''' <summary>
    ''' RMA Entry with its extension window open (one tab keyed by the return, customer and line item): each return line
    ''' shows its own record, so moving to a line with none shows an empty field.
    ''' </summary>
    <Fact>
    Public Sub EachReturnLineOfRmaEntryShowsItsOwnExtensionRecord()
        AFormsTests.OnWindowThread(Sub()
                                       Company("CREATE TABLE TGPRMA01 (RMARTNNM char(15) NOT NULL, CUSTNMBR char(15) NOT NULL, ITEMNMBR char(31) NOT NULL, BINNOTE nvarchar(30) NULL)",
                                               "INSERT INTO TGPRMA01 VALUES ('RMA1001', 'AARONFIT0001', '100XLG', 'Shelf 2')",
                                               "INSERT INTO tgp_FormTabs (SQLWindow, SQLTable, SQLType, PostImage, WindowCaption) VALUES ('RMA Entry', 'TGPRMA01', 'Master', '', 'Returns')")
                                       Try
                                           TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True
                                           TGP.CO_TurnOnTitanium()
                                           TGP.CO_tmrDayChange.Enabled = False : TGP.CO_tmrTGPCheckUpdates.Enabled = False
                                           TGP.CO_tgpFieldService = True
                                           TGP.CO_TurnOnFieldService()
                                           Dim rma = TGP.CO_tnRMAEntryUpdateWindow
                                           rma.Open()
                                           rma.ReturnDocumentId.Value = "RMA1001"
                                           rma.CustomerNumber.Value = "AARONFIT0001"
                                           rma.SvcRmaLineScroll.ReturnItemNumber.Value = "100XLG"
                                           Microsoft.Dexterity.Bridge.HostRegistry.MenuItems.Last(Function(m) m.Form Is TGP.CO_tn_frmRMAEntryUpdate AndAlso m.Caption = "Extension Maintenance").Run()
                                           Dim note As Control = TGP.CO_fExtRMAEntryUpdate.Controls.Find("BINNOTE", True)(0)
                                           Assert.Equal("Shelf 2", note.Text)
                                           rma.SvcRmaLineScroll.ReturnItemNumber.Value = "ZZTOP"
                                           Assert.Equal("", note.Text)
                                       Finally
                                           TGP.CO_tnRMAEntryUpdateWindow.Close()
                                           TGP.CO_tgpFieldService = False
                                           TGP.CO_EnabledElastic = False : TGP.CO_rFeatureElastic = False
                                           If TGP.CO_fExtRMAEntryUpdate IsNot Nothing Then TGP.CO_fExtRMAEntryUpdate.Close()
                                           Company("DROP TABLE TGPRMA01", "DELETE FROM tgp_FormTabs WHERE SQLWindow = 'RMA Entry'")
                                       End Try
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Prospect Maintenance's extension window opened from its Extension Maintenance item: the window then counts as
    ''' extended, and no longer once the host window has closed (so the item opens it again).
    ''' </summary>
    <Fact>
    Public Sub ProspectMaintenanceIsExtendedUntilItsWindowCloses()
        AFormsTests.OnWindowThread(Sub()
                                       Dim prospect = TGP.CO_tnProspectsWindow
                                       Try
                                           TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True
                                           TGP.CO_TurnOnTitanium()
                                           TGP.CO_tmrDayChange.Enabled = False : TGP.CO_tmrTGPCheckUpdates.Enabled = False
                                           prospect.Open()
                                           Microsoft.Dexterity.Bridge.HostRegistry.MenuItems.Last(Function(m) m.Form Is TGP.CO_tn_frmProspects AndAlso m.Caption = "Extension Maintenance").Run()
                                           Assert.True(A.CO_advTitaniumGP_tgpElasticWindows.CO_IsWindowsExtended(TGP.CO_sWNSalesProspectMaintenance))
                                           prospect.Close()
                                           Assert.False(A.CO_advTitaniumGP_tgpElasticWindows.CO_IsWindowsExtended(TGP.CO_sWNSalesProspectMaintenance))
                                       Finally
                                           prospect.Close()
                                           TGP.CO_EnabledElastic = False : TGP.CO_rFeatureElastic = False
                                           If TGP.CO_fExtProspects IsNot Nothing Then TGP.CO_fExtProspects.Close()
                                       End Try
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Item Vendor Maintenance's extension window opened from its Extension Maintenance item counts as extended until
    ''' the host window closes.
    ''' </summary>
    <Fact>
    Public Sub ItemVendorMaintenanceIsExtendedUntilItsWindowCloses()
        AFormsTests.OnWindowThread(Sub()
                                       Dim itemVendor = TGP.CO_tnItemVendorWindow
                                       Try
                                           TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True
                                           TGP.CO_TurnOnTitanium()
                                           TGP.CO_tmrDayChange.Enabled = False : TGP.CO_tmrTGPCheckUpdates.Enabled = False
                                           itemVendor.Open()
                                           Microsoft.Dexterity.Bridge.HostRegistry.MenuItems.Last(Function(m) m.Form Is TGP.CO_tn_frmItemVendor AndAlso m.Caption = "Extension Maintenance").Run()
                                           Assert.True(A.CO_advTitaniumGP_tgpElasticWindows.CO_IsWindowsExtended(TGP.CO_sWNItemVendorMaintenance))
                                           itemVendor.Close()
                                           Assert.False(A.CO_advTitaniumGP_tgpElasticWindows.CO_IsWindowsExtended(TGP.CO_sWNItemVendorMaintenance))
                                       Finally
                                           itemVendor.Close()
                                           TGP.CO_EnabledElastic = False : TGP.CO_rFeatureElastic = False
                                           If TGP.CO_fExtItemVendor IsNot Nothing Then TGP.CO_fExtItemVendor.Close()
                                       End Try
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Collections Management's extension window closes with its host window while Site Maintenance's close is
    ''' cancelled, and that cancel stays for Site Maintenance.
    ''' </summary>
    <Fact>
    Public Sub ClosingCollectionsManagementLeavesSiteMaintenancesCloseCancel()
        AFormsTests.OnWindowThread(Sub()
                                       Try
                                           TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True : TGP.CO_tgpCollections = True
                                           TGP.CO_TurnOnCollections()
                                           TGP.CO_tnCollectMgtWindow.Open()
                                           Microsoft.Dexterity.Bridge.HostRegistry.MenuItems.Last(Function(m) m.Form Is TGP.CO_tn_frmCollectMgt).Run()
                                           Assert.NotNull(TGP.CO_fExtCollMgt)
                                           TGP.CO_CancelWindowClose_Site = True
                                           TGP.CO_tnCollectMgtWindow.Close()
                                           Assert.Null(TGP.CO_fExtCollMgt)
                                           Assert.True(TGP.CO_CancelWindowClose_Site)
                                       Finally
                                           TGP.CO_tnCollectMgtWindow.Close()
                                           TGP.CO_CancelWindowClose_Site = False
                                           TGP.CO_EnabledElastic = False : TGP.CO_rFeatureElastic = False : TGP.CO_tgpCollections = False
                                           If TGP.CO_fExtCollMgt IsNot Nothing Then TGP.CO_fExtCollMgt.Close()
                                           TGP.CO_fExtCollMgt = Nothing
                                       End Try
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Purchasing Serial Lot Inquiry extended once its window has opened shows the record of the inquiry's own receipt,
    ''' item and serial/lot number, with Purchasing Lot Number Entry closed and empty.
    ''' </summary>
    <Fact>
    Public Sub TheDelayedPurchasingSerialLotInquiryExtensionShowsTheInquirysOwnRecord()
        AFormsTests.OnWindowThread(Sub()
                                       Dim inquiry = TGP.CO_tnPOInquirySerialLotWindow
                                       Try
                                           TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True
                                           inquiry.Open()
                                           inquiry.PopReceiptNumber.Value = "RCT1001"
                                           inquiry.ItemNumber.Value = "100XLG"
                                           inquiry.SerialLotScroll.SerialLotNumber.Value = "LOT7"
                                           TGP.CO_DelayedWindowTitle = TGP.CO_sWNPOInquirySerialLot
                                           A.CO_advTitaniumGP_tgpElasticWindows.CO_tmrDelayExtend_Tick(Nothing, EventArgs.Empty)
                                           Dim ext = TGP.CO_fExtPOInquirySerialLot
                                           Assert.Equal({"RCT1001", "", "100XLG", "LOT7"}, {ext.CO_Key1, ext.CO_Key2, ext.CO_Key3, ext.CO_Key4})
                                       Finally
                                           inquiry.Close()
                                           TGP.CO_EnabledElastic = False : TGP.CO_rFeatureElastic = False
                                           If TGP.CO_fExtPOInquirySerialLot IsNot Nothing Then TGP.CO_fExtPOInquirySerialLot.Close()
                                           TGP.CO_fExtPOInquirySerialLot = Nothing
                                       End Try
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Purchasing Lot Number Entry opened after Purchasing Distribution Entry: its open records its form as the lot
    ''' window's, and the distribution entry's form stays recorded as that window's.
    ''' </summary>
    <Fact>
    Public Sub OpeningTheReceivingsLotWindowRecordsItsOwnForm()
        AFormsTests.OnWindowThread(Sub()
                                       Try
                                           TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True
                                           TGP.CO_TurnOnTitanium()
                                           TGP.CO_tmrDayChange.Enabled = False : TGP.CO_tmrTGPCheckUpdates.Enabled = False
                                           TGP.CO_tnPOPDistributionEntryWindow.Open()
                                           TGP.CO_tnPOPLotWindow.Open()
                                           Assert.Same(TGP.CO_tn_frmPOPDistributionEntry, TGP.CO_TGPPOPDistributionsEntry_Sender)
                                           Assert.Same(TGP.CO_tn_frmPopLot, TGP.CO_TGPRecLotTransactionEntry_Sender)
                                       Finally
                                           TGP.CO_tnPOPLotWindow.Close()
                                           TGP.CO_tnPOPDistributionEntryWindow.Close()
                                           TGP.CO_EnabledElastic = False : TGP.CO_rFeatureElastic = False
                                       End Try
                                   End Sub)
    End Sub

End Class
