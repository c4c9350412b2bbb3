Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports TGP = A.CO_advTitaniumGP_TitaniumGP

''' <summary>
''' A's extension windows as CO_TurnOnTitanium joins them to the host window's own events: the custom fields follow the
''' host record, and a value saved with the record is shown again when the record comes back.
''' </summary>
Public Class AElasticEventsTests
    Implements IClassFixture(Of SqlServerFixture)
    Implements IClassFixture(Of AFormsDatabaseFixture)

    Private ReadOnly _db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture, ByVal host As AFormsDatabaseFixture)
        _db = db
    End Sub

    ''' <summary>
    ''' Item Maintenance with its extension window (one linked table, a colour per item): 100XLG gets a colour and is
    ''' saved, ZZTOP shows none, and 100XLG shows its colour again, all through the host window's item number and save.
    ''' </summary>
    <Fact>
    Public Sub ItemMaintenanceShowsAValueSavedWithTheItemWhenTheItemComesBack()
        Dim company As String = Microsoft.Dexterity.Bridge.HostSettings.Value("IntercompanyId")
        Using setup = _db.Open(company)
            Call New SqlCommand("CREATE TABLE TGPITEM01 (ITEMNMBR char(31) NOT NULL, COLOR nvarchar(30) NULL)", setup).ExecuteNonQuery()
        End Using
        Try
            AFormsTests.OnWindowThread(Sub()
                                           ' What a good licence leaves on, then the add-in's turn-on.
                                           TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True
                                           TGP.CO_EnabledNextID = True
                                           TGP.CO_TurnOnTitanium()
                                           TGP.CO_tmrDayChange.Enabled = False : TGP.CO_tmrTGPCheckUpdates.Enabled = False
                                           TGP.CO_sConn = _db.Open(company)
                                           TGP.CO_sCon1 = _db.Open(company)
                                           TGP.CO_sCon2 = _db.Open(company)

                                           ' The extension window as CO_ShowTabs builds it for one linked table.
                                           Dim ext As New A.CO_advTitaniumGP_frmElastic
                                           TGP.CO_fExtItem = ext
                                           ext.CO_advTabControl.TabPages.Clear()
                                           ext.CO_advTabControl.TabPages.Add("Extra", "Extra")
                                           ext.CO_ElasticName.Add("Extra")
                                           ext.CO_SQLObjectName.Add("TGPITEM01")
                                           ext.CO_SQLObjectKeys.Add("ITEMNMBR")
                                           A.CO_advTitaniumGP_tgpElasticWindows.CO_ShowAdditionalFields(ext, False, "Extra", "Master", ext.CO_advTabControl.TabPages("Extra"), "TGPITEM01")
                                           Dim color As Control = ext.CO_advTabControl.TabPages("Extra").Controls.Find("COLOR", True)(0)

                                           Dim item = TGP.CO_tnItemWindow
                                           item.Open()
                                           item.ItemNumber.Value = "100XLG"
                                           Assert.Equal("100XLG", ext.CO_Key1)
                                           Assert.Equal("", color.Text)
                                           color.Text = "Green"
                                           item.SaveRecord.Value = True

                                           item.ItemNumber.Value = "ZZTOP"
                                           Assert.Equal("ZZTOP", ext.CO_Key1)
                                           Assert.Equal("", color.Text)
                                           item.ItemNumber.Value = "100XLG"
                                           Assert.Equal("Green", color.Text)
                                           item.Close()
                                       End Sub)
        Finally
            TGP.CO_EnabledElastic = False : TGP.CO_rFeatureElastic = False
            TGP.CO_EnabledNextID = False
            ' Back to unopened connections: the next user opens them on the host's server.
            For Each c As SqlConnection In {TGP.CO_sConn, TGP.CO_sCon1, TGP.CO_sCon2}
                If c IsNot Nothing Then c.Close()
            Next
            TGP.CO_sConn = New SqlConnection
            TGP.CO_sCon1 = New SqlConnection
            TGP.CO_sCon2 = New SqlConnection
            TGP.CO_fExtItem = Nothing
        End Try
    End Sub

End Class
