' Shared event handlers for host windows, using the Dexterity Bridge event argument types. Save
' handlers write the matching extension form's record, keyed by IDs read from the host window, and
' then clear that form. BeforeDialog handlers set a per-window cancel-close flag to False and, if
' the extension form is extended, turn off its TopMost. AfterDialog handlers set that flag from
' the dialog's message text and the user's answer. The flags are shared fields on
' CO_advTitaniumGP_TitaniumGP, so whichever handler runs last for a window decides the stored
' value.
Imports System.Windows.Forms
Imports System.Drawing
Imports A.advTitaniumGPShared

Namespace A
    Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "Vendor"
        ''' <summary>
        ''' Runs on the vendor window's save and writes the vendor extension form's record keyed
        ''' only by vendor ID, with the other key slots passed as empty strings. The form is cleared
        ''' only after CO_UpdateRecord returns, so a failed update leaves the entered values in
        ''' place.
        ''' </summary>
        Public Shared Sub CO_tnVendor_Save(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                ' sender is typed Object, so LoadType is resolved by late binding at run time; a
                ' sender without that member raises an exception, which goes to the Catch block.
                If sender.LoadType = False Then
                    Dim Temp As Object
                    Temp = CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtVendor, CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.VendorId.Value.ToString, "", "", "", "", "")
                    CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtVendor)
                End If
            Catch ex As Exception
                ' The exception is first passed to CO_HandleException, and the bare Throw then
                ' rethrows it with its original stack trace, so the caller still sees the failure.
                ' Every handler below uses this same pattern.
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub
#End Region

#Region "Vendor Address"

        ''' <summary>
        ''' Same flow as the vendor save, but the record key has two parts: the vendor ID from the
        ''' vendor window and the address code from the address window. Both are read when the save
        ''' fires, so the two windows must be showing the same vendor's data.
        ''' </summary>
        Public Shared Sub CO_tnVendAddr_Save(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If sender.LoadType = False Then
                    Dim Temp As Object
                    ' The address code goes in the second key slot, while the vendor save left
                    ' that slot empty; the remaining four slots are empty.
                    Temp = CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr, CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.VendorId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.AddressCode.Value.ToString, "", "", "", "")
                    CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr)
                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub

#End Region

#Region "Company"

        Public Shared Sub CO_tnCompany_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
            Try
                ' And does not short-circuit, so both tests always run, and a Nothing message
                ' would throw inside the Try. Contains is ordinal and case-sensitive, so "Words"
                ' does not match. The flag becomes False only for a message that contains "words"
                ' and a Yes answer. A "words" message answered No, or any other message answered
                ' Yes, sets it to True.
                If (e.Message.Contains("words") And e.Response = vbYes) Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Company = False
                Else
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Company = True
                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub
#End Region

#Region "Entities"

#Region "Activities"
        Public Shared Sub CO_tnActMaint_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
            Try
                ' The flag is reset before the extension check, so it is already False even if
                ' CO_IsWindowExtended throws.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ActMaint = False
                If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtActMaint) Then
                    ' TopMost is turned off so the host's modal dialog can appear above the
                    ' extension form. Nothing in this file sets it back to True.
                    CO_advTitaniumGP_TitaniumGP.CO_fExtActMaint.TopMost = False

                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub

        Public Shared Sub CO_tnActMaint_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
            Try
                ' Same rule as the company handler, but it writes the activity window's own flag;
                ' each window's after-dialog handler updates only its own flag.
                If (e.Message.Contains("words") And e.Response = vbYes) Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ActMaint = False
                Else
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ActMaint = True
                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub

#End Region

#Region "GLAccounts"
        Public Shared Sub CO_tnGLSegment_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
            Try
                ' This handler follows the activity pattern: reset the GL segment flag, then drop
                ' TopMost on its extension form so the dialog can appear above it.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_GLSegment = False
                If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtGLSegment) Then
                    CO_advTitaniumGP_TitaniumGP.CO_fExtGLSegment.TopMost = False

                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub

        Public Shared Sub CO_tnGLSegment_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
            Try
                ' Yes on a "words" message gives False. Every other message and answer pair gives
                ' True, and that True stays until the next BeforeDialog resets it.
                If (e.Message.Contains("words") And e.Response = vbYes) Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_GLSegment = False
                Else
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_GLSegment = True
                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub


#End Region

#Region "Journal Entry"

        Public Shared Sub CO_tnJEWindow_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
            Try
                ' The journal entry window uses the extension form CO_fExtJEntry together with the
                ' flag CO_CancelWindowClose_JE.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_JE = False
                If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry) Then
                    CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry.TopMost = False

                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub

        Public Shared Sub CO_tnJEWindow_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
            Try
                ' The same decision is applied here to the journal entry flag.
                If (e.Message.Contains("words") And e.Response = vbYes) Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_JE = False
                Else
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_JE = True
                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub
#End Region

#Region "Customer"

        ''' <summary>
        ''' This handler makes two independent checks. A confirmed message containing "delete"
        ''' removes the customer's extension record. The close flag is then set by the usual "words"
        ''' rule, so a message containing both words does both things.
        ''' </summary>
        Public Shared Sub CO_tnCustomer_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
            Try
                Dim AccountRcrd As Object
                ' The extension record is deleted only when the answer is Yes. Any other answer
                ' leaves it in place.
                If (e.Message.Contains("delete") And e.Response = vbYes) Then
                    ' The customer number is read from the customer window when the dialog is
                    ' answered. It fills the key slot after the False flag and the leading empty
                    ' string.
                    AccountRcrd = CO_DeleteRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer, False, "", CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.CustomerNumber.Value.ToString, "", "", "", "", "")
                End If
                ' A "delete" message without "words" ends up setting the flag to True, even after
                ' a Yes.
                If (e.Message.Contains("words") And e.Response = vbYes) Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Customer = False
                Else
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_Customer = True
                End If

            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub

        Public Shared Sub CO_tnCustomer_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
            Try

            Catch ex As Exception
                ' Any exception is reported and then rethrown, as in the other handlers.
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub
#End Region

#Region "Customer Inquiry"
        Public Shared Sub CO_tnCustomerInquiry_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
            Try
                ' The customer inquiry flag follows the shared rule: False only for "words" with
                ' Yes.
                If (e.Message.Contains("words") And e.Response = vbYes) Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_CustomerInquiry = False
                Else
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_CustomerInquiry = True
                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub

        Public Shared Sub CO_tnCustomerInquiry_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
            Try

                ' The customer inquiry flag is reset here, before the extension check runs.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_CustomerInquiry = False
                If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry) Then
                    CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry.TopMost = False

                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub
#End Region

#Region "Item Inquiry"
        Public Shared Sub CO_tnItemInquiry_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
            Try
                ' The item inquiry flag follows the shared rule as well.
                If (e.Message.Contains("words") And e.Response = vbYes) Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemInquiry = False
                Else
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemInquiry = True
                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub

        Public Shared Sub CO_tnItemInquiry_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
            Try
                ' The reset and TopMost change apply to the item inquiry extension form.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_ItemInquiry = False
                If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtItemInquiry) Then
                    CO_advTitaniumGP_TitaniumGP.CO_fExtItemInquiry.TopMost = False

                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub
#End Region

#Region "Vendor Inquiry"
        Public Shared Sub CO_tnVendorInquiry_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
            Try
                ' The vendor inquiry flag follows the shared rule.
                If (e.Message.Contains("words") And e.Response = vbYes) Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_VendorInquiry = False
                Else
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_VendorInquiry = True
                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub

        Public Shared Sub CO_tnVendorInquiry_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
            Try
                ' The vendor inquiry flag is reset and its extension form is lowered if extended.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_VendorInquiry = False
                If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry) Then
                    CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry.TopMost = False

                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub
#End Region

#Region "Employee Inquiry"
        Public Shared Sub CO_tnEmployeeInquiry_AfterDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
            Try
                ' The employee inquiry flag is the last window handled with the shared rule.
                If (e.Message.Contains("words") And e.Response = vbYes) Then
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_EmployeeInquiry = False
                Else
                    CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_EmployeeInquiry = True
                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub

        Public Shared Sub CO_tnEmployeeInquiry_BeforeDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
            Try
                ' This reset works like the other inquiry windows. TopMost changes only when
                ' CO_IsWindowExtended reports the employee inquiry form as extended.
                CO_advTitaniumGP_TitaniumGP.CO_CancelWindowClose_EmployeeInquiry = False
                If CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry) Then
                    CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry.TopMost = False

                End If
            Catch ex As Exception
                CO_HandleException(ex, sender, e)
                Throw
            End Try
        End Sub
#End Region

#End Region

    End Class
End Namespace
