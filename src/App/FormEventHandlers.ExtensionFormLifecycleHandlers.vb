' Event handlers for host dictionary forms that keep a companion elastic panel in step with each
' form's current record. Load handlers may store the sender in a shared DictionaryAddIn field,
' pass a key and panel to ShowElasticWindow, then call OpenSpecs with up to seven key strings read
' from the host window, padding unused slots with "". Shown handlers capture the parent form once
' and may schedule a delayed extend from a per-client setting. Refresh handlers re-run OpenSpecs.
' Closed handlers honour a one-shot skip flag before closing the panel, clearing its field and
' resetting its Extended flag.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class FormEventHandlers

#Region "RTVShipping"
    ''' <summary>
    ''' Keys the shipping panel by RTV number, vendor, item and RTV line, all read from the
    ''' scrolling window's current row.
    ''' </summary>
    Public Shared Sub OnRtvShippingLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        DictionaryAddIn.RtvShippingForm = sender
        ShowElasticWindow(DictionaryAddIn.Choice54, DictionaryAddIn.RtvShippingElastic)
        OpenSpecs(DictionaryAddIn.RtvShippingElastic, False, DictionaryAddIn.RtvShippingMultiUserWindow.SvcRtvShippingScroll.RtvNumber.Value.ToString, DictionaryAddIn.RtvShippingMultiUserWindow.SvcRtvShippingScroll.VendorId.Value.ToString, DictionaryAddIn.RtvShippingMultiUserWindow.SvcRtvShippingScroll.ItemNumber.Value.ToString, DictionaryAddIn.RtvShippingMultiUserWindow.SvcRtvShippingScroll.RtvLine.Value.ToString, "", "", "")
    End Sub

    ''' <summary>
    ''' The copy form is stored as RtvClosingForm and uses the closing panel and window; unlike the
    ''' shipping load, no line number is passed, so only three keys are filled.
    ''' </summary>
    Public Shared Sub OnRtvShippingCopyLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        DictionaryAddIn.RtvClosingForm = sender
        ShowElasticWindow(DictionaryAddIn.Choice55, DictionaryAddIn.RtvClosingElastic)
        OpenSpecs(DictionaryAddIn.RtvClosingElastic, False, DictionaryAddIn.RtvClosingMultiUserWindow.SvcRtvShippingScroll.RtvNumber.Value.ToString, DictionaryAddIn.RtvClosingMultiUserWindow.SvcRtvShippingScroll.VendorId.Value.ToString, DictionaryAddIn.RtvClosingMultiUserWindow.SvcRtvShippingScroll.ItemNumber.Value.ToString, "", "", "", "")
    End Sub
#End Region

    ''' <summary>
    ''' Passes five keys: document id, from and to locations, then item and line sequence from the
    ''' scroll's current row.
    ''' </summary>
    Public Shared Sub OnTransferEntryLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        DictionaryAddIn.TransferEntryForm = sender
        ShowElasticWindow(DictionaryAddIn.MessageKey12, DictionaryAddIn.TransferEntryElastic)
        OpenSpecs(DictionaryAddIn.TransferEntryElastic, False, DictionaryAddIn.TransferEntryWindow.OrderDocumentId.Value.ToString, DictionaryAddIn.TransferEntryWindow.TransferFromLocation.Value.ToString, DictionaryAddIn.TransferEntryWindow.LocationCode.Value.ToString, DictionaryAddIn.TransferEntryWindow.SvcTransferEntryScroll.ItemNumber.Value.ToString, DictionaryAddIn.TransferEntryWindow.SvcTransferEntryScroll.LineItemSequence.Value.ToString, "", "")
    End Sub

    ''' <summary>
    ''' Fills six of the seven key slots from the serial maintenance window; only the last is left
    ''' empty.
    ''' </summary>
    Public Shared Sub OnEquipmentLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        DictionaryAddIn.EquipmentForm = sender
        ShowElasticWindow(DictionaryAddIn.MessageKey13, DictionaryAddIn.EquipmentElastic)
        OpenSpecs(DictionaryAddIn.EquipmentElastic, False, DictionaryAddIn.SerialMaintenanceWindow.EquipmentId.Value.ToString, DictionaryAddIn.SerialMaintenanceWindow.ItemNumber.Value.ToString, DictionaryAddIn.SerialMaintenanceWindow.CustomerNumber.Value.ToString, DictionaryAddIn.SerialMaintenanceWindow.VendorId.Value.ToString, DictionaryAddIn.SerialMaintenanceWindow.ServiceArea.Value.ToString, DictionaryAddIn.SerialMaintenanceWindow.TechId.Value.ToString, "")
    End Sub

    ''' <summary>
    ''' Only the prepayment document number is passed; the other six slots are empty strings.
    ''' </summary>
    Public Shared Sub OnPpDocumentLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        DictionaryAddIn.PpDocumentForm = sender
        ShowElasticWindow(DictionaryAddIn.MessageKey14, DictionaryAddIn.PpDocumentElastic)
        OpenSpecs(DictionaryAddIn.PpDocumentElastic, False, DictionaryAddIn.PrePaymentEntryWindow.PpDocumentNumber.Value.ToString, "", "", "", "", "", "")
    End Sub

#Region "ManufactureOrder"
    ''' <summary>
    ''' No form reference is stored here; OnManufactureOrderShown captures ManufactureOrderForm from
    ''' the sender's parent instead.
    ''' </summary>
    Public Shared Sub OnManufactureOrderLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowElasticWindow(DictionaryAddIn.ScreenTitleSkipAm, DictionaryAddIn.ManufactureOrderElastic)
        OpenSpecs(DictionaryAddIn.ManufactureOrderElastic, False, DictionaryAddIn.WoEntryWindow.ManufactureOrder.Value.ToString, DictionaryAddIn.WoEntryWindow.ItemNumber.Value.ToString, "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' Runs on each show, but assigns the form only while the shared field is still Nothing, so the
    ''' first captured parent is kept.
    ''' </summary>
    Public Shared Sub OnManufactureOrderShown(ByVal sender As Object, ByVal e As System.EventArgs)
        ' If sender is not a Window, TryCast yields Nothing and reading Parent throws; that
        ' exception, or a failed cast to DictionaryForm, is swallowed, leaving the field unset for
        ' a later show to retry.
        Try
            If DictionaryAddIn.ManufactureOrderForm Is Nothing Then
                DictionaryAddIn.ManufactureOrderForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            End If
        Catch ex As Exception
        End Try
        ' The same setting key is used by every Shown handler; only the screen title passed to
        ' LookupValue2 differs per screen.
        Dim settingKey As String = StringTable.ReadString(779973)
        ' Because And is not short-circuiting, IsFormVisible is called even when the lookup does
        ' not match. A delayed extend is scheduled only when the setting equals the expected text
        ' and the panel is not visible.
        If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleSkipAm, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ManufactureOrderElastic) Then
            ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAm, DictionaryAddIn.ManufactureOrderElastic)
        End If
    End Sub

    ''' <summary>
    ''' Reloads with the same order and item keys as the load handler, so the panel follows record
    ''' changes without being shown again.
    ''' </summary>
    Public Shared Sub OnManufactureOrderRefresh(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.ManufactureOrderElastic, False, DictionaryAddIn.WoEntryWindow.ManufactureOrder.Value.ToString, DictionaryAddIn.WoEntryWindow.ItemNumber.Value.ToString, "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' SaveForm takes its keys one slot later than OpenSpecs: the first string is empty, and the
    ''' order and item follow.
    ''' </summary>
    Public Shared Sub OnManufactureOrderOpen(ByVal sender As Object, ByVal e As System.EventArgs)
        SaveForm(DictionaryAddIn.ManufactureOrderElastic, True, "", DictionaryAddIn.WoEntryWindow.ManufactureOrder.Value.ToString, DictionaryAddIn.WoEntryWindow.ItemNumber.Value.ToString, "", "", "", "")
    End Sub

    ''' <summary>
    ''' Nothing happens unless the environment variable equals the expected table string; the status
    ''' later written to the panel uses that same string.
    ''' </summary>
    Public Shared Sub OnManufactureOrderUpdate(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cmd As New SqlCommand
        Try
            ' EnsureConnected runs before AuxConnection is read, so the command is bound to the
            ' connection it prepares.
            If Environment.GetEnvironmentVariable(StringTable.ReadString(780919)) = StringTable.ReadString(780942) Then
                DictionaryAddIn.EnsureConnected(False)
                cmd.Connection = DictionaryAddIn.AuxConnection
                cmd.CommandType = CommandType.Text
                ' The command text joins fixed pieces with the order number and a property of
                ' sender read by name through CallByName. Each apostrophe in both values is
                ' doubled, so an order O'1 becomes O''1.
                cmd.CommandText = StringTable.ReadString(780967) & DictionaryAddIn.WoEntryWindow.ManufactureOrder.Value.ToString.Replace("'", "''") & StringTable.ReadString(781251) & CallByName(sender, StringTable.ReadString(111830), CallType.Get).ToString.Replace("'", "''") & StringTable.ReadString(121241)
                ' The command must run first; if it throws, the catch shows the error and skips the
                ' panel reload and the status text below. The affected-row count is not checked.
                Dim rowsUpdated As Integer = cmd.ExecuteNonQuery()
                ' Unlike the load and refresh handlers, this call passes True as the flag.
                OpenSpecs(DictionaryAddIn.ManufactureOrderElastic, True, DictionaryAddIn.WoEntryWindow.ManufactureOrder.Value.ToString, DictionaryAddIn.WoEntryWindow.ItemNumber.Value.ToString, "", "", "", "", "")
                ' As OpenSpecs leaves a panel that isn't open alone, the status is written only to an
                ' open one, so a saved update shows no error.
                If DictionaryAddIn.ManufactureOrderElastic IsNot Nothing Then DictionaryAddIn.ManufactureOrderElastic.lElasticStatus.Text = StringTable.ReadString(780942)
            End If
        Catch ex As Exception
            ' Any failure, from the connection, the property read or the command, is reported in a
            ' message box and not rethrown.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The skip flag is consumed on use: with it set, the first close clears it and returns,
    ''' leaving the panel open; the next close tears the panel down.
    ''' </summary>
    Public Shared Sub OnManufactureOrderClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipManufactureOrderClose Then
            DictionaryAddIn.SkipManufactureOrderClose = False
            Exit Sub
        End If
        ' Setting the field to Nothing after Close lets a later load build a fresh panel instead
        ' of reusing a closed one.
        If DictionaryAddIn.ManufactureOrderElastic IsNot Nothing Then
            DictionaryAddIn.ManufactureOrderElastic.Close()
            DictionaryAddIn.ManufactureOrderElastic = Nothing
        End If
        ' Reset even when no panel existed, so the Extended state never outlives the host form.
        DictionaryAddIn.ManufactureOrderExtended = False
    End Sub
#End Region

#Region "PaContract"
    ''' <summary>
    ''' The original and copy contract forms each use their own panel and window fields, so both can
    ''' be open at once without sharing state.
    ''' </summary>
    Public Shared Sub OnPaContractLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowElasticWindow(DictionaryAddIn.Choice56, DictionaryAddIn.PaContractElastic)
        OpenSpecs(DictionaryAddIn.PaContractElastic, False, DictionaryAddIn.PaContractWindow.PaContractId.Value.ToString, DictionaryAddIn.PaContractWindow.CustomerNumber.Value.ToString, "", "", "", "", "")
    End Sub

    Public Shared Sub OnPaContractCopyLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowElasticWindow(DictionaryAddIn.Choice57, DictionaryAddIn.PaContractCopyElastic)
        OpenSpecs(DictionaryAddIn.PaContractCopyElastic, False, DictionaryAddIn.PaContractCopyWindow.PaContractId.Value.ToString, DictionaryAddIn.PaContractCopyWindow.CustomerNumber.Value.ToString, "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' Follows the same skip, close and reset order as the manufacture order close, using only the
    ''' contract's own fields.
    ''' </summary>
    Public Shared Sub OnPaContractClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipPaContractClose Then
            DictionaryAddIn.SkipPaContractClose = False
            Exit Sub
        End If
        If DictionaryAddIn.PaContractElastic IsNot Nothing Then
            DictionaryAddIn.PaContractElastic.Close()
            DictionaryAddIn.PaContractElastic = Nothing
        End If
        DictionaryAddIn.PaContractExtended = False
    End Sub

    ''' <summary>
    ''' Clears only the copy's fields, leaving the original contract panel untouched.
    ''' </summary>
    Public Shared Sub OnPaContractCopyClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipPaContractCopyClose Then
            DictionaryAddIn.SkipPaContractCopyClose = False
            Exit Sub
        End If
        If DictionaryAddIn.PaContractCopyElastic IsNot Nothing Then
            DictionaryAddIn.PaContractCopyElastic.Close()
            DictionaryAddIn.PaContractCopyElastic = Nothing
        End If
        DictionaryAddIn.PaContractCopyExtended = False
    End Sub
#End Region

#Region "Item"
    ''' <summary>
    ''' As with the manufacture order, the item form reference is captured in OnItemShown, not here.
    ''' </summary>
    Public Shared Sub OnItemLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowElasticWindow(DictionaryAddIn.ScreenTitleSkipAn, DictionaryAddIn.ItemElastic)
        OpenSpecs(DictionaryAddIn.ItemElastic, False, DictionaryAddIn.ItemWindow.ItemNumber.Value.ToString, "", "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' Uses the ScreenTitleSkipAn title for both the setting lookup and the delayed extend,
    ''' matching the title given to ShowElasticWindow on load.
    ''' </summary>
    Public Shared Sub OnItemShown(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If DictionaryAddIn.ItemForm Is Nothing Then
                DictionaryAddIn.ItemForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            End If
        Catch ex As Exception
        End Try
        Dim settingKey As String = StringTable.ReadString(779973)
        If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleSkipAn, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ItemElastic) Then
            ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAn, DictionaryAddIn.ItemElastic)
        End If
    End Sub

    Public Shared Sub OnItemRefresh(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.ItemElastic, False, DictionaryAddIn.ItemWindow.ItemNumber.Value.ToString, "", "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' Closes only the item panel; the copy item panel has no close handler in this group.
    ''' </summary>
    Public Shared Sub OnItemClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.SkipItemClose Then
            DictionaryAddIn.SkipItemClose = False
            Exit Sub
        End If
        If DictionaryAddIn.ItemElastic IsNot Nothing Then
            DictionaryAddIn.ItemElastic.Close()
            DictionaryAddIn.ItemElastic = Nothing
        End If
        DictionaryAddIn.ItemExtended = False
    End Sub

    ''' <summary>
    ''' The copy item screen has its own title, panel and window, so the lookup and extend for it
    ''' are independent of the main item screen.
    ''' </summary>
    Public Shared Sub OnItemCopyLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowElasticWindow(DictionaryAddIn.ScreenTitleSkipAo, DictionaryAddIn.ItemCopyElastic)
        OpenSpecs(DictionaryAddIn.ItemCopyElastic, False, DictionaryAddIn.ItemCopyWindow.ItemNumber.Value.ToString, "", "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' Same capture-once and setting check as OnItemShown, applied to the copy item fields.
    ''' </summary>
    Public Shared Sub OnItemCopyShown(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If DictionaryAddIn.ItemCopyForm Is Nothing Then
                DictionaryAddIn.ItemCopyForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            End If
        Catch ex As Exception
        End Try
        Dim settingKey As String = StringTable.ReadString(779973)
        If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.ScreenTitleSkipAo, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ItemCopyElastic) Then
            ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAo, DictionaryAddIn.ItemCopyElastic)
        End If
    End Sub

    ''' <summary>
    ''' Reloads the copy panel from the copy window's item number, with the other six slots left
    ''' empty.
    ''' </summary>
    Public Shared Sub OnItemCopyRefresh(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.ItemCopyElastic, False, DictionaryAddIn.ItemCopyWindow.ItemNumber.Value.ToString, "", "", "", "", "", "")
    End Sub
#End Region

End Class
End Namespace
