Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports TGP = A.CO_advTitaniumGP_TitaniumGP

''' <summary>
''' A's module turn-ons (Field Service, Project Accounting, Human Resources) and the licence gate in front of them.
''' </summary>
Public Class ACoreModulesTests
    Implements IClassFixture(Of AFormsDatabaseFixture)

    Public Sub New(ByVal db As AFormsDatabaseFixture)
    End Sub

    Private Shared Function ItemsOn(ByVal f As DictionaryForm, ByVal caption As String) As List(Of String)
        Return HostRegistry.MenuItems.Where(Function(m) m.Form Is f AndAlso m.Caption = caption).Select(Function(m) m.Handler.Method.Name).ToList()
    End Function

    ''' <summary>
    ''' With copy/paste and extension windows licensed and enabled (as a good licence leaves them), turning on Human
    ''' Resources puts the paste items on the time and attendance forms and the extension item and hooks on the applicant form.
    ''' </summary>
    <Fact>
    Public Sub TurningOnHumanResourcesRegistersItsPasteAndExtensionItemsOnTheHostForms()
        Try
            TGP.CO_EnabledCopyPaste = True : TGP.CO_rFeatureCopyPaste = True
            TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True
            TGP.CO_TurnOnHumanResources()
            Assert.NotEmpty(ItemsOn(HumanResources.Forms.TaTransactionEntry, "Paste"))
            Assert.NotEmpty(ItemsOn(HumanResources.Forms.TaEmployeeMntPayType, "Paste"))
            Assert.Contains("CO_ApplicantOperations", ItemsOn(HumanResources.Forms.HrApplicant, "Extension Maintenance"))
            Assert.True(HostRegistry.IsHooked(HumanResources.Forms.HrApplicant))
        Finally
            TGP.CO_EnabledCopyPaste = False : TGP.CO_rFeatureCopyPaste = False
            TGP.CO_EnabledElastic = False : TGP.CO_rFeatureElastic = False
        End Try
    End Sub

    ''' <summary>
    ''' Behind a good licence (extension windows and Next ID licensed and enabled), turning the add-in on runs to its end:
    ''' the extension item from the first form of its block to the last, the Next ID items after it, and the timers it
    ''' starts last.
    ''' </summary>
    <Fact>
    Public Sub TurningOnTitaniumRegistersTheExtensionAndNextIdItemsAndStartsItsTimers()
        Dim turnedOn = GetType(TGP).GetField("CO_TitaniumTurnedOn", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim was As Object = turnedOn.GetValue(Nothing)
        AFormsTests.OnWindowThread(Sub()
                                       Try
                                           TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True
                                           TGP.CO_EnabledNextID = True
                                           turnedOn.SetValue(Nothing, False)
                                           TGP.CO_TurnOnTitanium()
                                           Assert.Contains("CO_ApplySalesDocumentOperations", ItemsOn(Dynamics.Forms.RmCashApply, "Extension Maintenance"))
                                           Assert.Contains("CO_PMVoidOpenOperations", ItemsOn(Dynamics.Forms.PmVoidVouchers, "Extension Maintenance"))
                                           Assert.Contains("CO_AccountLookupOperations", ItemsOn(SmartList.Forms.AccountLookup, "Extension Maintenance"))
                                           Assert.Contains("CO_ActMaintOperations", ItemsOn(Dynamics.Forms.GlAccountMaintenance, "Extension Maintenance"))
                                           Assert.Contains("CO_NextVendorID", ItemsOn(Dynamics.Forms.PmVendorMaintenance, "Next ID"))
                                           Assert.True(TGP.CO_tmrTGPCheckUpdates.Enabled)
                                       Finally
                                           turnedOn.SetValue(Nothing, was)
                                           TGP.CO_EnabledElastic = False : TGP.CO_rFeatureElastic = False
                                           TGP.CO_EnabledNextID = False
                                           TGP.CO_tmrDayChange.Enabled = False : TGP.CO_tmrTGPCheckUpdates.Enabled = False
                                       End Try
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Field Service registers nothing while its module switch is off, even with paste licensed and enabled.
    ''' </summary>
    <Fact>
    Public Sub FieldServiceStaysOffWhileItsModuleSwitchIsOff()
        Try
            TGP.CO_tgpFieldService = False
            TGP.CO_EnabledCopyPaste = True : TGP.CO_rFeatureCopyPaste = True
            Dim before As Integer = HostRegistry.MenuItems.Count
            TGP.CO_TurnOnFieldService()
            Assert.Equal(before, HostRegistry.MenuItems.Count)
        Finally
            TGP.CO_EnabledCopyPaste = False : TGP.CO_rFeatureCopyPaste = False
        End Try
    End Sub

    ''' <summary>
    ''' The licence check, with no licence the add-in can read, licenses no feature and leaves the licence bad; Field
    ''' Service then registers nothing on the host although its module switch and the user's paste switch are on.
    ''' </summary>
    <Fact>
    Public Sub ARefusedLicenceKeepsTheModulesOff()
        AFormsTests.OnWindowThread(Sub()
                                       ' the check reports what it could not read in a message box; a person closes it
                                       Dim answer As New System.Windows.Forms.Timer With {.Interval = 250}
                                       AddHandler answer.Tick, Sub()
                                                                   For Each f In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(x) TypeOf x Is A.CO_advTitaniumGP_frmMessage OrElse x.GetType().Name = "MessageBoxForm").ToList()
                                                                       f.Close()
                                                                   Next
                                                               End Sub
                                       answer.Start()
                                       Dim disabled As Boolean = TGP.CO_DisabledTitaniumGP
                                       Try
                                           TGP.CO_tgpFieldService = True
                                           TGP.CO_EnabledCopyPaste = True
                                           TGP.CO_ValidateLicense()
                                           Assert.False(TGP.CO_GoodLicense)
                                           Assert.False(TGP.CO_rFeatureCopyPaste)
                                           Dim before As Integer = HostRegistry.MenuItems.Count
                                           TGP.CO_TurnOnFieldService()
                                           Assert.Equal(before, HostRegistry.MenuItems.Count)
                                       Finally
                                           TGP.CO_tgpFieldService = False
                                           TGP.CO_EnabledCopyPaste = False
                                           TGP.CO_DisabledTitaniumGP = disabled
                                           answer.Stop()
                                       End Try
                                   End Sub)
    End Sub

    ''' <summary>Runs body on a window thread, closing (and counting) every message box it shows.</summary>
    Private Shared Function DialogsShownBy(ByVal body As Action) As Integer
        Dim shown As Integer = 0
        AFormsTests.OnWindowThread(Sub()
                                       Dim answer As New System.Windows.Forms.Timer With {.Interval = 250}
                                       AddHandler answer.Tick, Sub()
                                                                   For Each f In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                                                                       shown += 1
                                                                       f.Close()
                                                                   Next
                                                               End Sub
                                       answer.Start()
                                       Try
                                           body()
                                       Finally
                                           answer.Stop()
                                       End Try
                                   End Sub)
        Return shown
    End Function

    ''' <summary>Manufacturing registers its paste item while its module switch is on, and nothing while it is off.</summary>
    <Fact>
    Public Sub ManufacturingRegistersItsItemsOnlyWhileItsSwitchIsOn()
        Try
            TGP.CO_EnabledCopyPaste = True : TGP.CO_rFeatureCopyPaste = True
            TGP.CO_tgpManufacturing = False
            Dim before As Integer = HostRegistry.MenuItems.Count
            TGP.CO_TurnOnManufacturing()
            Assert.Equal(before, HostRegistry.MenuItems.Count)
            TGP.CO_tgpManufacturing = True
            TGP.CO_TurnOnManufacturing()
            Assert.Contains("CO_ManufacturingComponentTrxEntryPaste", ItemsOn(Manufacturing.Forms.MopComponentTrxEntry, TGP.CO_tnRibbonMenuEdit))
        Finally
            TGP.CO_EnabledCopyPaste = False : TGP.CO_rFeatureCopyPaste = False
            TGP.CO_tgpManufacturing = False
        End Try
    End Sub

    ''' <summary>
    ''' With validation on, saving a manufacturing order runs the window's validation before the host saves: its
    ''' procedures are read on the server (here the read fails on the validation's hidden SQL and says so), and a
    ''' validation that does not pass refuses nothing, so the save goes on; with validation off nothing runs.
    ''' </summary>
    <Fact>
    Public Sub SavingAManufacturingOrderRunsTheValidationFirst()
        Dim saved As Integer = 0
        Dim save As Microsoft.Dexterity.Bridge.ButtonField = Manufacturing.Forms.WoEntry.WoEntry.IcSaveT
        Dim counter As EventHandler = Sub(s, e) saved += 1
        Dim free As Boolean = TGP.CO_FreeVersion
        AddHandler save.ClickAfterOriginal, counter
        Try
            TGP.CO_tgpManufacturing = True : TGP.CO_FreeVersion = False
            TGP.CO_TurnOnManufacturing()
            TGP.CO_EnabledValidate = False
            Assert.Equal(0, DialogsShownBy(Sub() save.RunValidate()))
            Assert.Equal(1, saved)
            TGP.CO_EnabledValidate = True
            Assert.NotEqual(0, DialogsShownBy(Sub() save.RunValidate()))
            Assert.Equal(2, saved)
        Finally
            RemoveHandler save.ClickAfterOriginal, counter
            TGP.CO_tgpManufacturing = False : TGP.CO_EnabledValidate = False : TGP.CO_FreeVersion = free
        End Try
    End Sub

    ''' <summary>A turn-on of Field Service with its module off and validation on shows no error and registers nothing.</summary>
    <Fact>
    Public Sub FieldServiceOffWithValidationOnShowsNoError()
        Try
            TGP.CO_tgpFieldService = False
            TGP.CO_EnabledValidate = True : TGP.CO_rFeatureTGPValidate = True
            Dim before As Integer = HostRegistry.MenuItems.Count
            Assert.Equal(0, DialogsShownBy(Sub() TGP.CO_TurnOnFieldService()))
            Assert.Equal(before, HostRegistry.MenuItems.Count)
        Finally
            TGP.CO_EnabledValidate = False : TGP.CO_rFeatureTGPValidate = False
        End Try
    End Sub

    ''' <summary>
    ''' With validation on, the line validation of Sales Transaction Entry's lines records their scrolling window as the
    ''' sales entry's grid before the line's procedures run.
    ''' </summary>
    <Fact>
    Public Sub ValidatingASalesLineRecordsItsGrid()
        Dim lines As ScrollingWindow = TGP.CO_tnSOPEntryWindow.LineScroll
        Try
            TGP.CO_EnabledValidate = True : TGP.CO_TGPSalesTransactionEntry_Scroll_Sender = Nothing
            DialogsShownBy(Sub() TGP.CO_TGPValidateLineCall(lines, New System.ComponentModel.CancelEventArgs()))
            Assert.Same(lines, TGP.CO_TGPSalesTransactionEntry_Scroll_Sender)
        Finally
            TGP.CO_EnabledValidate = False
        End Try
    End Sub

    ''' <summary>The day-change tick reads the server date from the company's row for it.</summary>
    <Fact>
    Public Sub TheDayChangeTickReadsTheServerDate()
        TGP.CO_sConnOpen(True)
        Using cmd As New SqlClient.SqlCommand("DELETE FROM SY04000; INSERT INTO SY04000 (ITEMNMBR, DSCRIPTN, ITEMDESC) VALUES ('DATE', 'GetServerDate', '2031-05-06')", TGP.CO_sConn)
            cmd.ExecuteNonQuery()
        End Using
        Assert.Equal(0, DialogsShownBy(Sub() TGP.CO_tmrDayChange_Tick(Nothing, EventArgs.Empty)))
        Assert.Equal(New Date(2031, 5, 6), CDate(TGP.CO_ServerDate))
    End Sub

    ''' <summary>
    ''' Behind a good licence with remote control licensed and enabled, the turn-on goes on past the remote-control
    ''' class (which can't load where there is no user32) and starts its timers.
    ''' </summary>
    <Fact>
    Public Sub TurningOnWithRemoteControlStillStartsTheTimers()
        Dim turnedOn = GetType(TGP).GetField("CO_TitaniumTurnedOn", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim was As Object = turnedOn.GetValue(Nothing)
        Try
            turnedOn.SetValue(Nothing, False)
            TGP.CO_EnabledRemoteControl = True : TGP.CO_rFeatureTGPRemoteControl = True
            TGP.CO_tmrTGPCheckUpdates.Enabled = False
            Assert.Equal(0, DialogsShownBy(Sub() TGP.CO_TurnOnTitanium()))
            Assert.True(TGP.CO_tmrTGPCheckUpdates.Enabled)
        Finally
            turnedOn.SetValue(Nothing, was)
            TGP.CO_EnabledRemoteControl = False : TGP.CO_rFeatureTGPRemoteControl = False
            TGP.CO_tmrTGPCommand.Enabled = False : TGP.CO_tmrDayClose.Enabled = False
            TGP.CO_tmrDayChange.Enabled = False : TGP.CO_tmrTGPCheckUpdates.Enabled = False
        End Try
    End Sub

End Class
