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
        AFormsTests.OnWindowThread(Sub()
                                       Try
                                           TGP.CO_EnabledElastic = True : TGP.CO_rFeatureElastic = True
                                           TGP.CO_EnabledNextID = True
                                           TGP.CO_TurnOnTitanium()
                                           Assert.Contains("CO_ApplySalesDocumentOperations", ItemsOn(Dynamics.Forms.RmCashApply, "Extension Maintenance"))
                                           Assert.Contains("CO_PMVoidOpenOperations", ItemsOn(Dynamics.Forms.PmVoidVouchers, "Extension Maintenance"))
                                           Assert.Contains("CO_AccountLookupOperations", ItemsOn(SmartList.Forms.AccountLookup, "Extension Maintenance"))
                                           Assert.Contains("CO_ActMaintOperations", ItemsOn(Dynamics.Forms.GlAccountMaintenance, "Extension Maintenance"))
                                           Assert.Contains("CO_NextVendorID", ItemsOn(Dynamics.Forms.PmVendorMaintenance, "Next ID"))
                                           Assert.True(TGP.CO_tmrTGPCheckUpdates.Enabled)
                                       Finally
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

End Class
