Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' A's extension windows: the custom fields beside a host window follow the host record's key and
''' keep what is saved for it; the scan window pages through and zooms its scanned pages.
''' </summary>
Public Class AElasticTests
    Implements IClassFixture(Of SqlServerFixture)
    Implements IClassFixture(Of AFormsDatabaseFixture)

    Private ReadOnly _db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture, ByVal host As AFormsDatabaseFixture)
        _db = db
    End Sub

    ''' <summary>
    ''' A person opens MRP Item Inquiry on an item and chooses its Extensions menu item: the
    ''' extension window opens, keyed by the host record's item. The module is on as a good licence
    ''' turns it on; a message box shown on the way is answered.
    ''' </summary>
    <Fact>
    Public Sub ExtensionsMenuItemOpensTheExtensionWindowForTheHostRecord()
        AFormsTests.OnWindowThread(Sub()
                           Dim answer As New Timer With {.Interval = 250}
                           AddHandler answer.Tick, Sub()
                                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                                                           f.Close()
                                                       Next
                                                   End Sub
                           answer.Start()
                           A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureElastic = True
                           A.CO_advTitaniumGP_TitaniumGP.CO_EnabledElastic = True
                           A.CO_advTitaniumGP_TitaniumGP.CO_tgpManufacturing = True
                           A.CO_advTitaniumGP_TitaniumGP.CO_TurnOnManufacturing()
                           Dim mrp = A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmMRPItemInquiry
                           mrp.Open()
                           A.CO_advTitaniumGP_TitaniumGP.CO_tnMRPItemInquiryWindow.ItemNumber.Value = "100XLG"
                           Microsoft.Dexterity.Bridge.HostRegistry.MenuItems.Last(Function(m) m.Form Is mrp AndAlso m.Caption = "Extensions").Run()
                           answer.Stop()

                           Dim ext = A.CO_advTitaniumGP_TitaniumGP.CO_fExtMRPItemInquiry
                           Assert.True(ext.Visible)
                           Assert.Equal("100XLG", ext.CO_Key1)
                           mrp.Close()
                           ext.Close()
                           A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureElastic = False
                           A.CO_advTitaniumGP_TitaniumGP.CO_EnabledElastic = False
                           A.CO_advTitaniumGP_TitaniumGP.CO_tgpManufacturing = False
                       End Sub)
    End Sub

    ''' <summary>Clicks a control of a form the way a person does: its Click event and the handlers joined to it run.</summary>
    Private Shared Sub ClickOn(ByVal form As Form, ByVal name As String)
        Dim c As Control = form.Controls.Find(name, True)(0)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function Find(ByVal form As Form, ByVal name As String) As Control
        Return form.Controls.Find(name, True)(0)
    End Function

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
                               Find(scan, "CO_cbxResolution").Text = "100"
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

End Class
