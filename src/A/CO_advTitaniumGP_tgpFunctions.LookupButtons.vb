' Click handlers for lookup buttons placed on extended windows, each opening a Dynamics GP lookup
' window seeded with the text of a field on that window. Every handler splits the sender's Tag on
' colons: the first segment picks the extended form through
' CO_advTitaniumGP_tgpElasticWindows.CO_GetExtForm, and the next two name a container inside
' "frameFormFrame" and the text box within that container's first child control. Each handler sets
' a return flag and stores the full Tag in shared fields of CO_advTitaniumGP_TitaniumGP, opens the
' lookup window held there, fills its search fields and runs a validate script to refresh the
' results. Any failure along the way is caught and shown as an error message prefixed with
' CO_ERR_ClickLookup.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports Microsoft.Office.Interop

Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports DDConstants = Microsoft.Dexterity.Applications.DynamicsDictionary.Constants
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.CommonFunctionsLibrary
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.Constants
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.CustomerLookupForm
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.VendorLookupForm
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.TransactionLookupForm
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.NumberAndDateLookupForm
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.TransactionEntryForm
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.CustomerMaintenanceForm
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.UserDateMaintenanceForm
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.SopTrialBalance
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.SopProspectLookupForm
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.SopSalesDocumentLookupForm
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.Sop50040MultiCurrencyAmountsForm
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.SopEDocumentMaintenanceForm
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.SopDocAttachFilesForm
Imports Microsoft.Dexterity.Applications.RmDictionary.RmCustomerMaintenanceForm
Imports Microsoft.Dexterity.Applications.IvDictionary.IvMassPriceUpdateForm
Imports Microsoft.Dexterity.Applications.IvDictionary.IvWhereToLookFunctionForm
Imports Microsoft.Dexterity.Applications.GpDictionary.CurrencyTransactionAmountsSummaryForm
Imports Microsoft.Dexterity.Applications.GpDictionary.UndistributedMulticurrencyFunctionForm
Imports Microsoft.Dexterity.Applications.GpDictionary.UoMMaintenanceForm
Imports Microsoft.Dexterity.Applications.GpDictionary.ZoomInformationWindowForm
Imports Microsoft.Dexterity.Applications.DynamicsDictionary.SopQuickInvoiceEntryForm
Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions
    ''' <summary>
    ''' The Tag needs at least four colon-separated segments here, because the fourth is passed to
    ''' the lookup's Initialize procedure; a Tag such as "F:P:T" has only three, so the fourth index
    ''' throws, the catch block runs, and the lookup never opens.
    ''' </summary>
    Public Shared Sub CO_CustomerLookup_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim extForm As Microsoft.Dexterity.Shell.DexUIForm
            Dim lookupText As String
            Dim tagParts(1000) As String

            ' Split returns a new array sized to the number of segments and replaces the 1001-slot
            ' array declared above, so the declared bound has no effect.
            tagParts = sender.Tag.Split(":")
            extForm = CO_advTitaniumGP_tgpElasticWindows.CO_GetExtForm(tagParts(0))
            ' Turning off TopMost lets the lookup window come up above the extended form instead
            ' of behind it.
            extForm.TopMost = False
            Dim fieldBox As TextBox
            ' The lookup is started from the extended window's own state. If any named control is
            ' absent, Controls(name) returns Nothing, and the next step throws
            ' NullReferenceException. A control that is not a TextBox fails the assignment. In
            ' both cases the catch block handles the error.
            fieldBox = extForm.Controls("frameFormFrame").Controls(tagParts(1)).Controls(0).Controls(tagParts(2))
            lookupText = fieldBox.Text
            ' The flag and the stored Tag record which extended field started this lookup. Here
            ' the Tag is stored after Open; the vendor, prospect and fixed asset handlers store it
            ' before Open.
            CO_advTitaniumGP_TitaniumGP.CO_ReturnToCustomerLookup = True
            CO_advTitaniumGP_TitaniumGP.CO_CustomerLookupForm.Open()
            CO_advTitaniumGP_TitaniumGP.CO_CustomerLookupTag = sender.Tag
            ' Initialize receives the field text and the fourth Tag segment, with the remaining
            ' arguments fixed at 1, 1 and empty strings.
            CO_advTitaniumGP_TitaniumGP.CO_CustomerLookupForm.Procedures.Initialize.Invoke(1, 1, lookupText, "", tagParts(3), "", "", "")

        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show(CO_ERR_ClickLookup + ex.Message, "Customer Lookup", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Shared Sub CO_ItemLookup_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim extForm As Microsoft.Dexterity.Shell.DexUIForm
            Dim lookupText As String
            Dim tagParts(1000) As String

            tagParts = sender.Tag.Split(":")
            extForm = CO_advTitaniumGP_tgpElasticWindows.CO_GetExtForm(tagParts(0))
            extForm.TopMost = False
            Dim fieldBox As TextBox
            fieldBox = extForm.Controls("frameFormFrame").Controls(tagParts(1)).Controls(0).Controls(tagParts(2))
            lookupText = fieldBox.Text
            CO_advTitaniumGP_TitaniumGP.CO_ReturnToItemLookup = True
            CO_advTitaniumGP_TitaniumGP.CO_ItemLookupForm.Open()
            CO_advTitaniumGP_TitaniumGP.CO_ItemLookupTag = sender.Tag

            ' Sort is forced to 1, so only Case 1 of the Select below runs, writing the text into
            ' ItemNumber. The other cases would only be reached if this assignment were changed.
            CO_advTitaniumGP_TitaniumGP.CO_ItemLookupForm.IvItemNumberLookup.SortByIvItems.Value = 1
            Select Case CO_advTitaniumGP_TitaniumGP.CO_ItemLookupForm.IvItemNumberLookup.SortByIvItems.Value

                Case 1
                    CO_advTitaniumGP_TitaniumGP.CO_ItemLookupForm.IvItemNumberLookup.ItemNumber.Value = lookupText
                Case 2
                    CO_advTitaniumGP_TitaniumGP.CO_ItemLookupForm.IvItemNumberLookup.ItemDescription.Value = lookupText
                Case 3
                    CO_advTitaniumGP_TitaniumGP.CO_ItemLookupForm.IvItemNumberLookup.ItemClassCode.Value = lookupText
                Case 4
                    CO_advTitaniumGP_TitaniumGP.CO_ItemLookupForm.IvItemNumberLookup.ItemShortName.Value = lookupText
            End Select
            ' Running the Redisplay button's validate script refreshes the item list with the new
            ' search value, as if the user had clicked it.
            CO_advTitaniumGP_TitaniumGP.CO_ItemLookupForm.IvItemNumberLookup.RedisplayButton.RunValidate()
        Catch ex As Exception
            MessageBox.Show(CO_ERR_ClickLookup + ex.Message, "Item Lookup", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Public Shared Sub CO_VendorLookup_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim extForm As Microsoft.Dexterity.Shell.DexUIForm
            Dim tagParts(1000) As String
            Dim lookupText As String

            tagParts = sender.Tag.Split(":")
            extForm = CO_advTitaniumGP_tgpElasticWindows.CO_GetExtForm(tagParts(0))
            extForm.TopMost = False
            Dim fieldBox As TextBox
            fieldBox = extForm.Controls("frameFormFrame").Controls(tagParts(1)).Controls(0).Controls(tagParts(2))
            lookupText = fieldBox.Text
            CO_advTitaniumGP_TitaniumGP.CO_ReturnToVendorLookup = True
            CO_advTitaniumGP_TitaniumGP.CO_VendorLookupTag = sender.Tag
            CO_advTitaniumGP_TitaniumGP.CO_VendorLookupForm.Open()
            ' The vendor ID filter gets the field text, and the name, class and user-defined
            ' filters are cleared. This keeps values left from an earlier lookup from narrowing
            ' the results.
            CO_advTitaniumGP_TitaniumGP.CO_VendorLookupForm.VendorLookup.VendorId.Value = lookupText
            CO_advTitaniumGP_TitaniumGP.CO_VendorLookupForm.VendorLookup.VendorName.Value = ""
            CO_advTitaniumGP_TitaniumGP.CO_VendorLookupForm.VendorLookup.VendorClassId.Value = ""
            CO_advTitaniumGP_TitaniumGP.CO_VendorLookupForm.VendorLookup.UserDefined1.Value = ""
            CO_advTitaniumGP_TitaniumGP.CO_VendorLookupForm.VendorLookup.VendorSortBy.Value = 0
            ' After sort-by is set to 0, its validate script is run so the window re-sorts and
            ' redisplays using the filters just set.
            CO_advTitaniumGP_TitaniumGP.CO_VendorLookupForm.VendorLookup.VendorSortBy.RunValidate()
        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show(CO_ERR_ClickLookup + ex.Message, "Vendor Lookup", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Shared Sub CO_ProspectLookup_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim extForm As Microsoft.Dexterity.Shell.DexUIForm
            Dim lookupText As String
            Dim tagParts(1000) As String
            ' The Tag is parsed the same way as in the other handlers, but only the first three
            ' segments are used, so a three-segment Tag is enough.
            tagParts = sender.Tag.Split(":")
            extForm = CO_advTitaniumGP_tgpElasticWindows.CO_GetExtForm(tagParts(0))
            extForm.TopMost = False
            Dim fieldBox As TextBox
            fieldBox = extForm.Controls("frameFormFrame").Controls(tagParts(1)).Controls(0).Controls(tagParts(2))
            lookupText = fieldBox.Text
            CO_advTitaniumGP_TitaniumGP.CO_ReturnToProspectLookup = True
            CO_advTitaniumGP_TitaniumGP.CO_ProspectLookupTag = sender.Tag
            CO_advTitaniumGP_TitaniumGP.CO_ProspectLookupForm.Open()
            ' The prospect ID search field takes the field text, and no other filters are cleared
            ' before the Redisplay validate script runs.
            CO_advTitaniumGP_TitaniumGP.CO_ProspectLookupForm.SopProspectLookup.ProspectId.Value = lookupText
            CO_advTitaniumGP_TitaniumGP.CO_ProspectLookupForm.SopProspectLookup.RedisplayButton.RunValidate()

        Catch ex As Exception
            ' Unlike the other handlers, errors here go through CO_advMessage rather than
            ' MessageBox.Show directly.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_ERR_ClickLookup + ex.Message, "Prospect Lookup", MessageBoxButtons.OK, MessageBoxIcon.Error, "", Nothing, CO_msgBlank)
        End Try
    End Sub


    Public Shared Sub CO_FixedAssetLookup_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The form is held as a plain WinForms Form instead of DexUIForm. Only TopMost and
            ' Controls are used, and both come from Form.
            Dim extForm As Form
            Dim lookupText As String
            Dim tagParts(1000) As String
            tagParts = sender.Tag.Split(":")
            extForm = CO_advTitaniumGP_tgpElasticWindows.CO_GetExtForm(tagParts(0))
            extForm.TopMost = False
            Dim fieldBox As TextBox
            fieldBox = extForm.Controls("frameFormFrame").Controls(tagParts(1)).Controls(0).Controls(tagParts(2))
            lookupText = fieldBox.Text
            CO_advTitaniumGP_TitaniumGP.CO_ReturnToFixedAssetLookup = True
            CO_advTitaniumGP_TitaniumGP.CO_FixedAssetLookupTag = sender.Tag
            CO_advTitaniumGP_TitaniumGP.CO_FixedAssetLookupForm.Open()
            ' As with the vendor lookup, the asset ID gets the field text, the description filter
            ' is cleared, and sort-by is set to 0. Its validate script then runs to refresh the
            ' list.
            CO_advTitaniumGP_TitaniumGP.CO_FixedAssetLookupForm.FaGeneralLookup.AssetId.Value = lookupText
            CO_advTitaniumGP_TitaniumGP.CO_FixedAssetLookupForm.FaGeneralLookup.AssetDescription.Value = ""
            CO_advTitaniumGP_TitaniumGP.CO_FixedAssetLookupForm.FaGeneralLookup.SortBy.Value = 0
            CO_advTitaniumGP_TitaniumGP.CO_FixedAssetLookupForm.FaGeneralLookup.SortBy.RunValidate()
        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show(CO_ERR_ClickLookup + ex.Message, "Fixed Asset Lookup", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
