' Attaches extension forms to host windows, one shared routine per module group: collections,
' analytical accounting, manufacturing and human resources. Each routine passes CO_ExtendWindow
' the title held in the shared CO_DelayedWindowTitle and that module's extension form, so the
' title must be set before the routine runs. It then reads the key field of the matching host
' window and, when the key is non-blank after trimming, calls CO_DisplayRecord with True and the
' key values. The manufacturing and human resources routines pick the form and host window by
' matching their service-name argument against fixed window-name constants.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports Dialogs = Microsoft.Dexterity.Applications.Dialogs
Imports DynamicsTypes = Microsoft.Dexterity.Applications.DynamicsDictionary.DynamicsTypes
Imports Vars = Microsoft.Dexterity.Applications.GlobalVariables
Imports SysInfo = Microsoft.Dexterity.Applications.SystemInformation
Imports ActiveDic = Microsoft.Dexterity.Applications.ActiveDictionary
Imports Forms = Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge
Imports A.CO_advTitaniumGP_TitaniumGP

Namespace A
    Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region " Global Code "

        ''' <summary>
        ''' Parameters Information for CO_tmrDelayExtendDeferrals
        ''' </summary>
        Public Shared Sub CO_tmrDelayExtendDeferrals()

            Try
            Catch ex As Exception
            End Try

        End Sub

        ''' <summary>
        ''' Parameters Information for CO_tmrDelayExtendCollections
        ''' </summary>
        Public Shared Sub CO_tmrDelayExtendCollections()

            ' Any exception raised while extending or displaying is caught and discarded. When
            ' that happens, the IsChanged reset below does not run.
            Try
                'call the re-usable form function with the window, form name and 
                'variable.  All aspects of CO are handled internally
                CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtCollMgt)

                'check that the window has values AND that the form is not just extended
                'via Docking a previously extended window.
                If (CO_tnCollectMgtWindow.CustomerNumber.Value.ToString.Trim <> "") And (CO_tnCollectMgtWindow.IsChanged = False) Then
                    ' VB's And evaluates both sides. The record loads only when the customer
                    ' number is non-blank and the window's IsChanged flag is False. For example, "
                    ' " trims to empty and is skipped. The customer number itself is passed
                    ' untrimmed.
                    Call CO_DisplayRecord(CO_fExtCollMgt, True, CO_tnCollectMgtWindow.CustomerNumber.Value.ToString)
                End If
                'reset the windowChanged status
                CO_tnCollectMgtWindow.IsChanged = False
            Catch ex As Exception
            End Try

        End Sub

        ''' <summary>
        ''' Parameters Information for CO_tmrDelayExtendAnalyticalAccounting
        ''' </summary>
        Public Shared Sub CO_tmrDelayExtendAnalyticalAccounting()

            'call the re-usable form function with the window, form name and 
            'variable.  All aspects of CO are handled internally
            CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtAATrxDimCode)

            ' There is no Try here, so exceptions from extending or displaying reach the caller.
            ' Unlike the collections routine, IsChanged is neither checked nor reset.
            If (CO_tnAATrxDimCodeMntWindow.AaTrxDim.Value.ToString.Trim <> "") Then
                ' Only the dimension is tested for blank. The dimension code is passed trimmed
                ' even when it is empty.
                Call CO_DisplayRecord(CO_fExtAATrxDimCode, True, CO_tnAATrxDimCodeMntWindow.AaTrxDim.Value.ToString.Trim, CO_tnAATrxDimCodeMntWindow.AaTrxDimCode.Value.ToString.Trim)
            End If

        End Sub

        ''' <summary>
        ''' Parameters Information for CO_tmrDelayManufacturing
        ''' </summary>
        Public Shared Sub CO_tmrDelayManufacturing(ByVal sWindowServiceName As String)

            ' A service name that matches none of the five constants falls through. Nothing is
            ' extended or displayed in that case.
            Select Case sWindowServiceName
                Case CO_sWNMOEntry
                    Call CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtMOEntry)
                    If (CO_tnMFGOrderEntryWindow.ManufactureOrder.Value.ToString.Trim <> "") Then
                        ' Only the order number is tested. Both the order number and the item
                        ' number are passed untrimmed, and the item number may be blank.
                        Call CO_DisplayRecord(CO_fExtMOEntry, True, CO_tnMFGOrderEntryWindow.ManufactureOrder.Value.ToString, CO_tnMFGOrderEntryWindow.ItemNumber.Value.ToString)
                    End If
                Case CO_sWNMRPItemInquiry
                    Call CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtMRPItemInquiry)
                    If (CO_tnMRPItemInquiryWindow.ItemNumber.Value.ToString.Trim <> "") Then
                        ' Each branch tests the key on its own host window, so a blank item number
                        ' leaves the extension attached but with no record displayed.
                        Call CO_DisplayRecord(CO_fExtMRPItemInquiry, True, CO_tnMRPItemInquiryWindow.ItemNumber.Value.ToString)
                    End If
                Case CO_sWNMRPWorkbench
                    Call CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtMRPWorkbench)
                    If (CO_tnMRPWorkbenchWindow.ItemNumber.Value.ToString.Trim <> "") Then
                        Call CO_DisplayRecord(CO_fExtMRPWorkbench, True, CO_tnMRPWorkbenchWindow.ItemNumber.Value.ToString)
                    End If
                Case CO_sWNMFGBillOfMaterialsView
                    Call CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtMFGBOMView)
                    If (CO_tnMFGBOMViewWindow.ItemNumber.Value.ToString.Trim <> "") Then
                        Call CO_DisplayRecord(CO_fExtMFGBOMView, True, CO_tnMFGBOMViewWindow.ItemNumber.Value.ToString)
                    End If
                Case CO_sWNMFGBillOfMaterialsEntry
                    Call CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtMFGBOMEntry)
                    If (CO_tnMFGBOMEntryWindow.ItemNumber.Value.ToString.Trim <> "") Then
                        Call CO_DisplayRecord(CO_fExtMFGBOMEntry, True, CO_tnMFGBOMEntryWindow.ItemNumber.Value.ToString)
                    End If
            End Select

        End Sub

        ''' <summary>
        ''' Parameters Information for CO_tmrDelayHumanResources
        ''' </summary>
        Public Shared Sub CO_tmrDelayHumanResources(ByVal sWindowServiceName As String)
            ' Only the applicant and discipline window names are handled. Any other name leaves
            ' both windows untouched.
            Select Case sWindowServiceName
                Case CO_sWNHRApplicant
                    Call CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtApplicant)
                    If (CO_tnHRApplicantWindow.ApplicantNumber.Value.ToString.Trim <> "") Then
                        Call CO_DisplayRecord(CO_fExtApplicant, True, CO_tnHRApplicantWindow.ApplicantNumber.Value.ToString)
                    End If
                Case CO_sWNHRDiscipline
                    Call CO_ExtendWindow(CO_DelayedWindowTitle, CO_fExtDiscipline)
                    If (CO_tnHRDisciplineWindow.EmpId.Value.ToString.Trim <> "") Then
                        ' The employee ID is tested trimmed but passed untrimmed, the same as the
                        ' other single-key branches.
                        Call CO_DisplayRecord(CO_fExtDiscipline, True, CO_tnHRDisciplineWindow.EmpId.Value.ToString)
                    End If

            End Select
        End Sub

#End Region

    End Class

End Namespace
