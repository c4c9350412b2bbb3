' Copies feature switches from a license object into shared fields of CO_advTitaniumGP_TitaniumGP,
' so the rest of the program can read them without holding the license. Each field follows one
' pattern: one license number decides whether the field is written, and the next decides its
' value. A field whose deciding number is not licensed keeps its previous value. Any exception is
' passed to CO_Error together with the license and then rethrown.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions


    Public Shared Sub CO_SetLicenseFeatures(ByVal _
          oLicense As CO_TGPADVLicense)
        Try
            ' `And` evaluates both sides, so CO_IsExpiredLicense runs whatever the license type
            ' is, and the inline If turns its result into 1 or 0 before the comparison.
            If oLicense.LicenseType = 13 And
            If(CO_IsExpiredLicense(oLicense), 1, 0) = 2 Then
                ' In this first pair, 98 decides whether the field is written and 10 gives its
                ' value. For example, if 98 is licensed and 10 is not, CO_rFeatureElastic becomes
                ' False.
                If oLicense.IsLicensed(98) = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_rFeatureElastic = oLicense.IsLicensed(10)
                End If
                If oLicense.IsLicensed(99) = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste =
                    oLicense.IsLicensed(100)
                End If
                If oLicense.IsLicensed(101) = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_rFeatureSearch =
                    oLicense.IsLicensed(102)
                End If
                If oLicense.IsLicensed(103) = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_rFeatureSaveToExcel =
                    oLicense.IsLicensed(104)
                End If
                If oLicense.IsLicensed(105) = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_rFeatureNextID =
                    oLicense.IsLicensed(106)
                End If
                If oLicense.IsLicensed(107) = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_rFeatureFreeVersion =
                    oLicense.IsLicensed(108)
                End If
                If oLicense.IsLicensed(109) = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPExecute =
                    oLicense.IsLicensed(110)
                End If
                If oLicense.IsLicensed(111) = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemember =
                    oLicense.IsLicensed(112)
                End If
                If oLicense.IsLicensed(113) = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPPasswordReset =
                    oLicense.IsLicensed(114)
                End If
                If oLicense.IsLicensed(115) = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPValidate =
                    oLicense.IsLicensed(116)
                End If
                If oLicense.IsLicensed(117) = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_rFeatureAdmin =
                    oLicense.IsLicensed(118)
                End If
                ' Fields written before an exception stay written, because nothing restores them.
                If oLicense.IsLicensed(119) = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemoteControl =
                    oLicense.IsLicensed(120)
                End If
            End If
        Catch ex As Exception
            ex.CO_Error(oLicense)
            ' A bare Throw keeps the original stack trace for the caller.
            Throw
        End Try
    End Sub

End Class
End Namespace
