Imports Microsoft.Dexterity.Bridge

''' <summary>
''' The A add-in's core: its start from the host stand-in and the rules its shared functions hold.
''' </summary>
Public Class ACoreTests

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

End Class
