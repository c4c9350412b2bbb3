' Each public sub takes a window key, removes a dictionary-defined prefix from it, and acts only
' while the shared CO_AllowChangeWindowStatus flag is not True. It then clears IsChanged on the
' window whose name constant matches the key. The subs follow the same pattern for different
' product areas. The collections sub ignores the key: it records the customer number, writes an
' extended record and sets a failure flag if the write fails.
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports System.Runtime.CompilerServices


Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

    'Elastic screens Related Objects and Their Call Names

    Public Shared Sub CO_ChangeWindowStatusAA(ByVal e As String)

        ' The empty Catch discards any exception raised while building the key or resetting a
        ' flag.
        Try
            ' A True flag makes the sub do nothing; only False lets the reset run.
            If CO_AllowChangeWindowStatus = True Then

            Else
                ' Replace from position 1 with count -1 removes every case-sensitive occurrence of
                ' the dictionary string, so a key of prefix plus window name becomes the bare
                ' window name.
                Dim sKeyName = Replace(e, GetDictionaryString(10856), "", 1, -1, vbBinaryCompare)
                Select Case sKeyName
                    Case CO_sWNAATrxDimCodeMnt
                        CO_tnAATrxDimCodeMntWindow.IsChanged = False
                End Select
            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Shared Sub CO_ChangeWindowStatusManufacturing(ByVal e As String)

        Try
            If CO_AllowChangeWindowStatus = True Then

            Else
                Dim sKeyName = Replace(e, GetDictionaryString(10856), "", 1, -1, vbBinaryCompare)
                ' A key matching no case leaves every window unchanged.
                Select Case sKeyName
                    Case CO_sWNMOEntry
                        CO_tnMFGOrderEntryWindow.IsChanged = False
                    Case CO_sWNMRPWorkbench
                        CO_tnMRPWorkbenchWindow.IsChanged = False
                    Case CO_sWNMFGBillOfMaterialsEntry
                        CO_tnMFGBOMEntryWindow.IsChanged = False
                    Case CO_sWNManufacturingComponent
                        CO_tnManufacturingComponentWindow.IsChanged = False

                End Select
            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Shared Sub CO_ChangeWindowStatusHumanResources(ByVal e As String)

        Try
            If CO_AllowChangeWindowStatus = True Then

            Else
                Dim sKeyName = Replace(e, GetDictionaryString(10856), "", 1, -1, vbBinaryCompare)
                Select Case sKeyName
                    Case CO_sWNHRApplicant
                        CO_tnHRApplicantWindow.IsChanged = False
                    Case CO_sWNHRDiscipline
                        CO_tnHRDisciplineWindow.IsChanged = False
                End Select
            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Shared Sub CO_ChangeWindowStatusDeferrals(ByVal e As String)

        ' Without a Try, exceptions here reach the caller.
        If CO_AllowChangeWindowStatus = True Then

        Else
            Dim sKeyName = Replace(e, GetDictionaryString(10856), "", 1, -1, vbBinaryCompare)
            ' With no cases, the computed key has no effect.
            Select Case sKeyName

            End Select
        End If

    End Sub

    Public Shared Sub CO_ChangeWindowStatusCollections(ByVal e As String)

        If CO_AllowChangeWindowStatus = True Then

        Else
            Dim sKeyName = Replace(e, GetDictionaryString(10856), "", 1, -1, vbBinaryCompare)
            ' IsChanged is cleared before the customer number is read and stored in the shared
            ' field.
            CO_tnCollectMgtWindow.IsChanged = False
            CO_tnCollectMgtCustomer = CO_tnCollectMgtWindow.CustomerNumber.Value.ToString

            ' A False return from CO_UpdateRecord marks the failure and clears IsChanged again.
            If Not (CO_advTitaniumGP_tgpElasticWindows.CO_UpdateRecord(CO_fExtCollMgt, CO_tnCollectMgtWindow.CustomerNumber.Value.ToString, "", "", "", "", "")) Then
                CO_tnCollectMgtWindowUpdateFailed = True
                CO_tnCollectMgtWindow.IsChanged = False
            Else

            End If
            Select Case sKeyName
            End Select
        End If

    End Sub

End Class
End Namespace
