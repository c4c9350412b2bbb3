Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports TGP = A.CO_advTitaniumGP_TitaniumGP

''' <summary>
''' A's extension windows as CO_TurnOnTitanium joins them to the host window's own events: the custom fields follow the
''' host record, and a value saved with the record is shown again when the record comes back.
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
    ''' Item Maintenance's Extension Maintenance item opens the window on 100XLG with its tab's field; a colour typed
    ''' there is saved with the item, ZZTOP shows none, and 100XLG shows its colour again, all through the host
    ''' window's item number and record save.
    ''' </summary>
    <Fact>
    Public Sub ItemMaintenanceShowsAValueSavedWithTheItemWhenTheItemComesBack()
        AFormsTests.OnWindowThread(Sub()
                                       Company("CREATE TABLE TGPITEM01 (ITEMNMBR char(31) NOT NULL, COLOR nvarchar(30) NULL)",
                                               "INSERT INTO tgp_FormTabs (SQLWindow, SQLTable, SQLType, PostImage, WindowCaption, PopulateFields) VALUES ('Item Maintenance', 'TGPITEM01', 'Master', '', 'Extra', 'Normal')")
                                       Dim answer As New Timer With {.Interval = 250}
                                       AddHandler answer.Tick, Sub()
                                                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                                                                       f.Close()
                                                                   Next
                                                               End Sub
                                       answer.Start()
                                       Try
                                           ' What a good licence leaves on, then the add-in's turn-on; its timers are not this job's.
                                           TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True
                                           TGP.CO_TurnOnTitanium()
                                           TGP.CO_tmrDayChange.Enabled = False : TGP.CO_tmrTGPCheckUpdates.Enabled = False

                                           Dim item = TGP.CO_tnItemWindow
                                           item.Open()
                                           item.ItemNumber.Value = "100XLG"
                                           Microsoft.Dexterity.Bridge.HostRegistry.MenuItems.Last(Function(m) m.Form Is TGP.CO_tn_frmItem AndAlso m.Caption = "Extension Maintenance").Run()
                                           Dim ext = TGP.CO_fExtItem
                                           Dim color As Control = ext.Controls.Find("COLOR", True)(0)
                                           Assert.Equal("", color.Text)
                                           color.Text = "Green"
                                           item.SaveRecord.Value = True

                                           item.ItemNumber.Value = "ZZTOP"
                                           Assert.Equal("ZZTOP", ext.CO_Key1)
                                           Assert.Equal("", color.Text)
                                           item.ItemNumber.Value = "100XLG"
                                           Assert.Equal("Green", color.Text)
                                           item.Close()
                                           Assert.Null(TGP.CO_fExtItem)
                                       Finally
                                           answer.Stop()
                                           TGP.CO_EnabledElastic = False : TGP.CO_rFeatureElastic = False
                                           If TGP.CO_fExtItem IsNot Nothing Then TGP.CO_fExtItem.Close()
                                           Company("DROP TABLE TGPITEM01", "DELETE FROM tgp_FormTabs WHERE SQLWindow = 'Item Maintenance'")
                                       End Try
                                   End Sub)
    End Sub

End Class
