' Handlers that run before the original click processing of lookup Select buttons, returning the
' chosen key to the window that opened the lookup. Each record handler checks a shared return
' flag. If it is set, the handler reads the key from the lookup's scroll and splits a shared tag
' on "*" into a form key, a container name, a text box name and, for vendor and prospect, a fourth
' part. It then clears the tag and flag, finds the extended form and writes the key into that text
' box. Class handlers write into next-number dialogs, and document and voucher handlers record the
' last document used.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Imports Dynamics = Microsoft.Dexterity.Applications

Imports System.Web.Services

Imports GPConnNet
Imports System.Windows.Forms
Imports System.Drawing


Namespace A

Partial Public Class CO_advTitaniumGP_tgpFunctions


#Region " CustomerSelect "
  ''' <summary>
  ''' Returns the selected customer number to an extended form. Unlike the other record handlers,
  ''' all of its work sits inside a Try, so a bad tag or a missing control is reported in a message
  ''' box instead of being thrown to the caller.
  ''' </summary>
  Public Shared Sub CO_CustomerSelectButton_ClickBeforeOriginal(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim CO_oTextBox As TextBox
    Dim CO_oForm As Microsoft.Dexterity.Shell.DexUIForm

    Dim CO_sKeyValue As String
    Dim CO_sKeys() As String

    If CO_advTitaniumGP_TitaniumGP.CO_ReturnToCustomerLookup Then
      Try
        ' Taken from the lookup form held in shared state, not from a SmartList form as the other
        ' record handlers do.
        CO_sKeyValue = CO_advTitaniumGP_TitaniumGP.CO_CustomerLookupForm.CustomerLookup.CustomerLookupScroll.CustomerNumber.Value
        ReDim CO_sKeys(500)
        ' The tag is "form key*container*text box". For example, "F1*pnlA*txtCust" gives "F1",
        ' "pnlA" and "txtCust" at indexes 0 to 2. An empty tag splits into one empty element, so
        ' index 1 throws and the catch below handles it.
        CO_sKeys = CO_advTitaniumGP_TitaniumGP.CO_CustomerLookupTag.Split(CChar("*"))
        CO_advTitaniumGP_TitaniumGP.CO_CustomerLookupTag = ""

        CO_oForm = CO_advTitaniumGP_tgpElasticWindows.CO_GetExtForm(CO_sKeys(0))
        ' The path goes from the panel named panelAlternateRow, to the child named by the second
        ' part, to that child's first control, and then to the text box named by the third part. A
        ' missing name returns Nothing, and the next .Controls call throws.
        CO_oTextBox = CO_oForm.Controls("panelAlternateRow").Controls(CO_sKeys(1)).Controls(0).Controls(CO_sKeys(2))
        CO_oTextBox.Text = CO_sKeyValue

        ' The flag is cleared here after the text box is written. If any step throws, the handler
        ' below clears it as well, since the tag is already empty.
        CO_advTitaniumGP_TitaniumGP.CO_ReturnToCustomerLookup = (0 <> 0)

      Catch ex As Exception
        ' Clears the return flag and reports the error. The OK case does nothing, so control
        ' returns to the lookup's normal processing.
        CO_advTitaniumGP_TitaniumGP.CO_ReturnToCustomerLookup = (0 <> 0)
        Select Case MessageBox.Show("Specific problem during selection: " & ex.Message, "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error)
          Case Windows.Forms.DialogResult.OK

        End Select
      End Try
    End If
  End Sub
  ''' <summary>
  ''' Runs on every click, with no flag check. It stores the trimmed document number so later code
  ''' can read it from CO_LastDocumentUsed.
  ''' </summary>
  Public Shared Sub CO_IVDocumentSelectButton_ClickBeforeOriginal(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim CO_oForm As Dynamics.SmartListDictionary.IvDocumentLookupForm

    CO_oForm = Dynamics.SmartList.Forms.IvDocumentLookup
    CO_advTitaniumGP_TitaniumGP.CO_LastDocumentUsed = CO_oForm.IvDocumentLookup.IvDocumentScroll.IvDocumentNumber.Value.ToString.Trim
  End Sub
  ''' <summary>
  ''' Returns the selected item number to the text box named in the item tag. There is no Try, so a
  ''' short tag or a missing control throws out of the handler.
  ''' </summary>
  Public Shared Sub CO_ItemSelectButton_ClickBeforeOriginal(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim CO_oTextBox As TextBox
    Dim CO_oForm As Microsoft.Dexterity.Shell.DexUIForm

    Dim CO_oItemLookupForm As Dynamics.SmartListDictionary.IvItemNumberLookupForm
    Dim CO_sKeyValue As String
    Dim CO_sKeys() As String

    If CO_advTitaniumGP_TitaniumGP.CO_ReturnToItemLookup Then
      CO_oItemLookupForm = Dynamics.SmartList.Forms.IvItemNumberLookup
      CO_sKeyValue = CO_oItemLookupForm.IvItemNumberLookup.IvItemNumberScroll.ItemNumber
      ReDim CO_sKeys(500)
      CO_sKeys = CO_advTitaniumGP_TitaniumGP.CO_ItemLookupTag.Split(CChar("*"))
      CO_advTitaniumGP_TitaniumGP.CO_ItemLookupTag = ""
      ' The tag and flag are cleared before the form lookup. If the lookup or the write then
      ' throws, the next Select click is not treated as a return.
      CO_advTitaniumGP_TitaniumGP.CO_ReturnToItemLookup = (0 <> 0)

      CO_oForm = CO_advTitaniumGP_tgpElasticWindows.CO_GetExtForm(CO_sKeys(0))
      CO_oTextBox = CO_oForm.Controls("panelAlternateRow").Controls(CO_sKeys(1)).Controls(0).Controls(CO_sKeys(2))
      CO_oTextBox.Text = CO_sKeyValue
    End If
  End Sub

  ''' <summary>
  ''' Works like the item handler and then reloads default values on the form. For that step the
  ''' vendor tag needs a fourth "*" part. A three-part tag writes the text box and then throws when
  ''' it reads CO_sKeys(3).
  ''' </summary>
  Public Shared Sub CO_VendorSelectButton_ClickBeforeOriginal(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim CO_oTextBox As TextBox
    Dim CO_oForm As Microsoft.Dexterity.Shell.DexUIForm
    Dim CO_sKeys() As String

    Dim CO_oVendorLookupForm As Dynamics.SmartListDictionary.VendorLookupForm
    Dim CO_sKeyValue As String

    If CO_advTitaniumGP_TitaniumGP.CO_ReturnToVendorLookup Then

      CO_oVendorLookupForm = Dynamics.SmartList.Forms.VendorLookup
      CO_sKeyValue = CO_oVendorLookupForm.VendorLookup.VendorLookupScroll.VendorId

      ReDim CO_sKeys(500)
      CO_sKeys = CO_advTitaniumGP_TitaniumGP.CO_VendorLookupTag.Split(CChar("*"))
      CO_advTitaniumGP_TitaniumGP.CO_VendorLookupTag = ""
      CO_advTitaniumGP_TitaniumGP.CO_ReturnToVendorLookup = (0 <> 0)

      CO_oForm = CO_advTitaniumGP_tgpElasticWindows.CO_GetExtForm(CO_sKeys(0))
      CO_oTextBox = CO_oForm.Controls("panelAlternateRow").Controls(CO_sKeys(1)).Controls(0).Controls(CO_sKeys(2))
      CO_oTextBox.Text = CO_sKeyValue

      ' The form is cast to the elastic form type that CO_DisplayRecord_GetAllDefaultValues
      ' expects. The fourth tag part is passed on unchanged.
      CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord_GetAllDefaultValues(CType(CO_oForm, CO_advTitaniumGP_frmElastic), CO_sKeys(3))
    End If
  End Sub
  ''' <summary>
  ''' Declares the form as the elastic type so that its key properties can be read. With Option
  ''' Strict Off, the result of CO_GetExtForm is converted implicitly at the assignment.
  ''' </summary>
  Public Shared Sub CO_ProspectSelectButton_ClickBeforeOriginal(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim CO_oTextBox As TextBox
    Dim CO_oForm As CO_advTitaniumGP_frmElastic
    Dim CO_sKeyValue As String
    Dim CO_oProspectLookupForm As Dynamics.SmartListDictionary.SopProspectLookupForm
    Dim CO_sKeys() As String

    If CO_advTitaniumGP_TitaniumGP.CO_ReturnToProspectLookup Then
      CO_oProspectLookupForm = Dynamics.SmartList.Forms.SopProspectLookup
      CO_sKeyValue = CO_oProspectLookupForm.SopProspectLookup.SopProspectLookupScroll.ProspectId
      ReDim CO_sKeys(500)
      CO_sKeys = CO_advTitaniumGP_TitaniumGP.CO_ProspectLookupTag.Split(CChar("*"))
      CO_advTitaniumGP_TitaniumGP.CO_ProspectLookupTag = ""
      CO_advTitaniumGP_TitaniumGP.CO_ReturnToProspectLookup = (0 <> 0)

      CO_oForm = CO_advTitaniumGP_tgpElasticWindows.CO_GetExtForm(CO_sKeys(0))
      CO_oTextBox = CO_oForm.Controls("panelAlternateRow").Controls(CO_sKeys(1)).Controls(0).Controls(CO_sKeys(2))
      CO_oTextBox.Text = CO_sKeyValue

      ' The record is first updated with the form's six current keys, which now include the
      ' prospect ID just written. Default values are then reloaded using the fourth tag part.
      CO_advTitaniumGP_tgpElasticWindows.CO_UpdateRecord(CO_oForm, CO_oForm.CO_Key1, CO_oForm.CO_Key2, CO_oForm.CO_Key3, CO_oForm.CO_Key4, CO_oForm.CO_Key5, CO_oForm.CO_Key6)
      CO_advTitaniumGP_tgpElasticWindows.CO_DisplayRecord_GetAllDefaultValues(CO_oForm, CO_sKeys(3))
    End If
  End Sub
  ''' <summary>
  ''' Like the document handler, this runs on every click. It copies the voucher number from the
  ''' shared voucher lookup form without trimming it.
  ''' </summary>
  Public Shared Sub CO_VoucherSelectButton_ClickBeforeOriginal(ByVal sender As Object, ByVal e As System.EventArgs)
    CO_advTitaniumGP_TitaniumGP.CO_LastDocumentUsed = CO_advTitaniumGP_TitaniumGP.CO_VoucherLookupForm.VoucherLookup.VoucherLookupScroll.VoucherNumberWork.Value
  End Sub
  ''' <summary>
  ''' Returns the selected asset ID in the same way as the item handler. The form is typed only as a
  ''' Windows Forms Form because just its Controls collection is used.
  ''' </summary>
  Public Shared Sub CO_FixedAssetSelectButton_ClickBeforeOriginal(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim CO_oTextBox As TextBox
    Dim CO_oForm As Windows.Forms.Form
    Dim CO_sKeyValue As String
    Dim CO_oFaGeneralLookupForm As Dynamics.FixedAssetsDictionary.FaGeneralLookupForm
    Dim CO_sKeys() As String

    If CO_advTitaniumGP_TitaniumGP.CO_ReturnToFixedAssetLookup Then
      CO_oFaGeneralLookupForm = Dynamics.FixedAssets.Forms.FaGeneralLookup
      CO_sKeyValue = CO_oFaGeneralLookupForm.FaGeneralLookup.FaGeneralLookupScroll.AssetId
      ReDim CO_sKeys(500)
      CO_sKeys = CO_advTitaniumGP_TitaniumGP.CO_FixedAssetLookupTag.Split(CChar("*"))
      CO_advTitaniumGP_TitaniumGP.CO_FixedAssetLookupTag = ""
      CO_advTitaniumGP_TitaniumGP.CO_ReturnToFixedAssetLookup = (0 <> 0)

      CO_oForm = CO_advTitaniumGP_tgpElasticWindows.CO_GetExtForm(CO_sKeys(0))
      CO_oTextBox = CO_oForm.Controls("panelAlternateRow").Controls(CO_sKeys(1)).Controls(0).Controls(CO_sKeys(2))
      CO_oTextBox.Text = CO_sKeyValue
    End If
  End Sub
  ''' <summary>
  ''' Returns the selected location code to the text box named in the site tag. The flag and tag are
  ''' cleared before the form lookup.
  ''' </summary>
  Public Shared Sub CO_SiteSelectButton_ClickBeforeOriginal(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim CO_oTextBox As TextBox
    Dim CO_oForm As Microsoft.Dexterity.Shell.DexUIForm
    Dim CO_sKeyValue As String
    Dim CO_oIvLocationLookupForm As Dynamics.SmartListDictionary.IvLocationLookupForm
    Dim CO_sKeys() As String

    If CO_advTitaniumGP_TitaniumGP.CO_ReturnToSiteLookup Then
      CO_oIvLocationLookupForm = Dynamics.SmartList.Forms.IvLocationLookup
      CO_sKeyValue = CO_oIvLocationLookupForm.IvLocationLookup.LocationLookupScroll.LocationCode
      ReDim CO_sKeys(500)
      CO_sKeys = CO_advTitaniumGP_TitaniumGP.CO_SiteLookupTag.Split(CChar("*"))
      CO_advTitaniumGP_TitaniumGP.CO_SiteLookupTag = ""
      CO_advTitaniumGP_TitaniumGP.CO_ReturnToSiteLookup = (0 <> 0)

      CO_oForm = CO_advTitaniumGP_tgpElasticWindows.CO_GetExtForm(CO_sKeys(0))
      CO_oTextBox = CO_oForm.Controls("panelAlternateRow").Controls(CO_sKeys(1)).Controls(0).Controls(CO_sKeys(2))
      CO_oTextBox.Text = CO_sKeyValue
    End If
  End Sub

  ''' <summary>
  ''' Unlike the record handlers, this needs no tag. The target is always the class box of the
  ''' customer next-number dialog.
  ''' </summary>
  Public Shared Sub CO_CustomerClassSelectButton_ClickBeforeOriginal(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim CO_sKeyValue As String
    Dim CO_lException As System.Exception

    If CO_advTitaniumGP_TitaniumGP.CO_ReturnToCustomerClassLookup Then
      Try


        ' The chosen class goes straight into the next-number dialog held in CO_fNextCustID. If
        ' that dialog or its class box is Nothing, the exception is caught and shown, and the flag
        ' is cleared.
        CO_sKeyValue = CO_advTitaniumGP_TitaniumGP.CO_CustomerClassLookupForm.ClassLookup.ClassLookupScroll.ClassId.Value
        CO_advTitaniumGP_TitaniumGP.CO_fNextCustID.CO_tClass.Text = CO_sKeyValue

        CO_advTitaniumGP_TitaniumGP.CO_ReturnToCustomerClassLookup = (0 <> 0)

      Catch CO_lException
        CO_advTitaniumGP_TitaniumGP.CO_ReturnToCustomerClassLookup = (0 <> 0)
        MessageBox.Show("Specific problem during selection: " & CO_lException.Message, "Problem Selecting Class", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
    End If
  End Sub

  ''' <summary>
  ''' Copies the selected employee class into the employee next-number dialog's class box. The flag
  ''' is cleared on success and in the catch, so the flag is always left False.
  ''' </summary>
  Public Shared Sub CO_EmployeeClassSelectButton_ClickBeforeOriginal(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim CO_sKeyValue As String
    Dim CO_lException As System.Exception

    If CO_advTitaniumGP_TitaniumGP.CO_ReturnToEmployeeClassLookup Then
      Try


        CO_sKeyValue = CO_advTitaniumGP_TitaniumGP.CO_EmployeeClassLookupForm.EmployeeClassLookup.EmployeeClassLookupScroll.EmployeeClass.Value
        CO_advTitaniumGP_TitaniumGP.CO_fNextEmplID.CO_tClass.Text = CO_sKeyValue

        CO_advTitaniumGP_TitaniumGP.CO_ReturnToEmployeeClassLookup = (0 <> 0)

      Catch CO_lException
        CO_advTitaniumGP_TitaniumGP.CO_ReturnToEmployeeClassLookup = (0 <> 0)
        MessageBox.Show("Specific problem during selection: " & CO_lException.Message, "Problem Selecting Class", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
    End If
  End Sub

  ''' <summary>
  ''' Copies the selected vendor class into the vendor next-number dialog. Any failure, including a
  ''' dialog that is Nothing, is shown in a message box instead of being thrown.
  ''' </summary>
  Public Shared Sub CO_VendorClassSelectButton_ClickBeforeOriginal(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim CO_sKeyValue As String
    Dim CO_lException As System.Exception

    If CO_advTitaniumGP_TitaniumGP.CO_ReturnToVendorClassLookup Then
      Try


        CO_sKeyValue = CO_advTitaniumGP_TitaniumGP.CO_VendorClassLookupForm.VendorClassLookup.VendorClassLookupScroll.VendorClassId.Value
        CO_advTitaniumGP_TitaniumGP.CO_fNextVendID.CO_tClass.Text = CO_sKeyValue

        CO_advTitaniumGP_TitaniumGP.CO_ReturnToVendorClassLookup = (0 <> 0)

      Catch CO_lException
        CO_advTitaniumGP_TitaniumGP.CO_ReturnToVendorClassLookup = (0 <> 0)
        MessageBox.Show("Specific problem during selection: " & CO_lException.Message, "Problem Selecting Class", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
    End If
  End Sub

  ''' <summary>
  ''' Copies the selected item class into the item next-number dialog. On error the flag is cleared
  ''' and the message is shown, and the OK branch takes no further action.
  ''' </summary>
  Public Shared Sub CO_ItemClassSelectButton_ClickBeforeOriginal(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim CO_sKeyValue As String
    Dim CO_lException As System.Exception

    If CO_advTitaniumGP_TitaniumGP.CO_ReturnToItemClassLookup Then
      Try
        CO_sKeyValue = CO_advTitaniumGP_TitaniumGP.CO_ItemClassLookupForm.IvItemClassLookup.ItemClassScroll.ItemClassCode.Value
        CO_advTitaniumGP_TitaniumGP.CO_fNextItemID.CO_tClass.Text = CO_sKeyValue
        CO_advTitaniumGP_TitaniumGP.CO_ReturnToItemClassLookup = (0 <> 0)
      Catch CO_lException
        CO_advTitaniumGP_TitaniumGP.CO_ReturnToItemClassLookup = (0 <> 0)
        Select Case MessageBox.Show("Specific problem during selection: " & CO_lException.Message, "Problem Selecting Class", MessageBoxButtons.OK, MessageBoxIcon.Error)
          Case Windows.Forms.DialogResult.OK

        End Select
      End Try
    End If
  End Sub
#End Region

End Class
End Namespace
