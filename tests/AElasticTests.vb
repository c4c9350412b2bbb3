Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' A's extension windows: the custom fields beside a host window follow the host record's key and
''' keep what is saved for it; the scan window pages through and zooms its scanned pages.
''' </summary>
<Collection("A add-in on the host's database")>
Public Class AElasticTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture, ByVal host As AFormsDatabaseFixture)
        _db = db
    End Sub

    ''' <summary>
    ''' A person opens MRP Item Inquiry on an item and chooses its Extensions menu item: the
    ''' extension window opens, keyed by the host record's item, with the custom field of its tab;
    ''' the host window moving to another item shows that item's saved value, and the toolbar's data
    ''' grid shows the tab's table; the window counts as extended until the host window closes. The
    ''' module is on as a good licence turns it on; a message box shown on the way is answered.
    ''' </summary>
    <Fact>
    Public Sub ExtensionsMenuItemOpensTheExtensionWindowForTheHostRecord()
        AFormsTests.OnWindowThread(Sub()
                           Company("CREATE TABLE TGPMRP01 (ITEMNMBR char(31) NOT NULL, BUYERNOTE nvarchar(60) NULL)",
                                   "INSERT INTO TGPMRP01 VALUES ('ZZTOP', 'Order in pairs')",
                                   "INSERT INTO tgp_FormTabs (SQLWindow, SQLTable, SQLType, PostImage, WindowCaption) VALUES ('MRP Item Inquiry', 'TGPMRP01', 'Master', '', 'Buyer')")
                           Dim answer = Answering(Sub(f) If f.GetType().Name = "MessageBoxForm" Then f.Close())
                           Try
                               A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureElastic = True
                               A.CO_advTitaniumGP_TitaniumGP.CO_EnabledElastic = True
                               A.CO_advTitaniumGP_TitaniumGP.CO_tgpManufacturing = True
                               A.CO_advTitaniumGP_TitaniumGP.CO_TurnOnManufacturing()
                               Dim mrp = A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmMRPItemInquiry
                               mrp.Open()
                               A.CO_advTitaniumGP_TitaniumGP.CO_tnMRPItemInquiryWindow.ItemNumber.Value = "100XLG"
                               Microsoft.Dexterity.Bridge.HostRegistry.MenuItems.Last(Function(m) m.Form Is mrp AndAlso m.Caption = "Extensions").Run()

                               Dim ext = A.CO_advTitaniumGP_TitaniumGP.CO_fExtMRPItemInquiry
                               Assert.True(ext.Visible)
                               Assert.True(A.CO_advTitaniumGP_tgpElasticWindows.CO_IsWindowsExtended(A.CO_advTitaniumGP_TitaniumGP.CO_sWNMRPItemInquiry))
                               Assert.Equal("100XLG", ext.CO_Key1)
                               Dim note As Control = Find(ext, "BUYERNOTE")
                               Assert.Equal("", note.Text)
                               A.CO_advTitaniumGP_TitaniumGP.CO_tnMRPItemInquiryWindow.ItemNumber.Value = "ZZTOP"
                               Assert.Equal("ZZTOP", ext.CO_Key1)
                               Assert.Equal("Order in pairs", note.Text)

                               ClickOn(ext, "CO_btnGrid")
                               Dim grid = Application.OpenForms.OfType(Of A.CO_advTitaniumGP_frmElasticGrid)().Single()
                               Assert.Equal(1, CType(grid.CO_dgvEWView.DataSource, DataTable).Rows.Count)
                               grid.Close()
                               mrp.Close()
                               Assert.False(A.CO_advTitaniumGP_tgpElasticWindows.CO_IsWindowsExtended(A.CO_advTitaniumGP_TitaniumGP.CO_sWNMRPItemInquiry))
                               ext.Close()
                           Finally
                               answer.Stop()
                               A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureElastic = False
                               A.CO_advTitaniumGP_TitaniumGP.CO_EnabledElastic = False
                               A.CO_advTitaniumGP_TitaniumGP.CO_tgpManufacturing = False
                               Company("DROP TABLE TGPMRP01", "DELETE FROM tgp_FormTabs WHERE SQLWindow = 'MRP Item Inquiry'")
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' Customer Maintenance's Extension Maintenance item opens its window on the customer with its
    ''' field tab and its notes tab, whose New opens a note; the toolbar's Delete, answered Yes,
    ''' removes the customer's row and clears the field.
    ''' </summary>
    <Fact>
    Public Sub CustomerExtensionShowsItsTabsAndItsDeleteRemovesTheRecord()
        AFormsTests.OnWindowThread(Sub()
                           Company("CREATE TABLE TGPCUST01 (CUSTNMBR char(15) NOT NULL, CREDITNOTE nvarchar(60) NULL)",
                                   "INSERT INTO TGPCUST01 VALUES ('AARONFIT0001', 'Call before shipping')",
                                   "INSERT INTO tgp_FormTabs (SQLWindow, SQLTable, SQLType, PostImage, WindowCaption, PopulateFields) VALUES ('Customer Maintenance', 'TGPCUST01', 'Master', '', 'Credit', 'Normal')",
                                   "INSERT INTO tgp_FormTabs (SQLWindow, SQLTable, SQLType, PostImage, WindowCaption, PopulateFields) VALUES ('Customer Maintenance', 'CO_CUSTMNTS_Notes_Header', 'Master', 'Master', 'Notes', 'Normal')")
                           Dim answer = Answering(Sub(f) If TypeOf f Is A.CO_advTitaniumGP_frmInputMessage Then CType(f, A.CO_advTitaniumGP_frmInputMessage).CO_btnYes.PerformClick())
                           ' The add-in turns on once; another test turns it on again after this one.
                           Dim turnedOn = GetType(A.CO_advTitaniumGP_TitaniumGP).GetField("CO_TitaniumTurnedOn", BindingFlags.NonPublic Or BindingFlags.Static)
                           Dim wasOn As Object = turnedOn.GetValue(Nothing)
                           Try
                               ' The delete asks its question in a desktop window (other tests set the web client).
                               A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = False
                               A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureElastic = True
                               A.CO_advTitaniumGP_TitaniumGP.CO_EnabledElastic = True
                               A.CO_advTitaniumGP_TitaniumGP.CO_TurnOnTitanium()
                               ' Its timers (the day change, the update check) are not this job's.
                               A.CO_advTitaniumGP_TitaniumGP.CO_tmrDayChange.Enabled = False
                               A.CO_advTitaniumGP_TitaniumGP.CO_tmrTGPCheckUpdates.Enabled = False
                               Dim customer = A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmCustomer
                               customer.Open()
                               A.CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.CustomerNumber.Value = "AARONFIT0001"
                               Microsoft.Dexterity.Bridge.HostRegistry.MenuItems.Last(Function(m) m.Form Is customer AndAlso m.Caption = "Extension Maintenance").Run()

                               Dim ext = A.CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer
                               Assert.True(ext.Visible)
                               Dim note As Control = Find(ext, "CREDITNOTE")
                               Assert.Equal("Call before shipping", note.Text)
                               GetType(ToolStripItem).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ext.Controls.Find("whNotes", True).OfType(Of daltaDex.advNotes)().Single().tsbNotes_New, New Object() {EventArgs.Empty})
                               Assert.Single(Application.OpenForms.OfType(Of A.CO_advTitaniumGP_frmOneNote)()).Close()

                               ext.CO_advTabControl.SelectedTab = ext.CO_advTabControl.TabPages("Credit")
                               ClickOn(ext, "CO_btnDelete")
                               Assert.Equal("", note.Text)
                               Assert.Equal(0L, CLng(CompanyValue("SELECT COUNT(*) FROM TGPCUST01 WHERE CUSTNMBR = 'AARONFIT0001'")))
                               customer.Close()
                               ext.Close()
                           Finally
                               answer.Stop()
                               A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureElastic = False
                               A.CO_advTitaniumGP_TitaniumGP.CO_EnabledElastic = False
                               turnedOn.SetValue(Nothing, wasOn)
                               Company("DROP TABLE TGPCUST01", "DELETE FROM tgp_FormTabs WHERE SQLWindow = 'Customer Maintenance'")
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' A date field of an extension window: its button opens the date picker, and the date picked
    ''' there comes back into the field.
    ''' </summary>
    <Fact>
    Public Sub DateFieldTakesTheDatePickedInTheCalendar()
        AFormsTests.OnWindowThread(Sub()
                           Company("CREATE TABLE TGPDATE01 (ITEMNMBR char(31) NOT NULL, REORDERDATE datetime NULL)")
                           Dim picked As New Date(2026, 3, 14)
                           Dim answer = Answering(Sub(f)
                                                      If TypeOf f Is A.CO_advTitaniumGP_frmCalendar Then
                                                          Dim calendar = CType(f, A.CO_advTitaniumGP_frmCalendar).CO_MonthCalendar1
                                                          calendar.SetDate(picked)
                                                          GetType(MonthCalendar).GetMethod("OnDateSelected", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(calendar, New Object() {New DateRangeEventArgs(picked, picked)})
                                                      End If
                                                  End Sub)
                           Try
                               Using ext As New A.CO_advTitaniumGP_frmElastic
                                   ext.CO_advTabControl.TabPages.Clear()
                                   ext.CO_advTabControl.TabPages.Add("Dates", "Dates")
                                   ext.CO_ElasticName.Add("Dates")
                                   ext.CO_SQLObjectName.Add("TGPDATE01")
                                   ext.CO_SQLObjectKeys.Add("ITEMNMBR")
                                   A.CO_advTitaniumGP_tgpElasticWindows.CO_ShowAdditionalFields(ext, False, "Dates", "Master", ext.CO_advTabControl.TabPages("Dates"), "TGPDATE01")
                                   ClickOn(ext, "btnCalendarREORDERDATE")
                                   Assert.Equal(picked, CDate(Find(ext, "REORDERDATE").Text))
                               End Using
                           Finally
                               answer.Stop()
                               Company("DROP TABLE TGPDATE01")
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' List maintenance saves a code with its description; its code lookup lists the saved code,
    ''' and the code chosen there brings the record back into the window.
    ''' </summary>
    <Fact>
    Public Sub ListLookupFindsTheCodeSavedInListMaintenance()
        AFormsTests.OnWindowThread(Sub()
                           Company("CREATE TABLE TGPLIST01 (Code char(20) NOT NULL, DESCRIPT nvarchar(60) NULL)")
                           Dim answer = Answering(Sub(f)
                                                      Dim lookup = TryCast(f, A.CO_advTitaniumGP_frmListLookup)
                                                      If lookup Is Nothing OrElse lookup.CO_DataGridView1.RowCount = 0 Then Exit Sub
                                                      lookup.CO_DataGridView1.Rows(0).Selected = True
                                                      lookup.CO_btnSelect.PerformClick()
                                                  End Sub)
                           Try
                               Using list As New A.CO_advTitaniumGP_frmListMaintGP With {.CO_lmtable = "TGPLIST01"}
                                   list.Show()
                                   list.CO_txtCode.Text = "GOLD"
                                   list.CO_txtDescription.Text = "Gold customers"
                                   list.CO_btnSave.PerformClick()
                                   Assert.Equal("", list.CO_txtCode.Text)
                                   list.CO_btnCodeLookup.PerformClick()
                                   Assert.Equal("GOLD", list.CO_txtCode.Text)
                                   Assert.Equal("Gold customers", list.CO_txtDescription.Text)
                                   list.CO_IsChanged = False
                               End Using
                           Finally
                               answer.Stop()
                               Company("DROP TABLE TGPLIST01")
                           End Try
                       End Sub)
    End Sub

    ''' <summary>Runs statements on the company database through the add-in's own connection.</summary>
    Private Shared Sub Company(ByVal ParamArray statements() As String)
        A.CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
        For Each sql As String In statements
            Using cmd As New SqlCommand(sql, A.CO_advTitaniumGP_TitaniumGP.CO_sConn)
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub

    Private Shared Function CompanyValue(ByVal sql As String) As Object
        A.CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
        Using cmd As New SqlCommand(sql, A.CO_advTitaniumGP_TitaniumGP.CO_sConn)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>A person answering the windows that come up: every quarter second, each open form is handed to the answer.</summary>
    Private Shared Function Answering(ByVal answer As Action(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 250}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                   answer(f)
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Clicks a control of a form the way a person does: its Click event and the handlers joined to it run.</summary>
    Private Shared Sub ClickOn(ByVal form As Form, ByVal name As String)
        Dim c As Control = form.Controls.Find(name, True)(0)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function Find(ByVal form As Form, ByVal name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

    ''' <summary>The designer's load that fails on a saved row (here one without a window name) shows the error and leaves the add-in's connection free for the next command.</summary>
    <Fact>
    Public Sub DesignerLoadThatFailsOnARowLeavesTheConnectionFree()
        AFormsTests.OnWindowThread(Sub()
                           Company("INSERT INTO TGPElasticFormDefine (WINDOW) VALUES (NULL)")
                           Dim answer = Answering(Sub(f) If f.GetType().Name = "MessageBoxForm" Then f.Close())
                           Try
                               Using designer As New A.CO_advTitaniumGP_frmElasticDesigner
                                   designer.Show()
                               End Using
                               Assert.Equal(1L, CLng(CompanyValue("SELECT COUNT(*) FROM TGPElasticFormDefine WHERE WINDOW IS NULL")))
                           Finally
                               answer.Stop()
                               Company("DELETE FROM TGPElasticFormDefine WHERE WINDOW IS NULL")
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' The designer: a text box dropped from the toolbox lands on the design surface with its
    ''' settings in the property grid, and a field name changed in the grid renames the control.
    ''' </summary>
    <Fact>
    Public Sub DesignerPlacesADroppedTextBoxAndTheGridRenamesIt()
        AFormsTests.OnWindowThread(Sub()
                           Using designer As New A.CO_advTitaniumGP_frmElasticDesigner
                               designer.Show()
                               designer.CO_tsbEdit.PerformClick()
                               Dim drop As New DragEventArgs(New DataObject(DataFormats.Text, "{TEXTBOX}"), 0, 0, 0, DragDropEffects.All, DragDropEffects.All)
                               GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(designer.CO_panelDesigner, New Object() {drop})
                               Dim placed = designer.CO_panelDesigner.Controls.OfType(Of daltaDex.advPanel)().Single()
                               Dim settings = CType(designer.CO_propGrid.SelectedObject, daltaDex.AppSettings_Textbox)

                               Dim fieldName = System.ComponentModel.TypeDescriptor.GetProperties(settings)("FieldName")
                               Dim before As Object = fieldName.GetValue(settings)
                               fieldName.SetValue(settings, "CreditNote")
                               GetType(PropertyGrid).GetMethod("OnPropertyValueChanged", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(designer.CO_propGrid, New Object() {New PropertyValueChangedEventArgs(designer.CO_propGrid.SelectedGridItem, before)})
                               Assert.Equal("CreditNote", placed.FieldName)
                               Assert.Equal("CreditNote", placed.Controls("label").Text)
                           End Using
                       End Sub)
    End Sub

    ''' <summary>
    ''' The designer's toolbox places a check box and a date box on the tab, each with its own
    ''' settings in the property grid.
    ''' </summary>
    <Fact>
    Public Sub DesignerPlacesACheckBoxAndADateBoxWithTheirSettings()
        AFormsTests.OnWindowThread(Sub()
                           Using designer As New A.CO_advTitaniumGP_frmElasticDesigner
                               designer.Show()
                               designer.CO_tsbEdit.PerformClick()
                               designer.CO_tsCheckBox.PerformClick()
                               Assert.IsType(Of daltaDex.AppSettings_CheckBox)(designer.CO_propGrid.SelectedObject)
                               designer.CO_tsDate.PerformClick()
                               Assert.IsType(Of daltaDex.AppSettings_DateBox)(designer.CO_propGrid.SelectedObject)
                               Assert.Equal(2, designer.CO_panelDesigner.Controls.OfType(Of daltaDex.advPanel)().Count())
                           End Using
                       End Sub)
    End Sub

    <Fact>
    Public Sub CollectionsExtensionFollowsTheHostCustomerAndKeepsTheSavedField()
        Dim company As String = Microsoft.Dexterity.Bridge.HostSettings.Value("IntercompanyId")
        Using setup = _db.Open(company)
            Dim create As New SqlCommand("CREATE TABLE TGPCOLL01 (CUSTNMBR char(15) NOT NULL, CREDITNOTE nvarchar(60) NULL)", setup)
            create.ExecuteNonQuery()
        End Using
        Try
            AFormsTests.OnWindowThread(Sub()
                               ' The add-in's three company connections, open on the company database.
                               A.CO_advTitaniumGP_TitaniumGP.CO_sConn = _db.Open(company)
                               A.CO_advTitaniumGP_TitaniumGP.CO_sCon1 = _db.Open(company)
                               A.CO_advTitaniumGP_TitaniumGP.CO_sCon2 = _db.Open(company)
                               A.CO_advTitaniumGP_TitaniumGP.CO_tgpCollections = True
                               A.CO_advTitaniumGP_TitaniumGP.CO_EnabledElastic = True
                               A.CO_advTitaniumGP_TitaniumGP.CO_TurnOnCollections()

                               ' The extension window as CO_ShowTabs builds it for one linked table.
                               Dim ext As New A.CO_advTitaniumGP_frmElastic
                               A.CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt = ext
                               ext.CO_advTabControl.TabPages.Clear()
                               ext.CO_advTabControl.TabPages.Add("Credit", "Credit")
                               ext.CO_ElasticName.Add("Credit")
                               ext.CO_SQLObjectName.Add("TGPCOLL01")
                               ext.CO_SQLObjectKeys.Add("CUSTNMBR")
                               A.CO_advTitaniumGP_tgpElasticWindows.CO_ShowAdditionalFields(ext, False, "Credit", "Master", ext.CO_advTabControl.TabPages("Credit"), "TGPCOLL01")
                               Dim note As Control = ext.CO_advTabControl.TabPages("Credit").Controls.Find("CREDITNOTE", True)(0)
                               Dim customer = A.CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtWindow.CustomerNumber

                               customer.Value = "AARON0001"
                               Assert.Equal("AARON0001", ext.CO_Key1)
                               Assert.Equal("", note.Text)

                               note.Text = "Call before shipping"
                               A.CO_advTitaniumGP_tgpElasticWindows.CO_UpdateRecord(ext, customer.Value.ToString, "", "", "", "", "")

                               customer.Value = "ADAMPARK0001"
                               Assert.Equal("", note.Text)
                               customer.Value = "AARON0001"
                               Assert.Equal("Call before shipping", note.Text)
                           End Sub)
        Finally
            ' Back to unopened connections: the next user opens them on the host's server.
            For Each c As SqlConnection In {A.CO_advTitaniumGP_TitaniumGP.CO_sConn, A.CO_advTitaniumGP_TitaniumGP.CO_sCon1, A.CO_advTitaniumGP_TitaniumGP.CO_sCon2}
                If c IsNot Nothing Then c.Close()
            Next
            A.CO_advTitaniumGP_TitaniumGP.CO_sConn = New SqlConnection
            A.CO_advTitaniumGP_TitaniumGP.CO_sCon1 = New SqlConnection
            A.CO_advTitaniumGP_TitaniumGP.CO_sCon2 = New SqlConnection
            A.CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub ScanWindowPagesThroughItsScansAndZooms()
        AFormsTests.OnWindowThread(Sub()
                           Using scan As New A.CO_advTitaniumGP_frmScan
                               scan.Show()
                               Dim twain = CType(Find(scan, "CO_DynamicDotNetTwain1"), Dynamsoft.DotNet.TWAIN.DynamicDotNetTwain)
                               For i As Integer = 1 To 3
                                   ClickOn(scan, "CO_picBoxScan")
                               Next
                               Assert.Equal("3", Find(scan, "CO_tbxTotalImageNum").Text)
                               Assert.Equal("3", Find(scan, "CO_tbxCurrentImageIndex").Text)
                               Assert.False(Find(scan, "CO_picboxNext").Enabled)

                               ClickOn(scan, "CO_picboxFirst")
                               Assert.Equal("1", Find(scan, "CO_tbxCurrentImageIndex").Text)
                               Assert.False(Find(scan, "CO_picboxPrevious").Enabled)
                               ClickOn(scan, "CO_picboxNext")
                               Assert.Equal("2", Find(scan, "CO_tbxCurrentImageIndex").Text)
                               ClickOn(scan, "CO_picboxLast")
                               Assert.Equal("3", Find(scan, "CO_tbxCurrentImageIndex").Text)
                               ClickOn(scan, "CO_picboxPrevious")
                               Assert.Equal("2", Find(scan, "CO_tbxCurrentImageIndex").Text)

                               Dim before As Single = twain.Zoom
                               ClickOn(scan, "CO_picboxZoomIn")
                               Assert.True(twain.Zoom > before)
                               ClickOn(scan, "CO_picboxZoomOut")
                               ClickOn(scan, "CO_picboxZoomOut")
                               Assert.True(twain.Zoom < before)

                               ClickOn(scan, "CO_picboxDelete")
                               Assert.Equal("2", Find(scan, "CO_tbxTotalImageNum").Text)
                               ClickOn(scan, "CO_picboxDeleteAll")
                               Assert.Equal("0", Find(scan, "CO_tbxTotalImageNum").Text)
                               Assert.False(Find(scan, "CO_picboxFirst").Enabled)
                           End Using
                       End Sub)
    End Sub

    ''' <summary>
    ''' The designer's Arrange Icons stacks every placed field from the top, the last one placed too.
    ''' </summary>
    <Fact>
    Public Sub DesignerArrangeStacksEveryField()
        AFormsTests.OnWindowThread(Sub()
                           Using designer As New A.CO_advTitaniumGP_frmElasticDesigner
                               designer.Show()
                               designer.CO_tsbEdit.PerformClick()
                               designer.CO_tsCheckBox.PerformClick()
                               designer.CO_tsDate.PerformClick()
                               designer.CO_tsArrangeIcons.PerformClick()
                               Dim fields = designer.CO_panelDesigner.Controls.OfType(Of daltaDex.advPanel)().OrderBy(Function(p) p.Top).ToList()
                               Assert.Equal(1, fields(0).Top)
                               Assert.Equal(fields(0).Bottom + 3, fields(1).Top)
                           End Using
                       End Sub)
    End Sub

    ''' <summary>
    ''' A file with no extension added to an extension window's files list is stored like any other
    ''' file: its empty extension is not taken for an image's. (The message shown after the insert
    ''' comes from reading the new row's index back, and is answered.)
    ''' </summary>
    <Fact>
    Public Sub AFileWithNoExtensionIsStoredFromTheFilesList()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "NOTES" & Guid.NewGuid().ToString("N").Substring(0, 8))
        IO.File.WriteAllText(path, "Plain notes")
        AFormsTests.OnWindowThread(Sub()
                           Company("CREATE TABLE advFile (noteIndx int IDENTITY(1,1) NOT NULL, CREATEDBY nvarchar(200) NULL, ModifiedBy nvarchar(200) NULL, " &
                                   "CREATIONDATE nvarchar(50) NULL, ModifyDate nvarchar(50) NULL, advFileSize int NULL, advFileName nvarchar(200) NULL, advFileExt nvarchar(20) NULL, " &
                                   "Description nvarchar(200) NULL, Company nvarchar(200) NULL, ComputerName nvarchar(20) NULL, advFileTable nvarchar(20) NULL, " &
                                   "advFileFullName nvarchar(200) NULL, advFileExtension nvarchar(20) NULL, advFileImage image NULL, advFile image NULL, currentStatus int NULL)")
                           Dim answer = Answering(Sub(f) If f.GetType().Name = "CO_advTitaniumGP_frmMessage" Then f.Close())
                           Try
                               A.CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
                               Dim item As New ListViewItem(New String() {"NOTES", "", "", "ZZTOP", "TGPMRP01"}) With {.Tag = path}
                               GetType(A.CO_advTitaniumGP_tgpElasticWindows).GetMethod("CO_nFiles_AddFile", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, New Object() {item, EventArgs.Empty})
                               Assert.Equal(1, CInt(CompanyValue("SELECT COUNT(*) FROM advFile WHERE advFileExtension = ''")))
                           Finally
                               answer.Stop()
                               Company("DROP TABLE advFile")
                               IO.File.Delete(path)
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' The extension data grid closed with an edited row asks to save it: Yes saves the edit to the
    ''' table and the window closes.
    ''' </summary>
    <Fact>
    Public Sub DataGridClosedWithAnEditSavesItOnYes()
        AFormsTests.OnWindowThread(Sub()
                           Company("CREATE TABLE TGPMRP02 (ITEMNMBR char(31) NOT NULL PRIMARY KEY, BUYERNOTE nvarchar(60) NULL)",
                                   "INSERT INTO TGPMRP02 VALUES ('ZZTOP', 'Order in pairs')",
                                   "INSERT INTO TGPMRP02 VALUES ('ZZTOP2', 'Order in threes')")
                           Dim answer = Answering(Sub(f)
                                                      If f.GetType().Name <> "MessageBoxForm" Then Return
                                                      f.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick()
                                                  End Sub)
                           Try
                               Dim grid As New A.CO_advTitaniumGP_frmElasticGrid With {.CO_EWTable = "TGPMRP02"}
                               grid.Show()
                               grid.CO_dgvEWView.Rows(0).Cells("BUYERNOTE").Value = "Order in fours"
                               grid.CO_dgvEWView.CurrentCell = grid.CO_dgvEWView.Rows(1).Cells("BUYERNOTE")
                               grid.Close()
                               Assert.True(grid.IsDisposed)
                               Assert.Equal("Order in fours", CompanyValue("SELECT BUYERNOTE FROM TGPMRP02 WHERE ITEMNMBR = 'ZZTOP'"))
                           Finally
                               answer.Stop()
                               Company("DROP TABLE TGPMRP02")
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' One column pasted into the extension data grid with Ctrl+V writes its values into the cells
    ''' from the current one down, without the line breaks.
    ''' </summary>
    <Fact>
    Public Sub DataGridPastesASingleColumnIntoItsCells()
        AFormsTests.OnWindowThread(Sub()
                           Company("CREATE TABLE TGPMRP02 (ITEMNMBR char(31) NOT NULL PRIMARY KEY, BUYERNOTE nvarchar(60) NULL)",
                                   "INSERT INTO TGPMRP02 VALUES ('ZZTOP', 'Order in pairs')",
                                   "INSERT INTO TGPMRP02 VALUES ('ZZTOP2', 'Order in threes')")
                           Try
                               Using grid As New A.CO_advTitaniumGP_frmElasticGrid With {.CO_EWTable = "TGPMRP02"}
                                   grid.Show()
                                   grid.CO_dgvEWView.CurrentCell = grid.CO_dgvEWView.Rows(0).Cells("BUYERNOTE")
                                   Clipboard.SetText("Order in fours" & vbCrLf & "Order in fives" & vbCrLf)
                                   grid.CO_dgvEWView.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid.CO_dgvEWView, {New KeyEventArgs(Keys.Control Or Keys.V)})
                                   Assert.Equal("Order in fours", grid.CO_dgvEWView.Rows(0).Cells("BUYERNOTE").Value)
                                   Assert.Equal("Order in fives", grid.CO_dgvEWView.Rows(1).Cells("BUYERNOTE").Value)
                                   grid.CO_IsDataGridChanged = False
                               End Using
                           Finally
                               Company("DROP TABLE TGPMRP02")
                           End Try
                       End Sub)
    End Sub
End Class
