' Translates a form identifier into the name the user interface shows for that form. The shared
' function CO_GetFormDisplayName checks its argument against the ToString text of tgp_tranType
' members and against literal "Form_nnnn" or "adv_nnnn" identifiers. On a match it returns the
' ToString text of the paired tgp_FormDisplayName member. Several identifiers can share one
' display name, and an identifier that no Case lists comes back exactly as it was passed.
#Region "Imports"
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Dexterity.Applications
Imports tgpRN = My.Resources.TGPResources
Imports System.Data.SqlClient
Imports System.Web

#End Region

Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions

#Region "Titanium Globals"

#Region " Titanium Global Functions"
    ''' <summary>
    ''' Takes either a transaction-type name or a form identifier string. Each Case lists one
    ''' tgp_tranType name plus zero or more literal identifiers, so "Form_1021" and "Form_1024" both
    ''' resolve to CO_ListMaintenance. Select Case stops at the first matching Case, so if one
    ''' string appeared in two Cases, only the earlier Case would apply. String comparison follows
    ''' the project's Option Compare setting.
    ''' </summary>
    Public Shared Function CO_GetFormDisplayName(ByVal FormName As String) As String
        Try
            ' Starts empty so that the check after the Select can tell whether any Case matched.
            Dim sDisplayname As String = ""
            Select Case FormName
                ' The tgp_tranType entries are compared through their ToString text. A caller that
                ' passes that text reaches the same Case as one that passes the form identifier.
                Case tgp_tranType.TGPMktg_CampaignMaintenance.ToString, "Form_1000"
                    sDisplayname = tgp_FormDisplayName.CO_CampaignMaintenance.ToString
                Case tgp_tranType.TGPMktg_CampaignDisplay.ToString, "Form_1010"
                    sDisplayname = tgp_FormDisplayName.CO_CampaignDisplay.ToString
                Case tgp_tranType.TGPMktg_TargetListMaintenance.ToString, "Form_1020", "Form_1021", "Form_1022", "Form_1023", "Form_1024"
                    sDisplayname = tgp_FormDisplayName.CO_ListMaintenance.ToString
                Case tgp_tranType.TGPMktg_TargetListDisplay.ToString, "Form_1030"
                    sDisplayname = tgp_FormDisplayName.CO_ListDisplay.ToString
                Case tgp_tranType.TGPMktg_Segment_Maintenance.ToString, "Form_1070"
                    sDisplayname = tgp_FormDisplayName.CO_SegmentMaintenance.ToString
                Case tgp_tranType.TGPMktg_Segment_Display.ToString, "Form_1072"
                    sDisplayname = tgp_FormDisplayName.CO_SegmentDisplay.ToString
                Case tgp_tranType.TGPMktg_MasterList_Maintenance.ToString, "Form_1080"
                    sDisplayname = tgp_FormDisplayName.CO_MasterListMaintenance.ToString
                Case tgp_tranType.TGPMktg_MasterList_Display.ToString, "Form_1084"
                    sDisplayname = tgp_FormDisplayName.CO_MasterListDisplay.ToString
                Case tgp_tranType.TGPMktg_TargetType_Code.ToString, "Form_1060"
                    sDisplayname = tgp_FormDisplayName.CO_TargetTypeCode.ToString
                Case tgp_tranType.TGPMktg_ReturnReasons_Code.ToString, "Form_1100"
                    sDisplayname = tgp_FormDisplayName.CO_ReturnReasonCodes.ToString
                Case tgp_tranType.TGPMktg_Sequence_Maintenance.ToString, "Form_1090"
                    sDisplayname = tgp_FormDisplayName.CO_SequenceMaintenance.ToString
                Case tgp_tranType.TGPMktg_Sequence_Display.ToString, "Form_1091", "Form_1095"
                    sDisplayname = tgp_FormDisplayName.CO_SequenceDisplay.ToString
                Case tgp_tranType.TGPMktg_AdvestorLinksSetup.ToString, "Form_1109"
                    sDisplayname = tgp_FormDisplayName.CO_TGPMktg_AdvestorSetup.ToString
                Case tgp_tranType.TGPMktg_SetupOptions.ToString, "Form_1026"
                    sDisplayname = tgp_FormDisplayName.TitaniumGP_MarketingOptions.ToString
                Case tgp_tranType.OperationsCOMarketingSetup.ToString, "Form_1105"
                    sDisplayname = tgp_FormDisplayName.CO_GPMarketingSetup.ToString
                Case tgp_tranType.TGPMktg_ListMaintenance.ToString, "Form_1140"
                    sDisplayname = tgp_FormDisplayName.CO_ListMasterData.ToString
                Case tgp_tranType.TitaniumGP_Setup_Enable_Modules.ToString, "Form_1101"
                    sDisplayname = tgp_FormDisplayName.TitaniumGP_Setup_Enable_Setup.ToString
                Case tgp_tranType.TGPMktg_AdvestorLinksMaint.ToString, "Form_1111"
                    sDisplayname = tgp_FormDisplayName.CO_AdvestorLinksMaintenance.ToString
                Case tgp_tranType.TGPMktg_AdvestorLinksDisplay.ToString, "Form_1112"
                    sDisplayname = tgp_FormDisplayName.CO_AdvestorLinksDisplay.ToString
                Case tgp_tranType.TGPMktg_AdvestorLinksNodesMaintenance.ToString, "Form_1113"
                    sDisplayname = tgp_FormDisplayName.CO_AdvestorLinksNodeMaintenance.ToString
                Case tgp_tranType.TGPMktg_AdvestorLinksGuniIDsDisplay.ToString, "Form_1114"
                    sDisplayname = tgp_FormDisplayName.CO_AdvestorLinksGuniIDs.ToString
                Case tgp_tranType.CO_MKTRelationships_Maintenance.ToString, "Form_1190"
                    sDisplayname = tgp_FormDisplayName.CO_MKTRelationTypesMaint.ToString
                Case tgp_tranType.CO_MKTRelationships_Display.ToString, "Form_1195"
                    sDisplayname = tgp_FormDisplayName.CO_MKTRelationTypeDisp.ToString
                ' This Case and the one above it both map to CO_MKTRelationTypeDisp, so
                ' "Form_1195" and "adv_1195" get the same display name.
                Case tgp_tranType.CO_MKTRelationships_View.ToString, "adv_1195"
                    sDisplayname = tgp_FormDisplayName.CO_MKTRelationTypeDisp.ToString
                Case tgp_tranType.TGPMktg_AdvestorOptions.ToString, "adv_1121"
                    sDisplayname = tgp_FormDisplayName.CO_AdvestorOptions.ToString
                Case tgp_tranType.TGPMktg_GuniValueMaintenance.ToString, "Form_1120"
                    sDisplayname = tgp_FormDisplayName.CO_GuniValueMaintenance.ToString
                Case tgp_tranType.TGPMktg_GuniValueDisplay.ToString, "Form_1122"
                    sDisplayname = tgp_FormDisplayName.TitaniumGP_GuniValues.ToString
                Case tgp_tranType.TGPMktg_FilterSetIDMaintenance.ToString, "Form_1130"
                    sDisplayname = tgp_FormDisplayName.CO_FilterSetIDMaintenance.ToString
                Case tgp_tranType.TGPMktg_FilterSetIDDisplay.ToString, "Form_1132"
                    sDisplayname = tgp_FormDisplayName.CO_FilterSetIDDisplay.ToString
                Case tgp_tranType.TGPMktg_FilterCodeMaintenance.ToString, "Form_1129"
                    sDisplayname = tgp_FormDisplayName.CO_FilterCodeMaintenance.ToString
                Case tgp_tranType.TGPMktg_FilterCodeDisplay.ToString, "Form_1149"
                    sDisplayname = tgp_FormDisplayName.CO_FilterCodeDisplay.ToString
                Case tgp_tranType.TGPMktg_COGiftCodeMaintenance.ToString, "Form_1136"
                    sDisplayname = tgp_FormDisplayName.CO_tgpGiftCodeMaint.ToString
                Case tgp_tranType.TGPMktg_COGiftCodeDisplay.ToString, "Form_1137"
                    sDisplayname = tgp_FormDisplayName.CO_tgpGiftCodeDsiplay.ToString
                ' Matched only by its tgp_tranType name, because no literal form identifier is
                ' listed in this Case.
                Case tgp_tranType.TGPMktg_AdvCOBatchInquiry.ToString
                    sDisplayname = tgp_FormDisplayName.CO_AdvBatchInquiry.ToString
                ' Matched only by the literal "GP_Animated", with no tgp_tranType member alongside
                ' it.
                Case "GP_Animated"
                    sDisplayname = tgp_FormDisplayName.GP_Animated.ToString
                Case tgp_tranType.CO_NotesMaintenanceForm.ToString, "Form_1191"
                    sDisplayname = tgp_FormDisplayName.CO_NoteMaint.ToString
                Case tgp_tranType.CO_NotesDisplayForm.ToString, "Form_1196"
                    sDisplayname = tgp_FormDisplayName.CO_NotesDisp.ToString
                Case tgp_tranType.CO_RelationSelection.ToString, "Form_1151"
                    sDisplayname = tgp_FormDisplayName.CO_RelationSelection.ToString
                Case tgp_tranType.CO_RelationshipTypeMaintenance.ToString, "Form_1192"
                    sDisplayname = tgp_FormDisplayName.CO_RelTypeMaint.ToString
                ' Four different strings reach CO_RelTypeDisp: the enum name, "Form_1197",
                ' "adv_1197" and "adv_1198".
                Case tgp_tranType.CO_RelationshipTypeDisplay.ToString, "Form_1197", "adv_1197", "adv_1198"
                    sDisplayname = tgp_FormDisplayName.CO_RelTypeDisp.ToString
                Case tgp_tranType.CO_TargetGroup_Maintenance.ToString, "Form_1240"
                    sDisplayname = tgp_FormDisplayName.CO_TargetGroupMaint.ToString
                Case tgp_tranType.TGPMktg_Selected_Record_List.ToString, "Form_1046"
                    sDisplayname = tgp_FormDisplayName.CO_SelectedRecordList.ToString
                Case tgp_tranType.CO_Potential_Maintenance.ToString, "Form_1320"
                    sDisplayname = tgp_FormDisplayName.CO_Potentials.ToString
                Case tgp_tranType.CO_Tribute_Maintenance.ToString, "adv_1172"
                    sDisplayname = tgp_FormDisplayName.CO_Tributes.ToString
                Case tgp_tranType.CO_Offering_Maintenance.ToString, "adv_1150", "adv_1152"
                    sDisplayname = tgp_FormDisplayName.CO_Offerings.ToString
                Case tgp_tranType.CO_AdvestorEvents_Maintenance.ToString, "Form_1150"
                    sDisplayname = tgp_FormDisplayName.CO_AdvestorEvents.ToString
                Case tgp_tranType.CO_AdvestorNetwork_Maintenance.ToString, "Form_1210"
                    sDisplayname = tgp_FormDisplayName.CO_AdvestorNetworks.ToString
                Case tgp_tranType.COCogsIncItemSetupRecMaint.ToString, "Form_1170"
                    sDisplayname = tgp_FormDisplayName.CO_CogsIncRecSetup.ToString
                Case tgp_tranType.TGPMktg_Sphere_TSAA.ToString, "Form_1099"
                    sDisplayname = tgp_FormDisplayName.CO_SphereTSAA.ToString
                ' One Case accepts both a "Form_" identifier and an "adv_" identifier for the same
                ' display name.
                Case tgp_tranType.TGPMktg_SphereofInfMaint.ToString, "Form_1085", "adv_1063"
                    sDisplayname = tgp_FormDisplayName.CO_SphereofInfMaintenance.ToString
                Case tgp_tranType.TGPMktg_SphereofInfoOptions.ToString, "Form_1078"
                    sDisplayname = tgp_FormDisplayName.CO_SphereofInfluenceOptions.ToString
                Case tgp_tranType.CO_TraceCode_Maintenance.ToString, "Form_1125"
                    sDisplayname = tgp_FormDisplayName.CO_TraceCodeMaintenance.ToString
                Case tgp_tranType.CO_TraceCode_Display.ToString, "Form_1126"
                    sDisplayname = tgp_FormDisplayName.CO_TraceCodeDsiplay.ToString
            End Select
            ' VB treats Nothing as an empty string when it compares strings, so both halves of
            ' this test check the same thing. Or evaluates both halves because it does not
            ' short-circuit. When no Case matched, sDisplayname is still "", so the Else branch
            ' returns FormName unchanged: "Form_9999" returns "Form_9999". A Nothing FormName
            ' matches no Case and is returned as Nothing.
            If sDisplayname <> "" Or sDisplayname <> Nothing Then
                Return sDisplayname
            Else
                Return FormName
            End If

        Catch ex As Exception
            ' Rethrows the caught exception with its original stack trace, so the Try/Catch does
            ' no handling of its own.
            Throw
        End Try
    End Function


#End Region 'Titanium Global Functions

#End Region 'Titanium Globals

End Class
End Namespace
