' Event handlers that open the add-in's elastic windows over host windows, or schedule them to
' open later. Each Show handler follows one path. It may first store the sending form in a shared
' DictionaryAddIn field. It then calls ShowElasticWindow with a message key and its elastic
' object, may set table names on that object, and calls OpenSpecs with key values read from the
' window's fields at that moment. Each Confirm or Validate handler stores a form, looks up a
' setting for its message key and the client name, and calls ScheduleDelayedExtend with the same
' key and elastic object only when the result matches a fixed string and the elastic window is not
' yet visible. The forms and elastic objects are shared fields, so a value set by one handler
' stays for later ones.
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class FormEventHandlers
    ''' <summary>
    ''' The field values are read when the event fires, so the report uses whatever item, location,
    ''' buyer and planner are on screen at that moment.
    ''' </summary>
    Public Shared Sub ShowItemBuyerReport(sender As Object, e As EventArgs)
        ShowElasticWindow(DictionaryAddIn.MessageKey45, DictionaryAddIn.ItemBuyerElastic)
        ' OpenSpecs takes seven text values in a fixed order. Unused slots are passed as
        ' empty strings, and field values go in as text via ToString.
        OpenSpecs(DictionaryAddIn.ItemBuyerElastic, False, DictionaryAddIn.ItemBuyerWindow.ItemNumber.Value.ToString(), DictionaryAddIn.ItemBuyerWindow.LocationCode.Value.ToString(), DictionaryAddIn.ItemBuyerWindow.BuyerId.Value.ToString(), DictionaryAddIn.ItemBuyerWindow.LocalPlanner.Value.ToString(), "", "", "")
    End Sub

    Public Shared Sub ShowItemLocationReport(sender As Object, e As EventArgs)
        ShowElasticWindow(DictionaryAddIn.MessageKey18, DictionaryAddIn.ItemLocationElastic)
        ' Only item number and location code are sent, and the other five slots stay empty, so
        ' OpenSpecs still receives seven text values.
        OpenSpecs(DictionaryAddIn.ItemLocationElastic, False, DictionaryAddIn.ItemLocationWindow.ItemNumber.Value.ToString(), DictionaryAddIn.ItemLocationWindow.LocationCode.Value.ToString(), "", "", "", "", "")
    End Sub

    Public Shared Sub ShowVendorItemReport(sender As Object, e As EventArgs)
        ShowElasticWindow(DictionaryAddIn.MessageKey19, DictionaryAddIn.VendorItemElastic)
        ' Table names are set after the window is shown and before the load, so OpenSpecs
        ' sees them.
        DictionaryAddIn.VendorItemElastic.GPTable1 = StringTable.ReadString(780889)
        ' GPTable2 is cleared on every call, so a value left on this shared elastic object by an
        ' earlier call does not carry into this load.
        DictionaryAddIn.VendorItemElastic.GPTable2 = ""
        OpenSpecs(DictionaryAddIn.VendorItemElastic, False, DictionaryAddIn.VendorItemWindow.ItemNumber.Value.ToString(), DictionaryAddIn.VendorItemWindow.VendorId.Value.ToString(), DictionaryAddIn.VendorItemWindow.VendorItemNumber.Value.ToString(), "", "", "", "")
    End Sub

    Public Shared Sub ShowPriceSheetReport(sender As Object, e As EventArgs)
        ShowElasticWindow(DictionaryAddIn.PriceSheetKey, DictionaryAddIn.PriceSheetElastic)
        ' The item number comes from the scroll field rather than the window header, so it is
        ' whichever row that field holds when the event fires.
        OpenSpecs(DictionaryAddIn.PriceSheetElastic, False, DictionaryAddIn.PriceSheetWindow.PriceSheetId.Value.ToString(), DictionaryAddIn.PriceSheetWindow.PriceSheetScroll.ItemNumber.Value.ToString(), "", "", "", "", "")
    End Sub

    Public Shared Sub ShowPriceListReport(sender As Object, e As EventArgs)
        ShowElasticWindow(DictionaryAddIn.PriceListKey, DictionaryAddIn.PriceListElastic)
        ' The price level is likewise read from the scroll field, while the item number comes from
        ' the header.
        OpenSpecs(DictionaryAddIn.PriceListElastic, False, DictionaryAddIn.PriceListWindow.ItemNumber.Value.ToString(), DictionaryAddIn.PriceListWindow.PriceListScroll.PriceLevel.Value.ToString(), "", "", "", "", "")
    End Sub

    Public Shared Sub SetItemForm(sender As Object, e As EventArgs)
        ' This handler only stores the sender and opens nothing. CType throws InvalidCastException
        ' if the sender is not a DictionaryForm, and nothing here catches it.
        DictionaryAddIn.ItemForm = CType(sender, DictionaryForm)
    End Sub

    Public Shared Sub ShowCompanyReport(sender As Object, e As EventArgs)
        ' The sender is stored before the window is shown, so CompanyForm is already set when
        ' ShowElasticWindow and OpenSpecs run.
        DictionaryAddIn.CompanyForm = CType(sender, DictionaryForm)
        ShowElasticWindow(DictionaryAddIn.MessageKey01, DictionaryAddIn.CompanyElastic)
        ' Only GPTable1 is set here, and GPTable2 keeps whatever CompanyElastic already held.
        DictionaryAddIn.CompanyElastic.GPTable1 = StringTable.ReadString(780904)
        OpenSpecs(DictionaryAddIn.CompanyElastic, False, DictionaryAddIn.CompanyWindow.CompanyId.Value.ToString(), "", "", "", "", "", "")
    End Sub

    Public Shared Sub ShowAddressReport(sender As Object, e As EventArgs)
        DictionaryAddIn.AddressForm = CType(sender, DictionaryForm)
        ShowElasticWindow(DictionaryAddIn.MessageKey11, DictionaryAddIn.AddressElastic)
        ' Clearing GPTable1 before OpenSpecs keeps a table name left on the shared AddressElastic
        ' object from being used in this load.
        DictionaryAddIn.AddressElastic.GPTable1 = ""
        OpenSpecs(DictionaryAddIn.AddressElastic, False, DictionaryAddIn.AddressWindow.LocalMasterType.Value.ToString(), DictionaryAddIn.AddressWindow.MasterId.Value.ToString(), DictionaryAddIn.AddressWindow.AddressCode.Value.ToString(), "", "", "", "")
    End Sub

    Public Shared Sub ConfirmParentPageLookup(sender As Object, e As EventArgs)
        ' TryCast gives Nothing when the sender is not a Window, so reading Parent then raises
        ' NullReferenceException, and a parent that is not a DictionaryForm makes CType throw.
        ' Both are swallowed, so RmaEntryForm keeps its earlier value and the lookup below still
        ' runs.
        Try
            DictionaryAddIn.RmaEntryForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch ex As Exception
        End Try
        ' Every Confirm and Validate handler here uses the same setting name (string 779973) and
        ' the same expected value (string 39355). Only the message key, the form field and the
        ' elastic object differ.
        Dim settingName As String = StringTable.ReadString(779973)
        ' VB's And does not short-circuit, so IsFormVisible is called even when the lookup does
        ' not match. The visibility test stops a delayed open from being scheduled while this
        ' elastic window is already shown.
        If LookupHandlers.LookupValue2(settingName, DictionaryAddIn.MessageKey37, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.RmaEntryElastic) Then
            ' MessageKey37 with RmaEntryElastic is the same pair that
            ' ShowReturnAuthorizationReport passes to ShowElasticWindow.
            ScheduleDelayedExtend(DictionaryAddIn.MessageKey37, DictionaryAddIn.RmaEntryElastic)
        End If
    End Sub

    Public Shared Sub ValidateAltParentForm(sender As Object, e As EventArgs)
        Try
            ' A failed cast or a sender that is not a Window leaves RtvMaintenanceForm unchanged,
            ' as in the handler above.
            DictionaryAddIn.RtvMaintenanceForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch ex As Exception
        End Try
        Dim settingName As String = StringTable.ReadString(779973)
        If LookupHandlers.LookupValue2(settingName, DictionaryAddIn.MessageKey38, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.RtvMaintenanceElastic) Then
            ' This is the same key and elastic pair that ShowReturnToVendorReport uses.
            ScheduleDelayedExtend(DictionaryAddIn.MessageKey38, DictionaryAddIn.RtvMaintenanceElastic)
        End If
    End Sub

    Public Shared Sub ValidateThirdParentForm(sender As Object, e As EventArgs)
        Try
            DictionaryAddIn.RtvShippingForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch ex As Exception
        End Try
        Dim settingName As String = StringTable.ReadString(779973)
        If LookupHandlers.LookupValue2(settingName, DictionaryAddIn.RtvShippingKey, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.RtvShippingElastic) Then
            ' RtvShippingKey with RtvShippingElastic matches the pair used by
            ' ShowRtvShippingReport.
            ScheduleDelayedExtend(DictionaryAddIn.RtvShippingKey, DictionaryAddIn.RtvShippingElastic)
        End If
    End Sub

    ''' <summary>
    ''' This differs from the handlers above only in the form field, message key and elastic object
    ''' it uses.
    ''' </summary>
    Public Shared Sub ValidateFourthParentForm(sender As Object, e As EventArgs)
        Try
            DictionaryAddIn.FourthParentForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch ex As Exception
        End Try
        Dim settingName As String = StringTable.ReadString(779973)
        If LookupHandlers.LookupValue2(settingName, DictionaryAddIn.FourthParentKey, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.FourthParentElastic) Then
            ScheduleDelayedExtend(DictionaryAddIn.FourthParentKey, DictionaryAddIn.FourthParentElastic)
        End If
    End Sub

    Public Shared Sub ValidateFifthParentForm(sender As Object, e As EventArgs)
        Try
            DictionaryAddIn.FifthParentForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        Catch ex As Exception
        End Try
        Dim settingName As String = StringTable.ReadString(779973)
        If LookupHandlers.LookupValue2(settingName, DictionaryAddIn.FifthParentKey, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.FifthParentElastic) Then
            ' The fifth form uses its own key and elastic object but the same setting name and
            ' expected value as the rest.
            ScheduleDelayedExtend(DictionaryAddIn.FifthParentKey, DictionaryAddIn.FifthParentElastic)
        End If
    End Sub

    Public Shared Sub ValidateDirectForm(sender As Object, e As EventArgs)
        Try
            ' Here the sender itself is the form, not its parent, so there is no TryCast. CType
            ' throws when the sender is not a DictionaryForm, and the Catch leaves DirectForm
            ' unchanged.
            DictionaryAddIn.DirectForm = CType(sender, DictionaryForm)
        Catch ex As Exception
        End Try
        Dim settingName As String = StringTable.ReadString(779973)
        If LookupHandlers.LookupValue2(settingName, DictionaryAddIn.MessageKey12, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.DirectElastic) Then
            ScheduleDelayedExtend(DictionaryAddIn.MessageKey12, DictionaryAddIn.DirectElastic)
        End If
    End Sub

    Public Shared Sub ValidateDirectFormTwo(sender As Object, e As EventArgs)
        Try
            DictionaryAddIn.DirectFormTwo = CType(sender, DictionaryForm)
        Catch ex As Exception
        End Try
        Dim settingName As String = StringTable.ReadString(779973)
        ' MessageKey14 pairs with the second direct elastic and MessageKey13 with the third, so
        ' the keys do not follow the numbering of the handler names.
        If LookupHandlers.LookupValue2(settingName, DictionaryAddIn.MessageKey14, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.DirectElasticTwo) Then
            ScheduleDelayedExtend(DictionaryAddIn.MessageKey14, DictionaryAddIn.DirectElasticTwo)
        End If
    End Sub

    Public Shared Sub ValidateDirectFormThree(sender As Object, e As EventArgs)
        Try
            DictionaryAddIn.DirectFormThree = CType(sender, DictionaryForm)
        Catch ex As Exception
        End Try
        Dim settingName As String = StringTable.ReadString(779973)
        If LookupHandlers.LookupValue2(settingName, DictionaryAddIn.MessageKey13, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.DirectElasticThree) Then
            ScheduleDelayedExtend(DictionaryAddIn.MessageKey13, DictionaryAddIn.DirectElasticThree)
        End If
    End Sub

    Public Shared Sub ShowReturnAuthorizationReport(sender As Object, e As EventArgs)
        ' The sender goes directly into RmaEntryForm, the same field that ConfirmParentPageLookup
        ' fills with a sender's parent, so whichever handler ran last decides its value.
        DictionaryAddIn.RmaEntryForm = CType(sender, DictionaryForm)
        ShowElasticWindow(DictionaryAddIn.MessageKey37, DictionaryAddIn.RmaEntryElastic)
        ' The third value comes from the line scroll, so it is the return item of the row that
        ' field holds when the event fires.
        OpenSpecs(DictionaryAddIn.RmaEntryElastic, False, DictionaryAddIn.RmaEntryDropDownWindow.ReturnDocumentId.Value.ToString(), DictionaryAddIn.RmaEntryDropDownWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.RmaEntryDropDownWindow.SvcRmaLineScroll.ReturnItemNumber.Value.ToString(), "", "", "", "")
    End Sub

    Public Shared Sub ShowReturnToVendorReport(sender As Object, e As EventArgs)
        ' The sender is stored before showing, so RtvMaintenanceForm is current while
        ' ShowElasticWindow and OpenSpecs run.
        DictionaryAddIn.RtvMaintenanceForm = CType(sender, DictionaryForm)
        ShowElasticWindow(DictionaryAddIn.MessageKey38, DictionaryAddIn.RtvMaintenanceElastic)
        OpenSpecs(DictionaryAddIn.RtvMaintenanceElastic, False, DictionaryAddIn.RtvMaintenanceWindow.RtvNumber.Value.ToString(), DictionaryAddIn.RtvMaintenanceWindow.VendorId.Value.ToString(), DictionaryAddIn.RtvMaintenanceWindow.SvcRtvLineScroll.ItemNumber.Value.ToString(), "", "", "", "")
    End Sub

    Public Shared Sub ShowRtvShippingReport(sender As Object, e As EventArgs)
        DictionaryAddIn.RtvShippingForm = CType(sender, DictionaryForm)
        ShowElasticWindow(DictionaryAddIn.RtvShippingKey, DictionaryAddIn.RtvShippingElastic)
        ' All three values are read from the shipping scroll, so they describe a single scroll row
        ' rather than a header plus a line.
        OpenSpecs(DictionaryAddIn.RtvShippingElastic, False, DictionaryAddIn.RtvReceivingMultiUserWindow.SvcRtvShippingScroll.RtvNumber.Value.ToString(), DictionaryAddIn.RtvReceivingMultiUserWindow.SvcRtvShippingScroll.ReturnItemNumber.Value.ToString(), DictionaryAddIn.RtvReceivingMultiUserWindow.SvcRtvShippingScroll.RtvLine.Value.ToString(), "", "", "", "")
    End Sub

End Class
End Namespace
