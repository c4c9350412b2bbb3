' The form identifiers CO_GetFormDisplayName maps, and the display names it returns (a member's
' name is the text shown).
Namespace A

    Public Enum tgp_tranType
        COCogsIncItemSetupRecMaint
        CO_AdvestorEvents_Maintenance
        CO_AdvestorNetwork_Maintenance
        CO_MKTRelationships_Display
        CO_MKTRelationships_Maintenance
        CO_MKTRelationships_View
        CO_NotesDisplayForm
        CO_NotesMaintenanceForm
        CO_Offering_Maintenance
        CO_Potential_Maintenance
        CO_RelationSelection
        CO_RelationshipTypeDisplay
        CO_RelationshipTypeMaintenance
        CO_TargetGroup_Maintenance
        CO_TraceCode_Display
        CO_TraceCode_Maintenance
        CO_Tribute_Maintenance
        OperationsCOMarketingSetup
        TGPMktg_AdvCOBatchInquiry
        TGPMktg_AdvestorLinksDisplay
        TGPMktg_AdvestorLinksGuniIDsDisplay
        TGPMktg_AdvestorLinksMaint
        TGPMktg_AdvestorLinksNodesMaintenance
        TGPMktg_AdvestorLinksSetup
        TGPMktg_AdvestorOptions
        TGPMktg_COGiftCodeDisplay
        TGPMktg_COGiftCodeMaintenance
        TGPMktg_CampaignDisplay
        TGPMktg_CampaignMaintenance
        TGPMktg_FilterCodeDisplay
        TGPMktg_FilterCodeMaintenance
        TGPMktg_FilterSetIDDisplay
        TGPMktg_FilterSetIDMaintenance
        TGPMktg_GuniValueDisplay
        TGPMktg_GuniValueMaintenance
        TGPMktg_ListMaintenance
        TGPMktg_MasterList_Display
        TGPMktg_MasterList_Maintenance
        TGPMktg_ReturnReasons_Code
        TGPMktg_Segment_Display
        TGPMktg_Segment_Maintenance
        TGPMktg_Selected_Record_List
        TGPMktg_Sequence_Display
        TGPMktg_Sequence_Maintenance
        TGPMktg_SetupOptions
        TGPMktg_Sphere_TSAA
        TGPMktg_SphereofInfMaint
        TGPMktg_SphereofInfoOptions
        TGPMktg_TargetListDisplay
        TGPMktg_TargetListMaintenance
        TGPMktg_TargetType_Code
        TitaniumGP_Setup_Enable_Modules
    End Enum

    Public Enum tgp_FormDisplayName
        CO_AdvBatchInquiry
        CO_AdvestorEvents
        CO_AdvestorLinksDisplay
        CO_AdvestorLinksGuniIDs
        CO_AdvestorLinksMaintenance
        CO_AdvestorLinksNodeMaintenance
        CO_AdvestorNetworks
        CO_AdvestorOptions
        CO_CampaignDisplay
        CO_CampaignMaintenance
        CO_CogsIncRecSetup
        CO_FilterCodeDisplay
        CO_FilterCodeMaintenance
        CO_FilterSetIDDisplay
        CO_FilterSetIDMaintenance
        CO_GPMarketingSetup
        CO_GuniValueMaintenance
        CO_ListDisplay
        CO_ListMaintenance
        CO_ListMasterData
        CO_MKTRelationTypeDisp
        CO_MKTRelationTypesMaint
        CO_MasterListDisplay
        CO_MasterListMaintenance
        CO_NoteMaint
        CO_NotesDisp
        CO_Offerings
        CO_Potentials
        CO_RelTypeDisp
        CO_RelTypeMaint
        CO_RelationSelection
        CO_ReturnReasonCodes
        CO_SegmentDisplay
        CO_SegmentMaintenance
        CO_SelectedRecordList
        CO_SequenceDisplay
        CO_SequenceMaintenance
        CO_SphereTSAA
        CO_SphereofInfMaintenance
        CO_SphereofInfluenceOptions
        CO_TGPMktg_AdvestorSetup
        CO_TargetGroupMaint
        CO_TargetTypeCode
        CO_TraceCodeDsiplay
        CO_TraceCodeMaintenance
        CO_Tributes
        CO_tgpGiftCodeDsiplay
        CO_tgpGiftCodeMaint
        GP_Animated
        TitaniumGP_GuniValues
        TitaniumGP_MarketingOptions
        TitaniumGP_Setup_Enable_Setup
    End Enum

End Namespace
