' Handles text edits in additional fields for several modules by setting the IsChanged flag of the
' matching shared window object in CO_advTitaniumGP_TitaniumGP. Each flag takes the result of
' advtgpZoomToWindow called with a number tied to that window. Each handler except the deferrals
' one sends any error, with the window name, to CO_ErrorHandler and then rethrows it. The
' deferrals handler changes no state and swallows its exceptions.
Imports Microsoft.Dexterity.Bridge
Imports System.Data.SqlClient
Imports System.ServiceModel
Namespace A
	Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "Additional field TXTChanged"

		Public Shared Sub CO_AdditionalField_TextChangedDeferrals(ByVal CO_sWindowName As String)
            Try

            Catch ex As Exception
            End Try
		End Sub

        Public Shared Sub CO_AdditionalField_TextChangedCollections(ByVal CO_sWindowName As String)
            Try
            
                'badTitaniumGP-31
                CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtWindow.IsChanged = If(CO_advTitaniumGP_TitaniumGP.advtgpZoomToWindow(65024) = True, True, False)

                ' Reads the customer number from the collection window into the shared
                ' CO_tnCollectMgtCustomer after the IsChanged update, so the number is stored
                ' whether the zoom call returned True or False.
                CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtCustomer = CO_advTitaniumGP_TitaniumGP.CO_tnCollectMgtWindow.CustomerNumber.Value.ToString()

            Catch ex As Exception
                ' The window name goes to the error handler with the exception, and the rethrow
                ' lets the caller still see the failure.
                CO_ErrorHandler(ex, CO_sWindowName)
                Throw ex
            End Try
        End Sub

        Public Shared Sub CO_AdditionalField_TextChangedMFG(ByVal CO_sWindowName As String)
            Try
                ' CO_sWindowName holds the name of the window that raised the edit. A name that
                ' matches no case leaves every window's IsChanged as it was.
                Select Case CO_sWindowName

                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNMOEntry
                        ' Each case passes its own number to advtgpZoomToWindow; the If(... =
                        ' True, True, False) turns the result into a plain Boolean, so a False
                        ' result sets IsChanged to False.
                        CO_advTitaniumGP_TitaniumGP.CO_tnMFGOrderEntryWindow.IsChanged = If(CO_advTitaniumGP_TitaniumGP.advtgpZoomToWindow(65026) = True, True, False)

                        'badTitaniumGP-48
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNMRPItemInquiry
                        CO_advTitaniumGP_TitaniumGP.CO_tnMRPItemInquiryWindow.IsChanged = If(CO_advTitaniumGP_TitaniumGP.advtgpZoomToWindow(65028) = True, True, False)

                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNMRPWorkbench
                        CO_advTitaniumGP_TitaniumGP.CO_tnMRPWorkbenchWindow.IsChanged = If(CO_advTitaniumGP_TitaniumGP.advtgpZoomToWindow(65030) = True, True, False)
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsView
                        CO_advTitaniumGP_TitaniumGP.CO_tnMFGBOMViewWindow.IsChanged = If(CO_advTitaniumGP_TitaniumGP.advtgpZoomToWindow(65032) = True, True, False)

                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsEntry
                        CO_advTitaniumGP_TitaniumGP.CO_tnMFGBOMEntryWindow.IsChanged = If(CO_advTitaniumGP_TitaniumGP.advtgpZoomToWindow(65034) = True, True, False)

                End Select

            Catch ex As Exception
                CO_ErrorHandler(ex, CO_sWindowName)
                Throw ex
            End Try
        End Sub


        ''' <summary>
        ''' Unlike the other handlers, this one first checks a shared switch before it updates any
        ''' window flag.
        ''' </summary>
        Public Shared Sub CO_AdditionalField_TextChangedAA(ByVal CO_sWindowName As String)
            Try
                ' When CO_AllowChangeWindowStatus is True the branch is empty and IsChanged keeps
                ' its value; only a value other than True lets the Select update the flag.
                If CO_advTitaniumGP_TitaniumGP.CO_AllowChangeWindowStatus = True Then
                Else
                    Select Case CO_sWindowName

                        Case CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt
                            'badTitaniumGP-46
                            CO_advTitaniumGP_TitaniumGP.CO_tnAATrxDimCodeMntWindow.IsChanged = If(CO_advTitaniumGP_TitaniumGP.advtgpZoomToWindow(65036) = True, True, False)

                    End Select
                End If

            Catch ex As Exception
                CO_ErrorHandler(ex, CO_sWindowName)
                Throw ex
            End Try
        End Sub

#End Region

	End Class
End Namespace
