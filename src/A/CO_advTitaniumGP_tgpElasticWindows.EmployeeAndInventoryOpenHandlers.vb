' Event handlers that run when particular Dynamics GP windows open, one handler per window, each
' following the same pattern. Each handler first stores the window's parent form in a shared field
' of CO_advTitaniumGP_TitaniumGP, so other code can later reach that form through the field. Then
' every handler except the inventory batch one asks CO_tgpCheckConfig whether the feature is
' enabled for that window and the signed-in user. If it is, and CO_IsWindowExtended reports the
' window's flag as not yet extended, the handler passes the window name and that same flag to
' CO_DelayExtendWindow.
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' Handler for the serial number inquiry window. The sender is expected to be the opened
    ''' Window, and the event arguments are never read.
    ''' </summary>
    Public Shared Sub CO_tnSerialNumberInquiry_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CO_eWin As Window
        ' TryCast yields Nothing instead of throwing when the sender is not a Window, so a wrong
        ' sender only causes a failure inside the Try below.
        CO_eWin = TryCast(sender, Window)

        ' Any exception here is swallowed, including reading Parent from Nothing or a parent that
        ' cannot be converted to DictionaryForm. The shared sender field then keeps whatever it
        ' held before, and the configuration check below still runs.
        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPSerialNumberInquiry_Sender = CType(CO_eWin.Parent, DictionaryForm)
        Catch ex As Exception
        End Try

        ' The setting is looked up per user by passing the current GP user ID, and the result must
        ' equal the enabled value exactly. VB's And does not short-circuit, so CO_IsWindowExtended
        ' is evaluated even when the setting is off.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("<config-section>", CO_advTitaniumGP_TitaniumGP.CO_sWNSerialNumberInquiry, Dynamics.Globals.UserId.Value.ToString, "", False, True) = "<enabled-value>" And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtSerialNumberInquiry) = False Then
            ' The flag just tested is the one passed on here, so the check and the delayed
            ' extension refer to the same window-specific flag. A new handler has to keep its
            ' window name and flag paired the same way in both places.
            Call CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSerialNumberInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtSerialNumberInquiry)
        End If
    End Sub

    ''' <summary>
    ''' Same capture-then-check sequence as the serial number handler, using the vendor inquiry
    ''' sender field, window name and flag.
    ''' </summary>
    Public Shared Sub CO_tnVendorInquiry_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CO_eWin As Window
        CO_eWin = TryCast(sender, Window)

        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPVendorInquiry_Sender = CType(CO_eWin.Parent, DictionaryForm)
        Catch ex As Exception
        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("<config-section>", CO_advTitaniumGP_TitaniumGP.CO_sWNVendorInquiry, Dynamics.Globals.UserId.Value.ToString, "", False, True) = "<enabled-value>" And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry) = False Then
            Call CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNVendorInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry)
        End If
    End Sub

    Public Shared Sub CO_tnEmployeeInquiry_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CO_eWin As Window
        CO_eWin = TryCast(sender, Window)

        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPEmployeeInquiry_Sender = CType(CO_eWin.Parent, DictionaryForm)
        Catch ex As Exception
        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("<config-section>", CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeInquiry, Dynamics.Globals.UserId.Value.ToString, "", False, True) = "<enabled-value>" And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry) = False Then
            Call CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeInquiry, CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry)
        End If
    End Sub

    ''' <summary>
    ''' Employee maintenance pairs the window name CO_sWNEmployeeMaintenance with the flag
    ''' CO_fExtEmployee. Because the names differ, match the pair by this handler rather than by
    ''' spelling when editing.
    ''' </summary>
    Public Shared Sub CO_tnEmployee_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CO_eWin As Window
        CO_eWin = TryCast(sender, Window)

        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPEmployeeMaintenance_Sender = CType(CO_eWin.Parent, DictionaryForm)
        Catch ex As Exception
        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("<config-section>", CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance, Dynamics.Globals.UserId.Value.ToString, "", False, True) = "<enabled-value>" And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtEmployee) = False Then
            Call CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance, CO_advTitaniumGP_TitaniumGP.CO_fExtEmployee)
        End If
    End Sub

    Public Shared Sub CO_tnEmployeeDeduction_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CO_eWin As Window
        CO_eWin = TryCast(sender, Window)

        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPEmployeeDeduction_Sender = CType(CO_eWin.Parent, DictionaryForm)
        Catch ex As Exception
        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("<config-section>", CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeDeduction, Dynamics.Globals.UserId.Value.ToString, "", False, True) = "<enabled-value>" And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeDeduction) = False Then
            Call CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeDeduction, CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeDeduction)
        End If
    End Sub

    Public Shared Sub CO_tnEmployeeBenefit_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CO_eWin As Window
        CO_eWin = TryCast(sender, Window)

        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPEmployeeBenefit_Sender = CType(CO_eWin.Parent, DictionaryForm)
        Catch ex As Exception
        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("<config-section>", CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeBenefit, Dynamics.Globals.UserId.Value.ToString, "", False, True) = "<enabled-value>" And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeBenefit) = False Then
            Call CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeBenefit, CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeBenefit)
        End If
    End Sub

    ''' <summary>
    ''' The discipline and applicant handlers use HR-prefixed window names and sender fields, but
    ''' their flags have no HR prefix.
    ''' </summary>
    Public Shared Sub CO_tnDiscipline_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CO_eWin As Window
        CO_eWin = TryCast(sender, Window)

        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPHRDiscipline_Sender = CType(CO_eWin.Parent, DictionaryForm)
        Catch ex As Exception
        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("<config-section>", CO_advTitaniumGP_TitaniumGP.CO_sWNHRDiscipline, Dynamics.Globals.UserId.Value.ToString, "", False, True) = "<enabled-value>" And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtDiscipline) = False Then
            Call CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNHRDiscipline, CO_advTitaniumGP_TitaniumGP.CO_fExtDiscipline)
        End If
    End Sub

    Public Shared Sub CO_tnApplicant_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CO_eWin As Window
        CO_eWin = TryCast(sender, Window)

        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPHRApplicant_Sender = CType(CO_eWin.Parent, DictionaryForm)
        Catch ex As Exception
        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("<config-section>", CO_advTitaniumGP_TitaniumGP.CO_sWNHRApplicant, Dynamics.Globals.UserId.Value.ToString, "", False, True) = "<enabled-value>" And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtApplicant) = False Then
            Call CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNHRApplicant, CO_advTitaniumGP_TitaniumGP.CO_fExtApplicant)
        End If
    End Sub

    ''' <summary>
    ''' The payment terms and user setup handlers repeat the identical sequence; only the sender
    ''' field, window name and flag change.
    ''' </summary>
    Public Shared Sub CO_tnSyPaymentTerms_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CO_eWin As Window
        CO_eWin = TryCast(sender, Window)

        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPSYPaymentTerms_Sender = CType(CO_eWin.Parent, DictionaryForm)
        Catch ex As Exception
        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("<config-section>", CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms, Dynamics.Globals.UserId.Value.ToString, "", False, True) = "<enabled-value>" And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtSYPaymentTerms) = False Then
            Call CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms, CO_advTitaniumGP_TitaniumGP.CO_fExtSYPaymentTerms)
        End If
    End Sub

    Public Shared Sub CO_tnUserSetup_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CO_eWin As Window
        CO_eWin = TryCast(sender, Window)

        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPUserSetup_Sender = CType(CO_eWin.Parent, DictionaryForm)
        Catch ex As Exception
        End Try

        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("<config-section>", CO_advTitaniumGP_TitaniumGP.CO_sWNUserSetup, Dynamics.Globals.UserId.Value.ToString, "", False, True) = "<enabled-value>" And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtUserSetup) = False Then
            Call CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNUserSetup, CO_advTitaniumGP_TitaniumGP.CO_fExtUserSetup)
        End If
    End Sub

    ''' <summary>
    ''' The inventory batch handler only captures the parent form. It makes no configuration check
    ''' and never calls CO_IsWindowExtended or CO_DelayExtendWindow.
    ''' </summary>
    Public Shared Sub CO_tnInvBatch_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CO_eWin As Window
        CO_eWin = TryCast(sender, Window)

        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPINVBatch_Sender = CType(CO_eWin.Parent, DictionaryForm)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Item transaction entry stores its form in CO_TGPItemTransactionEntry_Sender and pairs the
    ''' window name CO_sWNItemTransactionEntry with the flag CO_fExtInvTransaction.
    ''' </summary>
    Public Shared Sub CO_tnInvTran_OpenElastic(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim CO_eWin As Window
        CO_eWin = TryCast(sender, Window)

        Try
            CO_advTitaniumGP_TitaniumGP.CO_TGPItemTransactionEntry_Sender = CType(CO_eWin.Parent, DictionaryForm)
        Catch ex As Exception
        End Try

        ' As in every other checking handler, the section, the empty string and the False, True
        ' arguments are passed unchanged. Their meaning lies inside CO_tgpCheckConfig, so a
        ' handler that passes different values may get a different answer for the same window and
        ' user.
        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("<config-section>", CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry, Dynamics.Globals.UserId.Value.ToString, "", False, True) = "<enabled-value>" And CO_IsWindowExtended(CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransaction) = False Then
            Call CO_DelayExtendWindow(CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry, CO_advTitaniumGP_TitaniumGP.CO_fExtInvTransaction)
        End If
    End Sub

End Class
End Namespace
