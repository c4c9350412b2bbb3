' Handlers that run when standard windows open or show a record. Each OpenElastic handler stores
' the opened window's parent form in a shared sender field on CO_advTitaniumGP_TitaniumGP. It then
' checks the current user's extension setting for that window and whether the matching extension
' form is already extended. Only when the setting equals CL_ConfigExtDefault and the form reports
' CONFIG_DISABLE does it ask CO_DelayExtendWindow to attach the form. The two Operations handlers
' extend at once instead, name the GP tables on the extension form, then call CO_DisplayRecord
' with key values read from the native window.
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Math
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports GP = Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.SanscriptEnumerations
Imports System.Data.Services.Client

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' Site Maintenance open handler; the other OpenElastic handlers repeat this pattern with their
    ''' own sender field, window name and extension form.
    ''' </summary>
    Public Shared Sub CO_tnSite_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim win As Window
        Try
            ' TryCast yields Nothing for a sender that is not a Window; win.Parent then throws,
            ' the empty Catch swallows it, and the shared sender field keeps whatever an earlier
            ' open stored.
            win = TryCast(sender, Window)
            ' The field is static, so each later open of Site Maintenance overwrites it with that
            ' window's form.
            CO_advTitaniumGP_TitaniumGP.CO_TGPSiteMaintenance_Sender = CType(win.Parent, DictionaryForm)

        Catch ex As Exception

        End Try

        ' And does not short-circuit, so the extension state is queried even when the
        ' configuration check fails. The check reads the current user's setting of the window's
        ' extension group, as the gates of A's other extension windows do.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CL_ConfigGroupKey, CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance, Dynamics.Globals.UserId.Value.ToString, "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtSite) = CONFIG_DISABLE Then

            ' Deferred rather than immediate, unlike the two Operations handlers below, which call
            ' CO_ExtendWindow directly.
            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtSite)
        End If

    End Sub

    ''' <summary>
    ''' Same gate as the Site handler, keyed to the Bill of Materials window and CO_fExtBOM.
    ''' </summary>
    Public Shared Sub CO_tnBillOfMaterials_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim win As Window
        Try
            win = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPBillOfMaterials_Sender = CType(win.Parent, DictionaryForm)

        Catch ex As Exception

        End Try

        ' CONFIG_ENABLE = 1 is a comparison here, not an assignment, so the fifth argument is True
        ' only when the constant equals 1.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CL_ConfigGroupKey, CO_advTitaniumGP_TitaniumGP.CO_sWNBillOfMaterials, Dynamics.Globals.UserId.Value.ToString, "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtBOM) = CONFIG_DISABLE Then

            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNBillOfMaterials, CO_advTitaniumGP_TitaniumGP.CO_fExtBOM)
        End If

    End Sub

    ''' <summary>
    ''' Assembly Entry: stores CO_TGPAssemblyEntry_Sender and gates CO_fExtAssembly.
    ''' </summary>
    Public Shared Sub CO_tnAssemblyEntry_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim win As Window
        Try
            win = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPAssemblyEntry_Sender = CType(win.Parent, DictionaryForm)

        Catch ex As Exception

        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CL_ConfigGroupKey, CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyEntry, Dynamics.Globals.UserId.Value.ToString, "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtAssembly) = CONFIG_DISABLE Then

            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtAssembly)
        End If

    End Sub

    ''' <summary>
    ''' Assembly Inquiry uses its own sender field and extension form, CO_fExtAssemblyInq.
    ''' </summary>
    Public Shared Sub CO_tnAssemblyInquiry_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim win As Window
        Try
            win = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPAssemblyInquiry_Sender = CType(win.Parent, DictionaryForm)

        Catch ex As Exception

        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CL_ConfigGroupKey, CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyEntry, Dynamics.Globals.UserId.Value.ToString, "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtAssemblyInq) = CONFIG_DISABLE Then

            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtAssemblyInq)
        End If

    End Sub

    ''' <summary>
    ''' Item Resource Planning: the gate checks CO_fExtItemRP, and the delayed extension targets it.
    ''' </summary>
    Public Shared Sub CO_tnItemResourcePlanning_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim win As Window
        Try
            win = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPItemResourcePlanning_Sender = CType(win.Parent, DictionaryForm)

        Catch ex As Exception

        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CL_ConfigGroupKey, CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning, Dynamics.Globals.UserId.Value.ToString, "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtItemRP) = CONFIG_DISABLE Then

            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning, CO_advTitaniumGP_TitaniumGP.CO_fExtItemRP)
        End If

    End Sub

    ''' <summary>
    ''' Sales Territory Maintenance: stores CO_TGPSalesTerritoryMaintenance_Sender and gates
    ''' CO_fExtTerritory.
    ''' </summary>
    Public Shared Sub CO_tnTerritory_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim win As Window
        Try
            win = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPSalesTerritoryMaintenance_Sender = CType(win.Parent, DictionaryForm)

        Catch ex As Exception

        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CL_ConfigGroupKey, CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance, Dynamics.Globals.UserId.Value.ToString, "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory) = CONFIG_DISABLE Then

            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtTerritory)
        End If

    End Sub

    ''' <summary>
    ''' Vendor Address Maintenance open handler. It gates the same CO_fExtVendAddr form that
    ''' CO_VendorAddressOperations extends and fills directly.
    ''' </summary>
    Public Shared Sub CO_tnVendAddr_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim win As Window
        Try
            win = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPVendorAddressMaintenance_Sender = CType(win.Parent, DictionaryForm)

        Catch ex As Exception

        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CL_ConfigGroupKey, CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance, Dynamics.Globals.UserId.Value.ToString, "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr) = CONFIG_DISABLE Then

            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr)
        End If

    End Sub

    ''' <summary>
    ''' Vendor Maintenance: stores CO_TGPVendorMaintenance_Sender and gates CO_fExtVendor.
    ''' </summary>
    Public Shared Sub CO_tnVendor_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim win As Window
        Try
            win = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPVendorMaintenance_Sender = CType(win.Parent, DictionaryForm)

        Catch ex As Exception

        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CL_ConfigGroupKey, CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance, Dynamics.Globals.UserId.Value.ToString, "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtVendor) = CONFIG_DISABLE Then

            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtVendor)
        End If

    End Sub

    ''' <summary>
    ''' Analytical Accounting transaction dimension code window: stores CO_TGPAATrxDimCodeMnt_Sender
    ''' and gates CO_fExtAATrxDimCode.
    ''' </summary>
    Public Shared Sub CO_tnAATrxDim_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim win As Window
        Try
            win = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPAATrxDimCodeMnt_Sender = CType(win.Parent, DictionaryForm)

        Catch ex As Exception

        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CL_ConfigGroupKey, CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt, Dynamics.Globals.UserId.Value.ToString, "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtAATrxDimCode) = CONFIG_DISABLE Then

            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt, CO_advTitaniumGP_TitaniumGP.CO_fExtAATrxDimCode)
        End If

    End Sub

    ''' <summary>
    ''' Collections window: stores CO_TGPCollectionsMaint_Sender and gates CO_fExtCollMgt.
    ''' </summary>
    Public Shared Sub CO_tnCollMgt_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim win As Window
        Try
            win = TryCast(sender, Window)
            CO_advTitaniumGP_TitaniumGP.CO_TGPCollectionsMaint_Sender = CType(win.Parent, DictionaryForm)

        Catch ex As Exception

        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CL_ConfigGroupKey, CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint, Dynamics.Globals.UserId.Value.ToString, "", CONFIG_ENABLE = 1, True) = CL_ConfigExtDefault And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt) = CONFIG_DISABLE Then

            CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint, CO_advTitaniumGP_TitaniumGP.CO_fExtCollMgt)
        End If

    End Sub

    ''' <summary>
    ''' Extends the Sales Transaction Inquiry window without any configuration check, then shows the
    ''' extension record for the document and scroll line currently in view.
    ''' </summary>
    Public Shared Sub CO_SOPInquiryOperations(ByVal sender As Object, ByVal e As System.EventArgs)

        CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtSOPInquiry)
        ' The table names are set after extending and before CO_DisplayRecord, which receives the
        ' form carrying them. SOP30100 and SOP30200 are the GP sales history header and line
        ' tables.
        CO_advTitaniumGP_TitaniumGP.CO_fExtSOPInquiry.CO_GPTable1 = "SOP30100"
        CO_advTitaniumGP_TitaniumGP.CO_fExtSOPInquiry.CO_GPTable2 = "SOP30200"
        ' Key values in order are SOP type, SOP number, customer number, and the current scroll
        ' line's item number and line sequence. The last value is a master number looked up from
        ' type and number. CInt on the SOP type string throws if that text is not numeric, and no
        ' handler here catches it.
        CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPInquiry, False, CO_advTitaniumGP_TitaniumGP.CO_tnSOPInquiryWindow.SopType.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPInquiryWindow.SopNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPInquiryWindow.CustomerNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPInquiryWindow.LineScroll.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPInquiryWindow.LineScroll.LineItemSequence.Value.ToString, CStr(CO_advTitaniumGP_tgpFunctions.CO_GetSOPMasterNumber(CInt(CO_advTitaniumGP_TitaniumGP.CO_tnSOPInquiryWindow.SopType.Value.ToString), CO_advTitaniumGP_TitaniumGP.CO_tnSOPInquiryWindow.SopNumber.Value.ToString)))

    End Sub

    ''' <summary>
    ''' Extends Vendor Address Maintenance immediately and displays the extension record for the
    ''' vendor and address currently shown.
    ''' </summary>
    Public Shared Sub CO_VendorAddressOperations(ByVal sender As Object, ByVal e As System.EventArgs)

        CO_ExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr)
        CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr.CO_GPTable1 = "PM00200"
        ' Only one GP table, PM00200, is named, so the second table slot on the shared form is
        ' cleared rather than left at an earlier value.
        CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr.CO_GPTable2 = ""
        ' Only two keys are given, vendor ID and address code. The remaining four key slots are
        ' passed empty, because this record has no line or document parts.
        CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr, False, CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.VendorId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.AddressCode.Value.ToString, "", "", "", "")

    End Sub

End Class
End Namespace
