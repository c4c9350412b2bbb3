Imports Microsoft.Dexterity.Bridge

''' <summary>
''' The A add-in's core: its start from the host stand-in and the rules its shared functions hold.
''' </summary>
<Collection("A add-in on the host's database")>
Public Class ACoreTests

    Public Sub New(ByVal db As AFormsDatabaseFixture)
    End Sub

    ''' <summary>
    ''' The host runs the registered menu item: with the licence refused, a user who is no power user
    ''' reaches the Control Desk and a power user the Registration form, which closes. The messages the
    ''' add-in shows on the way (the SQL objects check reports its failure) are answered as a person would.
    ''' </summary>
    <Fact>
    Public Sub ConfigurationMenuOpensTheControlDeskOrWhileTheLicenceIsRefusedThePowerUsersRegistration()
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = False
        AFormsTests.OnWindowThread(Sub()
                                       Dim answer As New System.Windows.Forms.Timer With {.Interval = 250}
                                       AddHandler answer.Tick, Sub()
                                                                   For Each f In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(x) TypeOf x Is A.CO_advTitaniumGP_frmMessage OrElse x.GetType().Name = "MessageBoxForm").ToList()
                                                                       f.Close()
                                                                   Next
                                                               End Sub
                                       answer.Start()
                                       Dim addIn As IDexterityAddIn = New A.CO_advTitaniumGP_TitaniumGP()
                                       addIn.Initialize()
                                       Dim config As HostMenuItem = HostRegistry.MenuItems.Last(Function(m) m.Caption = "TitaniumGP Configuration")
                                       Microsoft.Dexterity.Applications.Dynamics.Globals.PowerUser.Value = False
                                       config.Run()
                                       Assert.False(A.CO_advTitaniumGP_TitaniumGP.CO_GoodLicense)
                                       Assert.True(A.CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.Visible)
                                       Assert.False(A.CO_advTitaniumGP_TitaniumGP.CO_fRegistration.Visible)
                                       A.CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.Close()

                                       Microsoft.Dexterity.Applications.Dynamics.Globals.PowerUser.Value = True
                                       config.Run()
                                       Assert.True(A.CO_advTitaniumGP_TitaniumGP.CO_fRegistration.Visible)
                                       Assert.True(A.CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.IsDisposed)
                                       A.CO_advTitaniumGP_TitaniumGP.CO_fRegistration.Close()
                                       Assert.True(A.CO_advTitaniumGP_TitaniumGP.CO_fRegistration.IsDisposed)
                                       Microsoft.Dexterity.Applications.Dynamics.Globals.PowerUser.Value = False
                                       answer.Stop()
                                   End Sub)
    End Sub

    ''' <summary>
    ''' A preference saved through CO_tgpSaveConfig is what CO_tgpCheckConfig reads back, from the
    ''' database after the connections were closed; a user who saved none gets the default.
    ''' </summary>
    <Fact>
    Public Sub SavedPreferenceIsReadBackAfterTheConnectionsAreReopened()
        AFormsTests.OnWindowThread(Sub()
                                       A.CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("CO_TGPSQLTimeout", "", "USER1", "45", True)
                                       A.CO_advTitaniumGP_TitaniumGP.CO_sConn.Close()
                                       A.CO_advTitaniumGP_TitaniumGP.CO_sCon1.Close()
                                       A.CO_advTitaniumGP_TitaniumGP.CO_sCon2.Close()
                                       Assert.Equal("45", A.CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("CO_TGPSQLTimeout", "", "USER1", "30", True))
                                       Assert.Equal("30", A.CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("CO_TGPSQLTimeout", "", "USER2", "30", True))
                                   End Sub)
    End Sub

    <Fact>
    Public Sub InitializeRegistersTheConfigurationMenuOnCompanyOptionsAndAboutAndHooksTheCompanySwitch()
        Dim addIn As IDexterityAddIn = New A.CO_advTitaniumGP_TitaniumGP()
        addIn.Initialize()

        Dim configForms As List(Of String) = HostRegistry.MenuItems _
            .Where(Function(m) m.Caption = "TitaniumGP Configuration") _
            .Select(Function(m) m.FormName).ToList()
        Assert.Contains(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmCompany.Name, configForms)
        Assert.Contains(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmAbout.Name, configForms)
        Assert.True(HostRegistry.IsHooked(Microsoft.Dexterity.Applications.Dynamics.Forms.SwitchCompany))
    End Sub

    <Fact>
    Public Sub FormDisplayNameMapsEveryIdentifierOfACaseAndReturnsUnknownOnesUnchanged()
        Assert.Equal("CO_ListMaintenance", A.CO_advTitaniumGP_tgpFunctions.CO_GetFormDisplayName("Form_1023"))
        Assert.Equal("CO_ListMaintenance", A.CO_advTitaniumGP_tgpFunctions.CO_GetFormDisplayName("TGPMktg_TargetListMaintenance"))
        Assert.Equal("Form_9999", A.CO_advTitaniumGP_tgpFunctions.CO_GetFormDisplayName("Form_9999"))
    End Sub

    <Fact>
    Public Sub FeatureCheckOverwritesTheSwitchesOfAnEarlierLicenceNumber()
        A.CO_advTitaniumGP_TitaniumGP.CO_DoCheckFeatures(256)
        Assert.True(A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureElastic)
        A.CO_advTitaniumGP_TitaniumGP.CO_DoCheckFeatures(255)
        Assert.False(A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureElastic)
    End Sub

    ''' <summary>
    ''' A property saved with execution enabled lands on the table, or on the column given, and a second save of it keeps
    ''' the new value.
    ''' </summary>
    <Fact>
    Public Sub SavedExtendedPropertiesLandOnTheTableAndItsColumn()
        A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True
        Dim table As String = "tst_ExtProp_" & Guid.NewGuid().ToString("N").Substring(0, 6)
        A.CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
        Using cmd As New System.Data.SqlClient.SqlCommand("CREATE TABLE " & table & " (ITEMNMBR varchar(31))", A.CO_advTitaniumGP_TitaniumGP.CO_sConn)
            cmd.ExecuteNonQuery()
            A.CO_advTitaniumGP_tgpFunctions.CO_SaveExtendedProperty(table, "Title", "Items", "USER_TABLE")
            A.CO_advTitaniumGP_tgpFunctions.CO_SaveExtendedProperty(table, "Title", "Stock items", "USER_TABLE")
            A.CO_advTitaniumGP_tgpFunctions.CO_SaveExtendedProperty(table, "Caption", "Item", "Character", "ITEMNMBR")
            cmd.CommandText = "SELECT name + '=' + CONVERT(varchar(100), value) + ' on ' + CONVERT(varchar(10), minor_id) FROM sys.extended_properties WHERE major_id = OBJECT_ID('" & table & "') ORDER BY name"
            Dim saved As New List(Of String)
            Using reader = cmd.ExecuteReader()
                While reader.Read()
                    saved.Add(reader.GetString(0))
                End While
            End Using
            Assert.Equal({"Caption=Item on 1", "Title=Stock items on 0"}, saved.ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' CO_PrepareDictionary shows its notice and, once it is closed, fills its tables and returns.
    ''' </summary>
    <Fact>
    Public Sub PrepareDictionaryReturnsAfterItsNotice()
        AFormsTests.OnWindowThread(Sub()
                                       Dim answer As New System.Windows.Forms.Timer With {.Interval = 250}
                                       AddHandler answer.Tick, Sub()
                                                                   For Each f In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                                                                       f.Close()
                                                                   Next
                                                               End Sub
                                       answer.Start()
                                       Try
                                           A.CO_advTitaniumGP_tgpFunctions.CO_PrepareDictionary()
                                       Finally
                                           answer.Stop()
                                       End Try
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Turning the tray notification on a second time replaces the icon and disposes the earlier one,
    ''' so only one icon stays in the tray.
    ''' </summary>
    <Fact>
    Public Sub TurningTheNotificationOnAgainDisposesTheEarlierTrayIcon()
        AFormsTests.OnWindowThread(Sub()
                                       A.CO_advTitaniumGP_TitaniumGP.CO_TurnOnNotification(False)
                                       Dim first As System.Windows.Forms.NotifyIcon = A.CO_advTitaniumGP_TitaniumGP.CO_NotificationIcon
                                       Dim disposed As Boolean = False
                                       AddHandler first.Disposed, Sub() disposed = True
                                       A.CO_advTitaniumGP_TitaniumGP.CO_TurnOnNotification(False)
                                       Assert.NotSame(first, A.CO_advTitaniumGP_TitaniumGP.CO_NotificationIcon)
                                       Assert.True(disposed)
                                       A.CO_advTitaniumGP_TitaniumGP.CO_NotificationIcon.Dispose()
                                   End Sub)
    End Sub

End Class
