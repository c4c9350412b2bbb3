' Turns a packed Int64 license value into shared Boolean feature fields of the add-in class, and
' sends a switch-company event to the company change routine.
Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
  Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

#Region "Feature based licensing"
  'Internal product licensing implementation...


  Public Shared Sub CO_DoCheckFeatures(ByVal e As Int64)
    ' Only bit 8 decides this flag: e = 300 gives 300 And 256 = 256, which is above 128, so True;
    ' e = 200 gives 0, so False.
    CO_rFeatureElastic = (e And 2 ^ 8) > 2 ^ 7
    CO_rFeatureCopyPaste = ((e And 2 ^ 9) \ 2 ^ 8 = 1) = True
    CO_rFeatureSearch = ((e And 2 ^ 10) \ 2 ^ 9 = 1) = True
    CO_rFeatureSaveToExcel = ((e And 2 ^ 11) \ 2 ^ 10 = 1) = True
    CO_rFeatureNextID = ((e And 2 ^ 12) \ 2 ^ 11 = 1) = True
    CO_rFeatureFreeVersion = ((e And 2 ^ 13) \ 2 ^ 12 = 1) = True
    CO_rFeatureAdmin = ((e And 2 ^ 15) \ 2 ^ 14 = 1) = True
    CO_rFeatureTGPRemember = ((e And 2 ^ 16) \ 2 ^ 15 = 1) = True
    CO_rFeatureTGPExecute = ((e And 2 ^ 17) \ 2 ^ 16 = 1) = True
    CO_rFeatureTGPValidate = ((e And 2 ^ 18) \ 2 ^ 17 = 1) = True
    CO_rFeatureTGPPasswordReset = ((e And 2 ^ 19) \ 2 ^ 18 = 1) = True
    CO_rFeatureTGPRemoteControl = ((e And 2 ^ 20) \ 2 ^ 19 = 1) = True
    CO_rFeature13 = ((e And 2 ^ 20) \ 2 ^ 19 = 1) = True
    CO_rFeature14 = ((e And 2 ^ 21) \ 2 ^ 20 = 1) = True
    CO_rFeature15 = ((e And 2 ^ 22) \ 2 ^ 21 = 1) = True
    CO_rFeature16 = ((e And 2 ^ 23) \ 2 ^ 22 = 1) = True


  End Sub

#End Region

  ''' <summary>
  ''' Ignores sender and event arguments, so every raise just runs the company change.
  ''' </summary>
  Public Sub CO_tn_SwitchCompany_Process(ByVal sender As Object, ByVal e As System.EventArgs)
    CO_ChangeCompany()
  End Sub


End Class
End Namespace
