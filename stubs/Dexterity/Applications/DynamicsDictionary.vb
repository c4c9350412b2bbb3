' Stand-in for the ERP host's .NET API: the Dynamics dictionary's forms, windows and fields, as the add-in's files use them (generated from their calls).
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Applications.DynamicsDictionary
    Partial Public Class AboutBoxForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("AboutBox")
        End Sub
        Public ReadOnly Property AboutBox As New AboutBoxWindow(Me)
        Partial Public Class AboutBoxWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "AboutBox")
            End Sub
        End Class
    End Class

    Partial Public Class AfPriorPeriodAdjustmentsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("AfPriorPeriodAdjustments")
        End Sub
    End Class

    Partial Public Class BmBillMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("BmBillMaintenance")
        End Sub
        Public ReadOnly Property BmBillMaintenance As New BmBillMaintenanceWindow(Me)
        Partial Public Class BmBillMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "BmBillMaintenance")
            End Sub
            Public ReadOnly Property BillStatus As New FieldReadWrite(Of Short)(Me, "BillStatus")
            Public ReadOnly Property BmBillMaintenanceCompEntry As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.BmBillMaintenanceCompEntryComposite(Me, "BmBillMaintenanceCompEntry")
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        End Class
    End Class

    Partial Public Class BmTrxEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("BmTrxEntry")
        End Sub
        Public ReadOnly Property BmTrxEntry As New BmTrxEntryWindow(Me)
        Partial Public Class BmTrxEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "BmTrxEntry")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property TrxId As New FieldReadWrite(Of String)(Me, "TrxId")
            Public ReadOnly Property LineScroll As New LineScrollScroll(Form)
            Partial Public Class LineScrollScroll
                Inherits BmTrxEntryForm.LineScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class LineScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LineScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        End Class
    End Class

    Partial Public Class BmTrxInquiryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("BmTrxInquiry")
        End Sub
        Public ReadOnly Property BmTrxInquiry As New BmTrxInquiryWindow(Me)
        Partial Public Class BmTrxInquiryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "BmTrxInquiry")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property TrxId As New FieldReadWrite(Of String)(Me, "TrxId")
            Public ReadOnly Property BmTrxInquiryScroll As New BmTrxInquiryScrollScroll(Form)
            Partial Public Class BmTrxInquiryScrollScroll
                Inherits BmTrxInquiryForm.BmTrxInquiryScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class BmTrxInquiryScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "BmTrxInquiryScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        End Class
    End Class

    Partial Public Class CmCheckbookMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("CmCheckbookMaintenance")
        End Sub
    End Class

    Partial Public Class CmCheckbookReportsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("CmCheckbookReports")
        End Sub
        Public ReadOnly Property MainReports As New MainReportsWindow(Me)
        Partial Public Class MainReportsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "MainReports")
            End Sub
        End Class
    End Class

    Partial Public Class CmEftFormatSetupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("CmEftFormatSetup")
        End Sub
    End Class

    Partial Public Class CmTransactionEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("CmTransactionEntry")
        End Sub
        Public ReadOnly Property CmTransactionEntry As New CmTransactionEntryWindow(Me)
        Partial Public Class CmTransactionEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "CmTransactionEntry")
            End Sub
        End Class
    End Class

    Partial Public Class CmTransferEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("CmTransferEntry")
        End Sub
        Public ReadOnly Property TransferEntry As New TransferEntryWindow(Me)
        Partial Public Class TransferEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "TransferEntry")
            End Sub
        End Class
    End Class

    Partial Public Class CoINetAddrsEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("CoINetAddrsEntry")
        End Sub
        Public ReadOnly Property InternetAddresses As New InternetAddressesWindow(Me)
        Partial Public Class InternetAddressesWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "InternetAddresses")
            End Sub
            Public ReadOnly Property AddressCode As New FieldReadWrite(Of String)(Me, "AddressCode")
            Public ReadOnly Property LocalMasterType As New FieldReadWrite(Of String)(Me, "LocalMasterType")
            Public ReadOnly Property MasterId As New FieldReadWrite(Of String)(Me, "MasterId")
        End Class
    End Class

    Partial Public Class CommandSbmForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("CommandSbm")
        End Sub
    End Class

    Partial Public Class CommandSystemForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("CommandSystem")
        End Sub
        Public ReadOnly Property Commands As New FormCommands
        Partial Public Class FormCommands
            Public ReadOnly Property CloseAllWindows As New CloseAllWindowsCommand
        End Class
        Partial Public Class CloseAllWindowsCommand
            Inherits DictionaryCommand
            Public Sub New()
                MyBase.New("CloseAllWindows")
            End Sub
        End Class
    End Class

    Partial Public Class CustomerLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("CustomerLookup")
        End Sub
        Public ReadOnly Property CustomerLookup As New CustomerLookupWindow(Me)
        Public ReadOnly Property Procedures As New FormProcedures
        Partial Public Class FormProcedures
            Public ReadOnly Property Initialize As New InitializeProcedure
        End Class
        Partial Public Class InitializeProcedure
            Inherits DictionaryScript
            Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
            Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
            Public Sub New()
                MyBase.New("Initialize")
            End Sub
            Public Function Invoke(ParamArray args() As Object) As Object
                Dim e As New InvokeEventArgs()
                e.SetParams(args)
                RaiseEvent InvokeBeforeOriginal(Me, e)
                If Not e.Cancel Then e.result = Run(e)
                RaiseEvent InvokeAfterOriginal(Me, e)
                Return e.result
            End Function
            Partial Public Class InvokeEventArgs
                Inherits ScriptEventArgs
            End Class
        End Class
        Partial Public Class CustomerLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "CustomerLookup")
            End Sub
            Public ReadOnly Property CustomerLookupScroll As New CustomerLookupScrollScroll(Form)
            Partial Public Class CustomerLookupScrollScroll
                Inherits CustomerLookupForm.CustomerLookupScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class CustomerLookupScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "CustomerLookupScroll")
            End Sub
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
        End Class
    End Class

    Partial Public Class CustomerMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("CustomerMaintenance")
        End Sub
    End Class

    Partial Public Class EnterUserNamesForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("EnterUserNames")
        End Sub
        Public ReadOnly Property EnterUserNames As New EnterUserNamesWindow(Me)
        Partial Public Class EnterUserNamesWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "EnterUserNames")
            End Sub
            Public ReadOnly Property UserId As New FieldReadWrite(Of String)(Me, "UserId")
        End Class
    End Class

    Partial Public Class FormNote1Form
        Inherits FormProxy
        Public Sub New()
            MyBase.New("FormNote1")
        End Sub
        Public ReadOnly Property FormNote1 As New FormNote1Window(Me)
        Partial Public Class FormNote1Window
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FormNote1")
            End Sub
        End Class
    End Class

    Partial Public Class FormNote2Form
        Inherits FormProxy
        Public Sub New()
            MyBase.New("FormNote2")
        End Sub
        Public ReadOnly Property FormNote2 As New FormNote2Window(Me)
        Partial Public Class FormNote2Window
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FormNote2")
            End Sub
        End Class
    End Class

    Partial Public Class FormNote3Form
        Inherits FormProxy
        Public Sub New()
            MyBase.New("FormNote3")
        End Sub
        Public ReadOnly Property FormNote3 As New FormNote3Window(Me)
        Partial Public Class FormNote3Window
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FormNote3")
            End Sub
        End Class
    End Class

    Partial Public Class FormNote4Form
        Inherits FormProxy
        Public Sub New()
            MyBase.New("FormNote4")
        End Sub
        Public ReadOnly Property FormNote4 As New FormNote4Window(Me)
        Partial Public Class FormNote4Window
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FormNote4")
            End Sub
        End Class
    End Class

    Partial Public Class FormNote5Form
        Inherits FormProxy
        Public Sub New()
            MyBase.New("FormNote5")
        End Sub
        Public ReadOnly Property FormNote5 As New FormNote5Window(Me)
        Partial Public Class FormNote5Window
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FormNote5")
            End Sub
        End Class
    End Class

    Partial Public Class GlAccountMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlAccountMaintenance")
        End Sub
        Public ReadOnly Property AccountNumberCs As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberCsComposite(Me, "AccountNumberCs")
        Public ReadOnly Property AfPriorPeriodAdjustments As New AfPriorPeriodAdjustmentsWindow(Me)
        Public ReadOnly Property AnchorStyles As New AnchorStylesWindow(Me)
        Public ReadOnly Property Appearance As New AppearanceWindow(Me)
        Public ReadOnly Property Application As New ApplicationWindow(Me)
        Public ReadOnly Property AutoCompleteMode As New AutoCompleteModeWindow(Me)
        Public ReadOnly Property AutoCompleteSource As New AutoCompleteSourceWindow(Me)
        Public ReadOnly Property AutoScaleMode As New AutoScaleModeWindow(Me)
        Public ReadOnly Property AutoSizeMode As New AutoSizeModeWindow(Me)
        Public ReadOnly Property BorderStyle As New BorderStyleWindow(Me)
        Public ReadOnly Property CharacterCasing As New CharacterCasingWindow(Me)
        Public ReadOnly Property CheckState As New CheckStateWindow(Me)
        Public ReadOnly Property Clipboard As New ClipboardWindow(Me)
        Public ReadOnly Property CmCheckbookMaintenance As New CmCheckbookMaintenanceWindow(Me)
        Public ReadOnly Property CmCheckbookReports As New CmCheckbookReportsWindow(Me)
        Public ReadOnly Property CmEftFormatSetup As New CmEftFormatSetupWindow(Me)
        Public ReadOnly Property ColorDepth As New ColorDepthWindow(Me)
        Public ReadOnly Property ColumnHeaderStyle As New ColumnHeaderStyleWindow(Me)
        Public ReadOnly Property ComboBoxStyle As New ComboBoxStyleWindow(Me)
        Public ReadOnly Property ComponentModel As New ComponentModelWindow(Me)
        Public ReadOnly Property Control As New ControlWindow(Me)
        Public ReadOnly Property ControlPaint As New ControlPaintWindow(Me)
        Public ReadOnly Property ControlStyles As New ControlStylesWindow(Me)
        Public ReadOnly Property DataFormats As New DataFormatsWindow(Me)
        Public ReadOnly Property DataGridViewAutoSizeColumnsMode As New DataGridViewAutoSizeColumnsModeWindow(Me)
        Public ReadOnly Property DataGridViewClipboardCopyMode As New DataGridViewClipboardCopyModeWindow(Me)
        Public ReadOnly Property DataGridViewColumnHeadersHeightSizeMode As New DataGridViewColumnHeadersHeightSizeModeWindow(Me)
        Public ReadOnly Property DataGridViewColumnSortMode As New DataGridViewColumnSortModeWindow(Me)
        Public ReadOnly Property DataGridViewContentAlignment As New DataGridViewContentAlignmentWindow(Me)
        Public ReadOnly Property DataGridViewEditMode As New DataGridViewEditModeWindow(Me)
        Public ReadOnly Property DataGridViewSelectionMode As New DataGridViewSelectionModeWindow(Me)
        Public ReadOnly Property DataVisualization As New DataVisualizationWindow(Me)
        Public ReadOnly Property DateTimePickerFormat As New DateTimePickerFormatWindow(Me)
        Public ReadOnly Property Design As New DesignWindow(Me)
        Public ReadOnly Property DialogResult As New DialogResultWindow(Me)
        Public ReadOnly Property DockStyle As New DockStyleWindow(Me)
        Public ReadOnly Property DragDropEffects As New DragDropEffectsWindow(Me)
        Public ReadOnly Property DrawItemState As New DrawItemStateWindow(Me)
        Public ReadOnly Property DrawMode As New DrawModeWindow(Me)
        Public ReadOnly Property FaGeneralLookup As New FaGeneralLookupWindow(Me)
        Public ReadOnly Property FixedPanel As New FixedPanelWindow(Me)
        Public ReadOnly Property FlatStyle As New FlatStyleWindow(Me)
        Public ReadOnly Property FlowDirection As New FlowDirectionWindow(Me)
        Public ReadOnly Property FormBorderStyle As New FormBorderStyleWindow(Me)
        Public ReadOnly Property FormNote1 As New FormNote1Window(Me)
        Public ReadOnly Property FormNote2 As New FormNote2Window(Me)
        Public ReadOnly Property FormNote3 As New FormNote3Window(Me)
        Public ReadOnly Property FormNote4 As New FormNote4Window(Me)
        Public ReadOnly Property FormNote5 As New FormNote5Window(Me)
        Public ReadOnly Property FormStartPosition As New FormStartPositionWindow(Me)
        Public ReadOnly Property GlAccountMaintenance As New GlAccountMaintenanceWindow(Me)
        Public ReadOnly Property GlAccountSummaryHistory As New GlAccountSummaryHistoryWindow(Me)
        Public ReadOnly Property GlBudgetReports As New GlBudgetReportsWindow(Me)
        Public ReadOnly Property GlChartOfAccountsReport As New GlChartOfAccountsReportWindow(Me)
        Public ReadOnly Property GlCopyMoveAccounts As New GlCopyMoveAccountsWindow(Me)
        Public ReadOnly Property GlFixedAllocationMaintenance As New GlFixedAllocationMaintenanceWindow(Me)
        Public ReadOnly Property GlTrialBalanceReport As New GlTrialBalanceReportWindow(Me)
        Public ReadOnly Property GlUnitAccountMaintenance As New GlUnitAccountMaintenanceWindow(Me)
        Public ReadOnly Property GlVariableAllocationMaintenance As New GlVariableAllocationMaintenanceWindow(Me)
        Public ReadOnly Property HorizontalAlignment As New HorizontalAlignmentWindow(Me)
        Public ReadOnly Property ImageLayout As New ImageLayoutWindow(Me)
        Public ReadOnly Property IvBinQuantityEntry As New IvBinQuantityEntryWindow(Me)
        Public ReadOnly Property IvItemHistory As New IvItemHistoryWindow(Me)
        Public ReadOnly Property IvItemKits As New IvItemKitsWindow(Me)
        Public ReadOnly Property IvItemPurchMnt As New IvItemPurchMntWindow(Me)
        Public ReadOnly Property IvItemReports As New IvItemReportsWindow(Me)
        Public ReadOnly Property IvLandedCostGroupMnt As New IvLandedCostGroupMntWindow(Me)
        Public ReadOnly Property IvLandedCostMnt As New IvLandedCostMntWindow(Me)
        Public ReadOnly Property IvPlanners As New IvPlannersWindow(Me)
        Public ReadOnly Property IvPoGenItemRpt As New IvPoGenItemRptWindow(Me)
        Public ReadOnly Property IvRpSiteDefaultsMnt As New IvRpSiteDefaultsMntWindow(Me)
        Public ReadOnly Property IvStockCountCycleAssignment As New IvStockCountCycleAssignmentWindow(Me)
        Public ReadOnly Property IvcInvoiceEntry As New IvcInvoiceEntryWindow(Me)
        Public ReadOnly Property Keys As New KeysWindow(Me)
        Public ReadOnly Property LinkLabel As New LinkLabelWindow(Me)
        Public ReadOnly Property ListView As New ListViewWindow(Me)
        Public ReadOnly Property LkLinkGroupLookup As New LkLinkGroupLookupWindow(Me)
        Public ReadOnly Property McAccountHistory As New McAccountHistoryWindow(Me)
        Public ReadOnly Property McAccountMaintenance As New McAccountMaintenanceWindow(Me)
        Public ReadOnly Property McExchangeRateEntry As New McExchangeRateEntryWindow(Me)
        Public ReadOnly Property McMassAccountUpdate As New McMassAccountUpdateWindow(Me)
        Public ReadOnly Property MessageBox As New MessageBoxWindow(Me)
        Public ReadOnly Property MessageBoxButtons As New MessageBoxButtonsWindow(Me)
        Public ReadOnly Property MessageBoxDefaultButton As New MessageBoxDefaultButtonWindow(Me)
        Public ReadOnly Property MessageBoxIcon As New MessageBoxIconWindow(Me)
        Public ReadOnly Property MouseButtons As New MouseButtonsWindow(Me)
        Public ReadOnly Property Orientation As New OrientationWindow(Me)
        Public ReadOnly Property PaCustomerVendorMaintenance As New PaCustomerVendorMaintenanceWindow(Me)
        Public ReadOnly Property PalbEntry As New PalbEntryWindow(Me)
        Public ReadOnly Property PalbMaintenance As New PalbMaintenanceWindow(Me)
        Public ReadOnly Property PictureBoxSizeMode As New PictureBoxSizeModeWindow(Me)
        Public ReadOnly Property PmPaymentEdit As New PmPaymentEditWindow(Me)
        Public ReadOnly Property PopPoItemLookup As New PopPoItemLookupWindow(Me)
        Public ReadOnly Property ProgressBarStyle As New ProgressBarStyleWindow(Me)
        Public ReadOnly Property RichTextBoxStreamType As New RichTextBoxStreamTypeWindow(Me)
        Public ReadOnly Property RightToLeft As New RightToLeftWindow(Me)
        Public ReadOnly Property RmNationalAccountsLookup As New RmNationalAccountsLookupWindow(Me)
        Public ReadOnly Property SalesDocLookup As New SalesDocLookupWindow(Me)
        Public ReadOnly Property Screen As New ScreenWindow(Me)
        Public ReadOnly Property ScrollBars As New ScrollBarsWindow(Me)
        Public ReadOnly Property SopAddressEntry As New SopAddressEntryWindow(Me)
        Public ReadOnly Property SopCommentEntry As New SopCommentEntryWindow(Me)
        Public ReadOnly Property SopCustomerDetailEntry As New SopCustomerDetailEntryWindow(Me)
        Public ReadOnly Property SopDateEntry As New SopDateEntryWindow(Me)
        Public ReadOnly Property SopDocumentDetailEntry As New SopDocumentDetailEntryWindow(Me)
        Public ReadOnly Property SopEditDocuments As New SopEditDocumentsWindow(Me)
        Public ReadOnly Property SopEmailDetailEntry As New SopEmailDetailEntryWindow(Me)
        Public ReadOnly Property SopInstructionIdProcessing As New SopInstructionIdProcessingWindow(Me)
        Public ReadOnly Property SopItemDetail As New SopItemDetailWindow(Me)
        Public ReadOnly Property SopLineItemDistributionEntry As New SopLineItemDistributionEntryWindow(Me)
        Public ReadOnly Property SopLineItemTaxEntry As New SopLineItemTaxEntryWindow(Me)
        Public ReadOnly Property SopMarkdownEntry As New SopMarkdownEntryWindow(Me)
        Public ReadOnly Property SopOverrideItemPrintOption As New SopOverrideItemPrintOptionWindow(Me)
        Public ReadOnly Property SopPaymentEntry As New SopPaymentEntryWindow(Me)
        Public ReadOnly Property SopPickingInstructionMnt As New SopPickingInstructionMntWindow(Me)
        Public ReadOnly Property SopPrintSalesDocuments As New SopPrintSalesDocumentsWindow(Me)
        Public ReadOnly Property SopProcessHoldsEntry As New SopProcessHoldsEntryWindow(Me)
        Public ReadOnly Property SopSummaryTaxEntry As New SopSummaryTaxEntryWindow(Me)
        Public ReadOnly Property SopTaxScheduleEntry As New SopTaxScheduleEntryWindow(Me)
        Public ReadOnly Property SopTradeDiscountEntry As New SopTradeDiscountEntryWindow(Me)
        Public ReadOnly Property SopUserDefinedFieldEntry As New SopUserDefinedFieldEntryWindow(Me)
        Public ReadOnly Property SortOrder As New SortOrderWindow(Me)
        Public ReadOnly Property SvcRmaUpdate As New SvcRmaUpdateWindow(Me)
        Public ReadOnly Property SwitchCompany As New SwitchCompanyWindow(Me)
        Public ReadOnly Property SyVisualStudioHelper As New SyVisualStudioHelperWindow(Me)
        Public ReadOnly Property SystemInformation As New SystemInformationWindow(Me)
        Public ReadOnly Property TabAlignment As New TabAlignmentWindow(Me)
        Public ReadOnly Property TabDrawMode As New TabDrawModeWindow(Me)
        Public ReadOnly Property TextDataFormat As New TextDataFormatWindow(Me)
        Public ReadOnly Property TextImageRelation As New TextImageRelationWindow(Me)
        Public ReadOnly Property ToolStripGripStyle As New ToolStripGripStyleWindow(Me)
        Public ReadOnly Property ToolStripItemAlignment As New ToolStripItemAlignmentWindow(Me)
        Public ReadOnly Property ToolStripItemDisplayStyle As New ToolStripItemDisplayStyleWindow(Me)
        Public ReadOnly Property ToolStripItemImageScaling As New ToolStripItemImageScalingWindow(Me)
        Public ReadOnly Property ToolStripLayoutStyle As New ToolStripLayoutStyleWindow(Me)
        Public ReadOnly Property ToolStripRenderMode As New ToolStripRenderModeWindow(Me)
        Public ReadOnly Property ToolStripTextDirection As New ToolStripTextDirectionWindow(Me)
        Public ReadOnly Property ToolTipIcon As New ToolTipIconWindow(Me)
        Public ReadOnly Property TreeViewHitTestLocations As New TreeViewHitTestLocationsWindow(Me)
        Public ReadOnly Property View As New ViewWindow(Me)
        Public ReadOnly Property VisualStyles As New VisualStylesWindow(Me)
        Partial Public Class AfPriorPeriodAdjustmentsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "AfPriorPeriodAdjustments")
            End Sub
        End Class
        Partial Public Class AnchorStylesWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "AnchorStyles")
            End Sub
        End Class
        Partial Public Class AppearanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "Appearance")
            End Sub
        End Class
        Partial Public Class ApplicationWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "Application")
            End Sub
        End Class
        Partial Public Class AutoCompleteModeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "AutoCompleteMode")
            End Sub
        End Class
        Partial Public Class AutoCompleteSourceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "AutoCompleteSource")
            End Sub
        End Class
        Partial Public Class AutoScaleModeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "AutoScaleMode")
            End Sub
        End Class
        Partial Public Class AutoSizeModeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "AutoSizeMode")
            End Sub
        End Class
        Partial Public Class BorderStyleWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "BorderStyle")
            End Sub
        End Class
        Partial Public Class CharacterCasingWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "CharacterCasing")
            End Sub
        End Class
        Partial Public Class CheckStateWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "CheckState")
            End Sub
        End Class
        Partial Public Class ClipboardWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "Clipboard")
            End Sub
        End Class
        Partial Public Class CmCheckbookMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "CmCheckbookMaintenance")
            End Sub
        End Class
        Partial Public Class CmCheckbookReportsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "CmCheckbookReports")
            End Sub
        End Class
        Partial Public Class CmEftFormatSetupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "CmEftFormatSetup")
            End Sub
        End Class
        Partial Public Class ColorDepthWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ColorDepth")
            End Sub
        End Class
        Partial Public Class ColumnHeaderStyleWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ColumnHeaderStyle")
            End Sub
        End Class
        Partial Public Class ComboBoxStyleWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ComboBoxStyle")
            End Sub
        End Class
        Partial Public Class ComponentModelWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ComponentModel")
            End Sub
        End Class
        Partial Public Class ControlWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "Control")
            End Sub
        End Class
        Partial Public Class ControlPaintWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ControlPaint")
            End Sub
        End Class
        Partial Public Class ControlStylesWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ControlStyles")
            End Sub
        End Class
        Partial Public Class DataFormatsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DataFormats")
            End Sub
        End Class
        Partial Public Class DataGridViewAutoSizeColumnsModeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DataGridViewAutoSizeColumnsMode")
            End Sub
        End Class
        Partial Public Class DataGridViewClipboardCopyModeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DataGridViewClipboardCopyMode")
            End Sub
        End Class
        Partial Public Class DataGridViewColumnHeadersHeightSizeModeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DataGridViewColumnHeadersHeightSizeMode")
            End Sub
        End Class
        Partial Public Class DataGridViewColumnSortModeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DataGridViewColumnSortMode")
            End Sub
        End Class
        Partial Public Class DataGridViewContentAlignmentWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DataGridViewContentAlignment")
            End Sub
        End Class
        Partial Public Class DataGridViewEditModeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DataGridViewEditMode")
            End Sub
        End Class
        Partial Public Class DataGridViewSelectionModeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DataGridViewSelectionMode")
            End Sub
        End Class
        Partial Public Class DataVisualizationWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DataVisualization")
            End Sub
        End Class
        Partial Public Class DateTimePickerFormatWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DateTimePickerFormat")
            End Sub
        End Class
        Partial Public Class DesignWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "Design")
            End Sub
        End Class
        Partial Public Class DialogResultWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DialogResult")
            End Sub
        End Class
        Partial Public Class DockStyleWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DockStyle")
            End Sub
        End Class
        Partial Public Class DragDropEffectsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DragDropEffects")
            End Sub
        End Class
        Partial Public Class DrawItemStateWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DrawItemState")
            End Sub
        End Class
        Partial Public Class DrawModeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DrawMode")
            End Sub
        End Class
        Partial Public Class FaGeneralLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FaGeneralLookup")
            End Sub
        End Class
        Partial Public Class FixedPanelWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FixedPanel")
            End Sub
        End Class
        Partial Public Class FlatStyleWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FlatStyle")
            End Sub
        End Class
        Partial Public Class FlowDirectionWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FlowDirection")
            End Sub
        End Class
        Partial Public Class FormBorderStyleWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FormBorderStyle")
            End Sub
        End Class
        Partial Public Class FormNote1Window
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FormNote1")
            End Sub
        End Class
        Partial Public Class FormNote2Window
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FormNote2")
            End Sub
        End Class
        Partial Public Class FormNote3Window
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FormNote3")
            End Sub
        End Class
        Partial Public Class FormNote4Window
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FormNote4")
            End Sub
        End Class
        Partial Public Class FormNote5Window
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FormNote5")
            End Sub
        End Class
        Partial Public Class FormStartPositionWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "FormStartPosition")
            End Sub
        End Class
        Partial Public Class GlAccountMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlAccountMaintenance")
            End Sub
            Public ReadOnly Property AccountNumberCs As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberCsComposite(Me, "AccountNumberCs")
        End Class
        Partial Public Class GlAccountSummaryHistoryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlAccountSummaryHistory")
            End Sub
        End Class
        Partial Public Class GlBudgetReportsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlBudgetReports")
            End Sub
        End Class
        Partial Public Class GlChartOfAccountsReportWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlChartOfAccountsReport")
            End Sub
        End Class
        Partial Public Class GlCopyMoveAccountsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlCopyMoveAccounts")
            End Sub
        End Class
        Partial Public Class GlFixedAllocationMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlFixedAllocationMaintenance")
            End Sub
        End Class
        Partial Public Class GlTrialBalanceReportWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlTrialBalanceReport")
            End Sub
        End Class
        Partial Public Class GlUnitAccountMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlUnitAccountMaintenance")
            End Sub
        End Class
        Partial Public Class GlVariableAllocationMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlVariableAllocationMaintenance")
            End Sub
        End Class
        Partial Public Class HorizontalAlignmentWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "HorizontalAlignment")
            End Sub
        End Class
        Partial Public Class ImageLayoutWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ImageLayout")
            End Sub
        End Class
        Partial Public Class IvBinQuantityEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvBinQuantityEntry")
            End Sub
        End Class
        Partial Public Class IvItemHistoryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvItemHistory")
            End Sub
        End Class
        Partial Public Class IvItemKitsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvItemKits")
            End Sub
        End Class
        Partial Public Class IvItemPurchMntWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvItemPurchMnt")
            End Sub
        End Class
        Partial Public Class IvItemReportsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvItemReports")
            End Sub
        End Class
        Partial Public Class IvLandedCostGroupMntWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvLandedCostGroupMnt")
            End Sub
        End Class
        Partial Public Class IvLandedCostMntWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvLandedCostMnt")
            End Sub
        End Class
        Partial Public Class IvPlannersWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvPlanners")
            End Sub
        End Class
        Partial Public Class IvPoGenItemRptWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvPoGenItemRpt")
            End Sub
        End Class
        Partial Public Class IvRpSiteDefaultsMntWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvRpSiteDefaultsMnt")
            End Sub
        End Class
        Partial Public Class IvStockCountCycleAssignmentWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvStockCountCycleAssignment")
            End Sub
        End Class
        Partial Public Class IvcInvoiceEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvcInvoiceEntry")
            End Sub
        End Class
        Partial Public Class KeysWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "Keys")
            End Sub
        End Class
        Partial Public Class LinkLabelWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LinkLabel")
            End Sub
        End Class
        Partial Public Class ListViewWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ListView")
            End Sub
        End Class
        Partial Public Class LkLinkGroupLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LkLinkGroupLookup")
            End Sub
        End Class
        Partial Public Class McAccountHistoryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "McAccountHistory")
            End Sub
        End Class
        Partial Public Class McAccountMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "McAccountMaintenance")
            End Sub
        End Class
        Partial Public Class McExchangeRateEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "McExchangeRateEntry")
            End Sub
        End Class
        Partial Public Class McMassAccountUpdateWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "McMassAccountUpdate")
            End Sub
        End Class
        Partial Public Class MessageBoxWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "MessageBox")
            End Sub
        End Class
        Partial Public Class MessageBoxButtonsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "MessageBoxButtons")
            End Sub
        End Class
        Partial Public Class MessageBoxDefaultButtonWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "MessageBoxDefaultButton")
            End Sub
        End Class
        Partial Public Class MessageBoxIconWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "MessageBoxIcon")
            End Sub
        End Class
        Partial Public Class MouseButtonsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "MouseButtons")
            End Sub
        End Class
        Partial Public Class OrientationWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "Orientation")
            End Sub
        End Class
        Partial Public Class PaCustomerVendorMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PaCustomerVendorMaintenance")
            End Sub
        End Class
        Partial Public Class PalbEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PalbEntry")
            End Sub
        End Class
        Partial Public Class PalbMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PalbMaintenance")
            End Sub
        End Class
        Partial Public Class PictureBoxSizeModeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PictureBoxSizeMode")
            End Sub
        End Class
        Partial Public Class PmPaymentEditWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PmPaymentEdit")
            End Sub
        End Class
        Partial Public Class PopPoItemLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopPoItemLookup")
            End Sub
        End Class
        Partial Public Class ProgressBarStyleWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ProgressBarStyle")
            End Sub
        End Class
        Partial Public Class RichTextBoxStreamTypeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RichTextBoxStreamType")
            End Sub
        End Class
        Partial Public Class RightToLeftWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RightToLeft")
            End Sub
        End Class
        Partial Public Class RmNationalAccountsLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RmNationalAccountsLookup")
            End Sub
        End Class
        Partial Public Class SalesDocLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SalesDocLookup")
            End Sub
        End Class
        Partial Public Class ScreenWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "Screen")
            End Sub
        End Class
        Partial Public Class ScrollBarsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ScrollBars")
            End Sub
        End Class
        Partial Public Class SopAddressEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopAddressEntry")
            End Sub
        End Class
        Partial Public Class SopCommentEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopCommentEntry")
            End Sub
        End Class
        Partial Public Class SopCustomerDetailEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopCustomerDetailEntry")
            End Sub
        End Class
        Partial Public Class SopDateEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopDateEntry")
            End Sub
        End Class
        Partial Public Class SopDocumentDetailEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopDocumentDetailEntry")
            End Sub
        End Class
        Partial Public Class SopEditDocumentsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopEditDocuments")
            End Sub
        End Class
        Partial Public Class SopEmailDetailEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopEmailDetailEntry")
            End Sub
        End Class
        Partial Public Class SopInstructionIdProcessingWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopInstructionIdProcessing")
            End Sub
        End Class
        Partial Public Class SopItemDetailWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopItemDetail")
            End Sub
        End Class
        Partial Public Class SopLineItemDistributionEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopLineItemDistributionEntry")
            End Sub
        End Class
        Partial Public Class SopLineItemTaxEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopLineItemTaxEntry")
            End Sub
        End Class
        Partial Public Class SopMarkdownEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopMarkdownEntry")
            End Sub
        End Class
        Partial Public Class SopOverrideItemPrintOptionWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopOverrideItemPrintOption")
            End Sub
        End Class
        Partial Public Class SopPaymentEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopPaymentEntry")
            End Sub
        End Class
        Partial Public Class SopPickingInstructionMntWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopPickingInstructionMnt")
            End Sub
        End Class
        Partial Public Class SopPrintSalesDocumentsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopPrintSalesDocuments")
            End Sub
        End Class
        Partial Public Class SopProcessHoldsEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopProcessHoldsEntry")
            End Sub
        End Class
        Partial Public Class SopSummaryTaxEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopSummaryTaxEntry")
            End Sub
        End Class
        Partial Public Class SopTaxScheduleEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopTaxScheduleEntry")
            End Sub
        End Class
        Partial Public Class SopTradeDiscountEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopTradeDiscountEntry")
            End Sub
        End Class
        Partial Public Class SopUserDefinedFieldEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopUserDefinedFieldEntry")
            End Sub
        End Class
        Partial Public Class SortOrderWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SortOrder")
            End Sub
        End Class
        Partial Public Class SvcRmaUpdateWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SvcRmaUpdate")
            End Sub
        End Class
        Partial Public Class SwitchCompanyWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SwitchCompany")
            End Sub
        End Class
        Partial Public Class SyVisualStudioHelperWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SyVisualStudioHelper")
            End Sub
        End Class
        Partial Public Class SystemInformationWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SystemInformation")
            End Sub
        End Class
        Partial Public Class TabAlignmentWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "TabAlignment")
            End Sub
        End Class
        Partial Public Class TabDrawModeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "TabDrawMode")
            End Sub
        End Class
        Partial Public Class TextDataFormatWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "TextDataFormat")
            End Sub
        End Class
        Partial Public Class TextImageRelationWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "TextImageRelation")
            End Sub
        End Class
        Partial Public Class ToolStripGripStyleWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ToolStripGripStyle")
            End Sub
        End Class
        Partial Public Class ToolStripItemAlignmentWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ToolStripItemAlignment")
            End Sub
        End Class
        Partial Public Class ToolStripItemDisplayStyleWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ToolStripItemDisplayStyle")
            End Sub
        End Class
        Partial Public Class ToolStripItemImageScalingWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ToolStripItemImageScaling")
            End Sub
        End Class
        Partial Public Class ToolStripLayoutStyleWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ToolStripLayoutStyle")
            End Sub
        End Class
        Partial Public Class ToolStripRenderModeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ToolStripRenderMode")
            End Sub
        End Class
        Partial Public Class ToolStripTextDirectionWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ToolStripTextDirection")
            End Sub
        End Class
        Partial Public Class ToolTipIconWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "ToolTipIcon")
            End Sub
        End Class
        Partial Public Class TreeViewHitTestLocationsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "TreeViewHitTestLocations")
            End Sub
        End Class
        Partial Public Class ViewWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "View")
            End Sub
        End Class
        Partial Public Class VisualStylesWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "VisualStyles")
            End Sub
        End Class
    End Class

    Partial Public Class GlAccountSummaryHistoryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlAccountSummaryHistory")
        End Sub
    End Class

    Partial Public Class GlBatchEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlBatchEntry")
        End Sub
        Public ReadOnly Property BatchNumber As New FieldReadWrite(Of String)(Me, "BatchNumber")
        Public ReadOnly Property Origin As New FieldReadWrite(Of Integer)(Me, "Origin")
        Public ReadOnly Property GlBatchEntry As New GlBatchEntryWindow(Me)
        Partial Public Class GlBatchEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlBatchEntry")
            End Sub
            Public ReadOnly Property BatchNumber As New FieldReadWrite(Of String)(Me, "BatchNumber")
            Public ReadOnly Property Origin As New FieldReadWrite(Of Integer)(Me, "Origin")
        End Class
    End Class

    Partial Public Class GlBudgetReportsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlBudgetReports")
        End Sub
        Public ReadOnly Property MainReports As New MainReportsWindow(Me)
        Partial Public Class MainReportsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "MainReports")
            End Sub
        End Class
    End Class

    Partial Public Class GlBusinessFormEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlBusinessFormEntry")
        End Sub
        Public ReadOnly Property GlBusinessFormEntry As New GlBusinessFormEntryWindow(Me)
        Partial Public Class GlBusinessFormEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlBusinessFormEntry")
            End Sub
        End Class
    End Class

    Partial Public Class GlBusinessFormSetupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlBusinessFormSetup")
        End Sub
        Public ReadOnly Property GlBusinessFormSetup As New GlBusinessFormSetupWindow(Me)
        Partial Public Class GlBusinessFormSetupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlBusinessFormSetup")
            End Sub
            Public ReadOnly Property BusinessFormId As New FieldReadWrite(Of String)(Me, "BusinessFormId")
        End Class
    End Class

    Partial Public Class GlChartOfAccountsReportForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlChartOfAccountsReport")
        End Sub
        Public ReadOnly Property MainReports As New MainReportsWindow(Me)
        Partial Public Class MainReportsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "MainReports")
            End Sub
        End Class
    End Class

    Partial Public Class GlCopyMoveAccountsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlCopyMoveAccounts")
        End Sub
    End Class

    Partial Public Class GlFixedAllocationMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlFixedAllocationMaintenance")
        End Sub
    End Class

    Partial Public Class GlJournalEntryInquiryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlJournalEntryInquiry")
        End Sub
        Public ReadOnly Property JournalEntry As New FieldReadWrite(Of Integer)(Me, "JournalEntry")
        Public ReadOnly Property GlJournalEntryInquiry As New GlJournalEntryInquiryWindow(Me)
        Public ReadOnly Property Tables As New FormTables
        Partial Public Class FormTables
            Public ReadOnly Property GlAccountMstr As New GlAccountMstrTable
            Public ReadOnly Property GlTrxLineWork As New GlTrxLineWorkTable
        End Class
        Partial Public Class GlJournalEntryInquiryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlJournalEntryInquiry")
            End Sub
            Public ReadOnly Property CurrencyViewButton As New ButtonField(Me, "CurrencyViewButton")
            Public ReadOnly Property JournalEntry As New FieldReadWrite(Of Integer)(Me, "JournalEntry")
            Public ReadOnly Property TransactionScroll As New TransactionScrollScroll(Form)
            Partial Public Class TransactionScrollScroll
                Inherits GlJournalEntryInquiryForm.TransactionScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class TransactionScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "TransactionScroll")
            End Sub
            Public ReadOnly Property AccountNumber As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite(Me, "AccountNumber")
            Public ReadOnly Property SequenceLine As New FieldReadWrite(Of Decimal)(Me, "SequenceLine")
        End Class
    End Class

    Partial Public Class GlSegmentMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlSegmentMaintenance")
        End Sub
        Public ReadOnly Property GlSegmentMaintenance As New GlSegmentMaintenanceWindow(Me)
        Partial Public Class GlSegmentMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlSegmentMaintenance")
            End Sub
            Public ReadOnly Property SegmentId As New FieldReadWrite(Of String)(Me, "SegmentId")
            Public ReadOnly Property SegmentNumber As New FieldReadWrite(Of Short)(Me, "SegmentNumber")
        End Class
    End Class

    Partial Public Class GlSeriesPostForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlSeriesPost")
        End Sub
        Public ReadOnly Property SeriesPost As New SeriesPostWindow(Me)
        Partial Public Class SeriesPostWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SeriesPost")
            End Sub
        End Class
    End Class

    Partial Public Class GlTransactionEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlTransactionEntry")
        End Sub
        Public ReadOnly Property GlTransactionEntry As New GlTransactionEntryWindow(Me)
        Partial Public Class GlTransactionEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlTransactionEntry")
            End Sub
            Public ReadOnly Property BatchNumber As New FieldReadWrite(Of String)(Me, "BatchNumber")
            Public ReadOnly Property CurrencyViewButton As New ButtonField(Me, "CurrencyViewButton")
            Public ReadOnly Property JournalEntry As New FieldReadWrite(Of Integer)(Me, "JournalEntry")
            Public ReadOnly Property LocalIntercompany As New FieldReadWrite(Of Boolean)(Me, "LocalIntercompany")
            Public ReadOnly Property Reference As New FieldReadWrite(Of String)(Me, "Reference")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
            Public ReadOnly Property SourceDocument As New FieldReadWrite(Of String)(Me, "SourceDocument")
            Public ReadOnly Property TransactionScroll As New TransactionScrollScroll(Form)
            Partial Public Class TransactionScrollScroll
                Inherits GlTransactionEntryForm.TransactionScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class TransactionScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "TransactionScroll")
            End Sub
            Public ReadOnly Property AccountIndex As New FieldReadWrite(Of Integer)(Me, "AccountIndex")
            Public ReadOnly Property SequenceLine As New FieldReadWrite(Of Decimal)(Me, "SequenceLine")
        End Class
    End Class

    Partial Public Class GlTrialBalanceReportForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlTrialBalanceReport")
        End Sub
    End Class

    Partial Public Class GlUnitAccountMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlUnitAccountMaintenance")
        End Sub
        Public ReadOnly Property GlUnitAccountMaintenance As New GlUnitAccountMaintenanceWindow(Me)
        Partial Public Class GlUnitAccountMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlUnitAccountMaintenance")
            End Sub
            Public ReadOnly Property AccountNumberCs As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberCsComposite(Me, "AccountNumberCs")
        End Class
    End Class

    Partial Public Class GlVariableAllocationMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlVariableAllocationMaintenance")
        End Sub
    End Class

    Partial Public Class GlZoomHistoryTransactionForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("GlZoomHistoryTransaction")
        End Sub
        Public ReadOnly Property GlZoomHistoryTransactions As New GlZoomHistoryTransactionsWindow(Me)
        Partial Public Class GlZoomHistoryTransactionsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "GlZoomHistoryTransactions")
            End Sub
        End Class
    End Class

    Partial Public Class IV_Transfer_EntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IV_Transfer_Entry")
        End Sub
    End Class

    Partial Public Class IvBatchEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvBatchEntry")
        End Sub
        Public ReadOnly Property IvBatchEntry As New IvBatchEntryWindow(Me)
        Partial Public Class IvBatchEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvBatchEntry")
            End Sub
            Public ReadOnly Property BatchNumber As New FieldReadWrite(Of String)(Me, "BatchNumber")
        End Class
    End Class

    Partial Public Class IvBinQuantityEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvBinQuantityEntry")
        End Sub
        Public ReadOnly Property IvBinQuantityEntry As New IvBinQuantityEntryWindow(Me)
        Partial Public Class IvBinQuantityEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvBinQuantityEntry")
            End Sub
            Public ReadOnly Property OkButtonK As New FieldReadWrite(Of String)(Me, "OkButtonK")
        End Class
    End Class

    Partial Public Class IvBinToBinTransferEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvBinToBinTransferEntry")
        End Sub
        Public ReadOnly Property IvBinToBinLotEntry As New IvBinToBinLotEntryWindow(Me)
        Public ReadOnly Property IvBinToBinSerialEntry As New IvBinToBinSerialEntryWindow(Me)
        Public ReadOnly Property IvBinToBinTransferEntry As New IvBinToBinTransferEntryWindow(Me)
        Partial Public Class IvBinToBinLotEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvBinToBinLotEntry")
            End Sub
        End Class
        Partial Public Class IvBinToBinSerialEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvBinToBinSerialEntry")
            End Sub
        End Class
        Partial Public Class IvBinToBinTransferEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvBinToBinTransferEntry")
            End Sub
        End Class
    End Class

    Partial Public Class IvBinToBinTransferInquiryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvBinToBinTransferInquiry")
        End Sub
        Public ReadOnly Property IvBinToBinLotInquiry As New IvBinToBinLotInquiryWindow(Me)
        Public ReadOnly Property IvBinToBinSerialInquiry As New IvBinToBinSerialInquiryWindow(Me)
        Public ReadOnly Property IvBinToBinTransferInquiry As New IvBinToBinTransferInquiryWindow(Me)
        Partial Public Class IvBinToBinLotInquiryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvBinToBinLotInquiry")
            End Sub
        End Class
        Partial Public Class IvBinToBinSerialInquiryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvBinToBinSerialInquiry")
            End Sub
        End Class
        Partial Public Class IvBinToBinTransferInquiryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvBinToBinTransferInquiry")
            End Sub
        End Class
    End Class

    Partial Public Class IvClassMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvClassMaintenance")
        End Sub
        Public ReadOnly Property IvClassMaintenance As New IvClassMaintenanceWindow(Me)
        Partial Public Class IvClassMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvClassMaintenance")
            End Sub
        End Class
    End Class

    Partial Public Class IvDocumentLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvDocumentLookup")
        End Sub
        Public ReadOnly Property IvDocumentLookup As New IvDocumentLookupWindow(Me)
        Partial Public Class IvDocumentLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvDocumentLookup")
            End Sub
            Public ReadOnly Property IvDocumentScroll As New IvDocumentScrollScroll(Form)
            Partial Public Class IvDocumentScrollScroll
                Inherits IvDocumentLookupForm.IvDocumentScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class IvDocumentScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvDocumentScroll")
            End Sub
            Public ReadOnly Property IvDocumentNumber As New FieldReadWrite(Of String)(Me, "IvDocumentNumber")
        End Class
    End Class

    Partial Public Class IvItemCurrMntForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvItemCurrMnt")
        End Sub
        Public ReadOnly Property IvItemCurrMnt As New IvItemCurrMntWindow(Me)
        Partial Public Class IvItemCurrMntWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvItemCurrMnt")
            End Sub
        End Class
    End Class

    Partial Public Class IvItemHistoryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvItemHistory")
        End Sub
    End Class

    Partial Public Class IvItemInquiryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvItemInquiry")
        End Sub
        Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        Public ReadOnly Property IvItemInquiry As New IvItemInquiryWindow(Me)
        Partial Public Class IvItemInquiryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvItemInquiry")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        End Class
    End Class

    Partial Public Class IvItemKitsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvItemKits")
        End Sub
    End Class

    Partial Public Class IvItemMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvItemMaintenance")
        End Sub
        Public ReadOnly Property ClearButton As New ButtonField(Me, "ClearButton")
        Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        Public ReadOnly Property IvItemAdditionalInfo As New IvItemAdditionalInfoWindow(Me)
        Public ReadOnly Property IvItemMaintenance As New IvItemMaintenanceWindow(Me)
        Partial Public Class IvItemAdditionalInfoWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvItemAdditionalInfo")
            End Sub
        End Class
        Partial Public Class IvItemMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvItemMaintenance")
            End Sub
            Public ReadOnly Property ClearButton As New ButtonField(Me, "ClearButton")
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        End Class
    End Class

    Partial Public Class IvItemPriceListMntForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvItemPriceListMnt")
        End Sub
        Public ReadOnly Property IvItemPriceListMnt As New IvItemPriceListMntWindow(Me)
        Partial Public Class IvItemPriceListMntWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvItemPriceListMnt")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property PriceListScroll As New PriceListScrollScroll(Form)
            Partial Public Class PriceListScrollScroll
                Inherits IvItemPriceListMntForm.PriceListScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class PriceListScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PriceListScroll")
            End Sub
            Public ReadOnly Property PriceLevel As New FieldReadWrite(Of String)(Me, "PriceLevel")
        End Class
    End Class

    Partial Public Class IvItemPurchMntForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvItemPurchMnt")
        End Sub
    End Class

    Partial Public Class IvItemQtysLocsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvItemQtysLocs")
        End Sub
        Public ReadOnly Property IvItemQtysLocs As New IvItemQtysLocsWindow(Me)
        Partial Public Class IvItemQtysLocsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvItemQtysLocs")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LocationCode As New FieldReadWrite(Of String)(Me, "LocationCode")
        End Class
    End Class

    Partial Public Class IvItemReportsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvItemReports")
        End Sub
    End Class

    Partial Public Class IvItemStandardCostChangeForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvItemStandardCostChange")
        End Sub
        Public ReadOnly Property IvItemStandardCostChange As New IvItemStandardCostChangeWindow(Me)
        Partial Public Class IvItemStandardCostChangeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvItemStandardCostChange")
            End Sub
        End Class
    End Class

    Partial Public Class IvItemVendorsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvItemVendors")
        End Sub
        Public ReadOnly Property IvItemVendors As New IvItemVendorsWindow(Me)
        Partial Public Class IvItemVendorsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvItemVendors")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
        End Class
    End Class

    Partial Public Class IvLandedCostGroupMntForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvLandedCostGroupMnt")
        End Sub
    End Class

    Partial Public Class IvLandedCostMntForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvLandedCostMnt")
        End Sub
    End Class

    Partial Public Class IvLocationSetupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvLocationSetup")
        End Sub
        Public ReadOnly Property IvLocationSetup As New IvLocationSetupWindow(Me)
        Partial Public Class IvLocationSetupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvLocationSetup")
            End Sub
            Public ReadOnly Property LocationCode As New FieldReadWrite(Of String)(Me, "LocationCode")
        End Class
    End Class

    Partial Public Class IvLotNumberInquiryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvLotNumberInquiry")
        End Sub
        Public ReadOnly Property IvLotNumberInquiry As New IvLotNumberInquiryWindow(Me)
        Partial Public Class IvLotNumberInquiryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvLotNumberInquiry")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property IvLotNumberInquiryScroll As New IvLotNumberInquiryScrollScroll(Form)
            Partial Public Class IvLotNumberInquiryScrollScroll
                Inherits IvLotNumberInquiryForm.IvLotNumberInquiryScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class IvLotNumberInquiryScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvLotNumberInquiryScroll")
            End Sub
            Public ReadOnly Property LotNumber As New FieldReadWrite(Of String)(Me, "LotNumber")
        End Class
    End Class

    Partial Public Class IvPlannersForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvPlanners")
        End Sub
    End Class

    Partial Public Class IvPoGenItemRptForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvPoGenItemRpt")
        End Sub
    End Class

    Partial Public Class IvReconcileForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvReconcile")
        End Sub
        Public ReadOnly Property IvReconcile As New IvReconcileWindow(Me)
        Partial Public Class IvReconcileWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvReconcile")
            End Sub
        End Class
    End Class

    Partial Public Class IvRpItemSiteMntForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvRpItemSiteMnt")
        End Sub
        Public ReadOnly Property IvRpItemSiteMnt As New IvRpItemSiteMntWindow(Me)
        Partial Public Class IvRpItemSiteMntWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvRpItemSiteMnt")
            End Sub
            Public ReadOnly Property BuyerId As New FieldReadWrite(Of String)(Me, "BuyerId")
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LocalPlanner As New FieldReadWrite(Of String)(Me, "LocalPlanner")
            Public ReadOnly Property LocationCode As New FieldReadWrite(Of String)(Me, "LocationCode")
        End Class
    End Class

    Partial Public Class IvRpSiteDefaultsMntForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvRpSiteDefaultsMnt")
        End Sub
    End Class

    Partial Public Class IvSerialNumberInquiryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvSerialNumberInquiry")
        End Sub
        Public ReadOnly Property IvSerialNumberInquiry As New IvSerialNumberInquiryWindow(Me)
        Partial Public Class IvSerialNumberInquiryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvSerialNumberInquiry")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property IvSerialNumberInquiryScroll As New IvSerialNumberInquiryScrollScroll(Form)
            Partial Public Class IvSerialNumberInquiryScrollScroll
                Inherits IvSerialNumberInquiryForm.IvSerialNumberInquiryScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class IvSerialNumberInquiryScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvSerialNumberInquiryScroll")
            End Sub
            Public ReadOnly Property SerialNumber As New FieldReadWrite(Of String)(Me, "SerialNumber")
        End Class
    End Class

    Partial Public Class IvSeriesPostForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvSeriesPost")
        End Sub
        Public ReadOnly Property IvSeriesPost As New IvSeriesPostWindow(Me)
        Partial Public Class IvSeriesPostWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvSeriesPost")
            End Sub
        End Class
    End Class

    Partial Public Class IvSiteBinMntForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvSiteBinMnt")
        End Sub
        Public ReadOnly Property IvSiteBinMnt As New IvSiteBinMntWindow(Me)
        Partial Public Class IvSiteBinMntWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvSiteBinMnt")
            End Sub
            Public ReadOnly Property LocationCode As New FieldReadWrite(Of String)(Me, "LocationCode")
            Public ReadOnly Property LineScroll As New LineScrollScroll(Form)
            Partial Public Class LineScrollScroll
                Inherits IvSiteBinMntForm.LineScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class LineScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LineScroll")
            End Sub
            Public ReadOnly Property Bin As New FieldReadWrite(Of String)(Me, "Bin")
        End Class
    End Class

    Partial Public Class IvStockCountCycleAssignmentForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvStockCountCycleAssignment")
        End Sub
    End Class

    Partial Public Class IvStockCountEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvStockCountEntry")
        End Sub
        Public ReadOnly Property IvStockCountEntry As New IvStockCountEntryWindow(Me)
        Partial Public Class IvStockCountEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvStockCountEntry")
            End Sub
            Public ReadOnly Property StockCountId As New FieldReadWrite(Of String)(Me, "StockCountId")
            Public ReadOnly Property LineScroll As New LineScrollScroll(Form)
            Partial Public Class LineScrollScroll
                Inherits IvStockCountEntryForm.LineScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class LineScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LineScroll")
            End Sub
        End Class
    End Class

    Partial Public Class IvStockCountScheduleMntForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvStockCountScheduleMnt")
        End Sub
        Public ReadOnly Property IvStockCountScheduleMnt As New IvStockCountScheduleMntWindow(Me)
        Partial Public Class IvStockCountScheduleMntWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvStockCountScheduleMnt")
            End Sub
            Public ReadOnly Property StockCountId As New FieldReadWrite(Of String)(Me, "StockCountId")
        End Class
    End Class

    Partial Public Class IvTransactionEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvTransactionEntry")
        End Sub
        Public ReadOnly Property IvDocumentNumber As New FieldReadWrite(Of String)(Me, "IvDocumentNumber")
        Public ReadOnly Property IvDocumentType As New FieldReadWrite(Of Short)(Me, "IvDocumentType")
        Public ReadOnly Property IvTransactionEntry As New IvTransactionEntryWindow(Me)
        Public ReadOnly Property IvTransactionLotNumbers As New IvTransactionLotNumbersWindow(Me)
        Public ReadOnly Property IvTransactionSerialNumbers As New IvTransactionSerialNumbersWindow(Me)
        Partial Public Class IvTransactionEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvTransactionEntry")
            End Sub
            Public ReadOnly Property BatchNumber As New FieldReadWrite(Of String)(Me, "BatchNumber")
            Public ReadOnly Property IvDocumentNumber As New FieldReadWrite(Of String)(Me, "IvDocumentNumber")
            Public ReadOnly Property IvDocumentType As New FieldReadWrite(Of Short)(Me, "IvDocumentType")
            Public ReadOnly Property LocalDefaultSite As New FieldReadWrite(Of String)(Me, "LocalDefaultSite")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
            Public ReadOnly Property IvTransactionScroll As New IvTransactionScrollScroll(Form)
            Partial Public Class IvTransactionScrollScroll
                Inherits IvTransactionEntryForm.IvTransactionScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class IvTransactionLotNumbersWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvTransactionLotNumbers")
            End Sub
            Public ReadOnly Property IvTransactionLotSelected As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.IvTransactionLotSelectedComposite(Me, "IvTransactionLotSelected")
        End Class
        Partial Public Class IvTransactionSerialNumbersWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvTransactionSerialNumbers")
            End Sub
            Public ReadOnly Property LocalSerialNumbersSelected As New FieldReadWrite(Of Decimal)(Me, "LocalSerialNumbersSelected")
            Public ReadOnly Property LocalSerialsSelected As New FieldReadWrite(Of String)(Me, "LocalSerialsSelected")
        End Class
        Partial Public Class IvTransactionScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvTransactionScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LineSeqNumber As New FieldReadWrite(Of Decimal)(Me, "LineSeqNumber")
        End Class
    End Class

    Partial Public Class IvTransactionInquiryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvTransactionInquiry")
        End Sub
        Public ReadOnly Property IvTransactionInquiry As New IvTransactionInquiryWindow(Me)
        Public ReadOnly Property IvTransactionInquiryLots As New IvTransactionInquiryLotsWindow(Me)
        Public ReadOnly Property IvTransactionInquirySerials As New IvTransactionInquirySerialsWindow(Me)
        Partial Public Class IvTransactionInquiryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvTransactionInquiry")
            End Sub
            Public ReadOnly Property DocumentNumber As New FieldReadWrite(Of String)(Me, "DocumentNumber")
            Public ReadOnly Property IvDocumentType As New FieldReadWrite(Of Short)(Me, "IvDocumentType")
            Public ReadOnly Property IvTransactionScroll As New IvTransactionScrollScroll(Form)
            Partial Public Class IvTransactionScrollScroll
                Inherits IvTransactionInquiryForm.IvTransactionScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class IvTransactionInquiryLotsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvTransactionInquiryLots")
            End Sub
            Public ReadOnly Property IvTransactionInquiryLotsScroll As New IvTransactionInquiryLotsScrollScroll(Form)
            Partial Public Class IvTransactionInquiryLotsScrollScroll
                Inherits IvTransactionInquiryForm.IvTransactionInquiryLotsScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class IvTransactionInquirySerialsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvTransactionInquirySerials")
            End Sub
            Public ReadOnly Property IvTransactionInquirySerialsScroll As New IvTransactionInquirySerialsScrollScroll(Form)
            Partial Public Class IvTransactionInquirySerialsScrollScroll
                Inherits IvTransactionInquiryForm.IvTransactionInquirySerialsScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class IvTransactionInquiryLotsScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvTransactionInquiryLotsScroll")
            End Sub
            Public ReadOnly Property SerialLotNumber As New FieldReadWrite(Of String)(Me, "SerialLotNumber")
            Public ReadOnly Property SerialLotSeqNumber As New FieldReadWrite(Of Integer)(Me, "SerialLotSeqNumber")
        End Class
        Partial Public Class IvTransactionInquirySerialsScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvTransactionInquirySerialsScroll")
            End Sub
            Public ReadOnly Property SerialLotNumber As New FieldReadWrite(Of String)(Me, "SerialLotNumber")
        End Class
        Partial Public Class IvTransactionScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvTransactionScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LineSeqNumber As New FieldReadWrite(Of Decimal)(Me, "LineSeqNumber")
        End Class
    End Class

    Partial Public Class IvTransferEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvTransferEntry")
        End Sub
        Public ReadOnly Property IvDocumentNumber As New FieldReadWrite(Of String)(Me, "IvDocumentNumber")
        Public ReadOnly Property IvTransferEntry As New IvTransferEntryWindow(Me)
        Public ReadOnly Property IvTransferLotNumbers As New IvTransferLotNumbersWindow(Me)
        Public ReadOnly Property IvTransferSerialNumbers As New IvTransferSerialNumbersWindow(Me)
        Partial Public Class IvTransferEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvTransferEntry")
            End Sub
            Public ReadOnly Property BatchNumber As New FieldReadWrite(Of String)(Me, "BatchNumber")
            Public ReadOnly Property IvDocumentNumber As New FieldReadWrite(Of String)(Me, "IvDocumentNumber")
            Public ReadOnly Property IvDocumentType As New FieldReadWrite(Of Short)(Me, "IvDocumentType")
            Public ReadOnly Property LocalFromDefaultSite As New FieldReadWrite(Of String)(Me, "LocalFromDefaultSite")
            Public ReadOnly Property LocalToDefaultSite As New FieldReadWrite(Of String)(Me, "LocalToDefaultSite")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
            Public ReadOnly Property IvTransferScroll As New IvTransferScrollScroll(Form)
            Partial Public Class IvTransferScrollScroll
                Inherits IvTransferEntryForm.IvTransferScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class IvTransferLotNumbersWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvTransferLotNumbers")
            End Sub
            Public ReadOnly Property IvTransferSelected As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.IvTransferSelectedComposite(Me, "IvTransferSelected")
        End Class
        Partial Public Class IvTransferSerialNumbersWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvTransferSerialNumbers")
            End Sub
            Public ReadOnly Property LocalSerialNumbersSelected As New FieldReadWrite(Of Decimal)(Me, "LocalSerialNumbersSelected")
            Public ReadOnly Property LocalSerialsSelected As New FieldReadWrite(Of String)(Me, "LocalSerialsSelected")
        End Class
        Partial Public Class IvTransferScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "IvTransferScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LineSeqNumber As New FieldReadWrite(Of Decimal)(Me, "LineSeqNumber")
        End Class
    End Class

    Partial Public Class IvcInvoiceEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("IvcInvoiceEntry")
        End Sub
    End Class

    Partial Public Class LkLinkGroupLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("LkLinkGroupLookup")
        End Sub
    End Class

    Partial Public Class LoginForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("Login")
        End Sub
        Public ReadOnly Property Login As New LoginWindow(Me)
        Partial Public Class LoginWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "Login")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
            Public ReadOnly Property UserId As New FieldReadWrite(Of String)(Me, "UserId")
        End Class
    End Class

    Partial Public Class MainMenuForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("MainMenu")
        End Sub
    End Class

    Partial Public Class McAccountHistoryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("McAccountHistory")
        End Sub
    End Class

    Partial Public Class McAccountMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("McAccountMaintenance")
        End Sub
    End Class

    Partial Public Class McExchangeRateEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("McExchangeRateEntry")
        End Sub
        Public ReadOnly Property McEuroExchangeRateEntry As New McEuroExchangeRateEntryWindow(Me)
        Public ReadOnly Property McExchangeRateEntry As New McExchangeRateEntryWindow(Me)
        Partial Public Class McEuroExchangeRateEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "McEuroExchangeRateEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
        Partial Public Class McExchangeRateEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "McExchangeRateEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class McMassAccountUpdateForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("McMassAccountUpdate")
        End Sub
    End Class

    Partial Public Class NumberAndDateLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("NumberAndDateLookup")
        End Sub
    End Class

    Partial Public Class PaCustomerVendorMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PaCustomerVendorMaintenance")
        End Sub
    End Class

    Partial Public Class PalbEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PalbEntry")
        End Sub
    End Class

    Partial Public Class PalbMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PalbMaintenance")
        End Sub
    End Class

    Partial Public Class Pm1099DetailForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("Pm1099Detail")
        End Sub
        Public ReadOnly Property Pm1099Detail As New Pm1099DetailWindow(Me)
        Partial Public Class Pm1099DetailWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "Pm1099Detail")
            End Sub
        End Class
    End Class

    Partial Public Class PmAddressEftMaintForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmAddressEftMaint")
        End Sub
        Public ReadOnly Property PmAddressEftMaint As New PmAddressEftMaintWindow(Me)
        Partial Public Class PmAddressEftMaintWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PmAddressEftMaint")
            End Sub
        End Class
    End Class

    Partial Public Class PmBatchEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmBatchEntry")
        End Sub
        Public ReadOnly Property PmBatchEntry As New PmBatchEntryWindow(Me)
        Partial Public Class PmBatchEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PmBatchEntry")
            End Sub
            Public ReadOnly Property BatchNumber As New FieldReadWrite(Of String)(Me, "BatchNumber")
            Public ReadOnly Property Origin As New FieldReadWrite(Of Integer)(Me, "Origin")
        End Class
    End Class

    Partial Public Class PmDistributionZoomForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmDistributionZoom")
        End Sub
        Public ReadOnly Property PmDistributionZoom As New PmDistributionZoomWindow(Me)
        Partial Public Class PmDistributionZoomWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PmDistributionZoom")
            End Sub
        End Class
    End Class

    Partial Public Class PmEditCheckBatchForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmEditCheckBatch")
        End Sub
        Public ReadOnly Property EditCheckBatch As New EditCheckBatchWindow(Me)
        Partial Public Class EditCheckBatchWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "EditCheckBatch")
            End Sub
            Public ReadOnly Property BatchNumber As New FieldReadWrite(Of String)(Me, "BatchNumber")
            Public ReadOnly Property Debits As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.DebitsComposite(Me, "Debits")
            Public ReadOnly Property Vendors As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.VendorsComposite(Me, "Vendors")
        End Class
    End Class

    Partial Public Class PmManualPaymentsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmManualPayments")
        End Sub
        Public ReadOnly Property PmManualPayments As New PmManualPaymentsWindow(Me)
        Partial Public Class PmManualPaymentsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PmManualPayments")
            End Sub
        End Class
    End Class

    Partial Public Class PmManualPaymentsZoomForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmManualPaymentsZoom")
        End Sub
        Public ReadOnly Property PmManualPaymentsZoom As New PmManualPaymentsZoomWindow(Me)
        Partial Public Class PmManualPaymentsZoomWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PmManualPaymentsZoom")
            End Sub
        End Class
    End Class

    Partial Public Class PmPaymentEditForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmPaymentEdit")
        End Sub
    End Class

    Partial Public Class PmSeriesPostForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmSeriesPost")
        End Sub
        Public ReadOnly Property PmSeriesPost As New PmSeriesPostWindow(Me)
        Partial Public Class PmSeriesPostWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PmSeriesPost")
            End Sub
        End Class
    End Class

    Partial Public Class PmTransactionEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmTransactionEntry")
        End Sub
        Public ReadOnly Property VoucherNumberWork As New FieldReadWrite(Of String)(Me, "VoucherNumberWork")
        Public ReadOnly Property PmTransactionEntry As New PmTransactionEntryWindow(Me)
        Partial Public Class PmTransactionEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PmTransactionEntry")
            End Sub
            Public ReadOnly Property DocumentType As New SingleSelectList(Of Short)(Me, "DocumentType")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property VoucherNumberWork As New FieldReadWrite(Of String)(Me, "VoucherNumberWork")
            Public ReadOnly Property nameOfForm As New FieldReadWrite(Of String)(Me, "nameOfForm")
        End Class
    End Class

    Partial Public Class PmTransactionEntryDistributionForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmTransactionEntryDistribution")
        End Sub
        Public ReadOnly Property PmTransactionEntryDistribution As New PmTransactionEntryDistributionWindow(Me)
        Public ReadOnly Property Tables As New FormTables
        Partial Public Class FormTables
            Public ReadOnly Property PmDistributionWorkOpen As New PmDistributionWorkOpenTable
        End Class
        Partial Public Class PmTransactionEntryDistributionWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PmTransactionEntryDistribution")
            End Sub
            Public ReadOnly Property DocumentType As New SingleSelectList(Of Short)(Me, "DocumentType")
            Public ReadOnly Property VoucherNumber As New FieldReadWrite(Of String)(Me, "VoucherNumber")
            Public ReadOnly Property DistributionScroll As New DistributionScrollScroll(Form)
            Partial Public Class DistributionScrollScroll
                Inherits PmTransactionEntryDistributionForm.DistributionScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class DistributionScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DistributionScroll")
            End Sub
            Public ReadOnly Property DistributionAccountNumber As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite(Me, "DistributionAccountNumber")
        End Class
    End Class

    Partial Public Class PmTransactionEntryZoomForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmTransactionEntryZoom")
        End Sub
        Public ReadOnly Property PmTransactionEntryZoom As New PmTransactionEntryZoomWindow(Me)
        Partial Public Class PmTransactionEntryZoomWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PmTransactionEntryZoom")
            End Sub
            Public ReadOnly Property DocumentType As New SingleSelectList(Of Short)(Me, "DocumentType")
            Public ReadOnly Property VoucherNumber As New FieldReadWrite(Of String)(Me, "VoucherNumber")
        End Class
    End Class

    Partial Public Class PmVendorAddressForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmVendorAddress")
        End Sub
        Public ReadOnly Property PmVendorAddress As New PmVendorAddressWindow(Me)
        Partial Public Class PmVendorAddressWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PmVendorAddress")
            End Sub
            Public ReadOnly Property Address1 As New FieldReadWrite(Of String)(Me, "Address1")
            Public ReadOnly Property Address2 As New FieldReadWrite(Of String)(Me, "Address2")
            Public ReadOnly Property AddressCode As New FieldReadWrite(Of String)(Me, "AddressCode")
            Public ReadOnly Property City As New FieldReadWrite(Of String)(Me, "City")
            Public ReadOnly Property Country As New FieldReadWrite(Of String)(Me, "Country")
            Public ReadOnly Property State As New FieldReadWrite(Of String)(Me, "State")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property ZipCode As New FieldReadWrite(Of String)(Me, "ZipCode")
        End Class
    End Class

    Partial Public Class PmVendorInquiryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmVendorInquiry")
        End Sub
        Public ReadOnly Property PmVendorInquiry As New PmVendorInquiryWindow(Me)
        Partial Public Class PmVendorInquiryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PmVendorInquiry")
            End Sub
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
        End Class
    End Class

    Partial Public Class PmVendorMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmVendorMaintenance")
        End Sub
        Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
        Public ReadOnly Property PmVendorMaintenance As New PmVendorMaintenanceWindow(Me)
        Partial Public Class PmVendorMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PmVendorMaintenance")
            End Sub
            Public ReadOnly Property Address1 As New FieldReadWrite(Of String)(Me, "Address1")
            Public ReadOnly Property Address2 As New FieldReadWrite(Of String)(Me, "Address2")
            Public ReadOnly Property City As New FieldReadWrite(Of String)(Me, "City")
            Public ReadOnly Property Country As New FieldReadWrite(Of String)(Me, "Country")
            Public ReadOnly Property State As New FieldReadWrite(Of String)(Me, "State")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property ZipCode As New FieldReadWrite(Of String)(Me, "ZipCode")
        End Class
    End Class

    Partial Public Class PmVoidPaymentsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmVoidPayments")
        End Sub
        Public ReadOnly Property PmVoidPayments As New PmVoidPaymentsWindow(Me)
        Partial Public Class PmVoidPaymentsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PmVoidPayments")
            End Sub
            Public ReadOnly Property PaymentScroll As New PaymentScrollScroll(Form)
            Partial Public Class PaymentScrollScroll
                Inherits PmVoidPaymentsForm.PaymentScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class PaymentScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PaymentScroll")
            End Sub
            Public ReadOnly Property DocumentNumber As New FieldReadWrite(Of String)(Me, "DocumentNumber")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property VoucherNumber As New FieldReadWrite(Of String)(Me, "VoucherNumber")
        End Class
    End Class

    Partial Public Class PmVoidVouchersForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PmVoidVouchers")
        End Sub
        Public ReadOnly Property PmVoidVouchers As New PmVoidVouchersWindow(Me)
        Partial Public Class PmVoidVouchersWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PmVoidVouchers")
            End Sub
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property TransactionsScroll As New TransactionsScrollScroll(Form)
            Partial Public Class TransactionsScrollScroll
                Inherits PmVoidVouchersForm.TransactionsScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class TransactionsScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "TransactionsScroll")
            End Sub
            Public ReadOnly Property DocumentNumber As New FieldReadWrite(Of String)(Me, "DocumentNumber")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property VoucherNumber As New FieldReadWrite(Of String)(Me, "VoucherNumber")
        End Class
    End Class

    Partial Public Class PopBatchEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopBatchEntry")
        End Sub
        Public ReadOnly Property PopBatchEntry As New PopBatchEntryWindow(Me)
        Partial Public Class PopBatchEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopBatchEntry")
            End Sub
        End Class
    End Class

    Partial Public Class PopDistributionEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopDistributionEntry")
        End Sub
        Public ReadOnly Property PopDistributionEntry As New PopDistributionEntryWindow(Me)
        Partial Public Class PopDistributionEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopDistributionEntry")
            End Sub
            Public ReadOnly Property ReceiptNumber As New FieldReadWrite(Of String)(Me, "ReceiptNumber")
            Public ReadOnly Property DistScroll As New DistScrollScroll(Form)
            Partial Public Class DistScrollScroll
                Inherits PopDistributionEntryForm.DistScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class DistScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DistScroll")
            End Sub
            Public ReadOnly Property AccountNumber As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite(Me, "AccountNumber")
            Public ReadOnly Property SequenceNumber As New FieldReadWrite(Of Integer)(Me, "SequenceNumber")
        End Class
    End Class

    Partial Public Class PopDocumentLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopDocumentLookup")
        End Sub
        Public ReadOnly Property IncludeGb As New FieldReadWrite(Of Boolean)(Me, "IncludeGb")
        Public ReadOnly Property LocalSortBy As New FieldReadWrite(Of Integer)(Me, "LocalSortBy")
        Public ReadOnly Property PopDocumentLookup As New PopDocumentLookupWindow(Me)
        Public ReadOnly Property PopPoLookup As New PopPoLookupWindow(Me)
        Partial Public Class PopDocumentLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopDocumentLookup")
            End Sub
            Public ReadOnly Property IncludeGb As New FieldReadWrite(Of Boolean)(Me, "IncludeGb")
            Public ReadOnly Property LocalSortBy As New FieldReadWrite(Of Integer)(Me, "LocalSortBy")
            Public ReadOnly Property PopPoLookup As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.PopPoLookupComposite(Me, "PopPoLookup")
            Public ReadOnly Property DocumentScroll As New DocumentScrollScroll(Form)
            Partial Public Class DocumentScrollScroll
                Inherits PopDocumentLookupForm.DocumentScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class PopPoLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopPoLookup")
            End Sub
        End Class
        Partial Public Class DocumentScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DocumentScroll")
            End Sub
            Public ReadOnly Property PoNumber As New FieldReadWrite(Of String)(Me, "PoNumber")
        End Class
    End Class

    Partial Public Class PopInquiryDistributionForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopInquiryDistribution")
        End Sub
        Public ReadOnly Property PopInquiryDistribution As New PopInquiryDistributionWindow(Me)
        Partial Public Class PopInquiryDistributionWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopInquiryDistribution")
            End Sub
        End Class
    End Class

    Partial Public Class PopInquiryInvoiceEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopInquiryInvoiceEntry")
        End Sub
        Public ReadOnly Property PopReceiptNumber As New FieldReadWrite(Of String)(Me, "PopReceiptNumber")
        Public ReadOnly Property PopInquiryInvoiceEntry As New PopInquiryInvoiceEntryWindow(Me)
        Partial Public Class PopInquiryInvoiceEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopInquiryInvoiceEntry")
            End Sub
            Public ReadOnly Property PopReceiptNumber As New FieldReadWrite(Of String)(Me, "PopReceiptNumber")
        End Class
    End Class

    Partial Public Class PopInquiryPoEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopInquiryPoEntry")
        End Sub
        Public ReadOnly Property PoNumber As New FieldReadWrite(Of String)(Me, "PoNumber")
        Public ReadOnly Property PopInquiryPoEntry As New PopInquiryPoEntryWindow(Me)
        Partial Public Class PopInquiryPoEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopInquiryPoEntry")
            End Sub
            Public ReadOnly Property Ord As New FieldReadWrite(Of Integer)(Me, "Ord")
            Public ReadOnly Property PoNumber As New FieldReadWrite(Of String)(Me, "PoNumber")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property LineScroll As New LineScrollScroll(Form)
            Partial Public Class LineScrollScroll
                Inherits PopInquiryPoEntryForm.LineScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class LineScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LineScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LineNumber As New FieldReadWrite(Of Short)(Me, "LineNumber")
        End Class
    End Class

    Partial Public Class PopInquiryPoItemDetailForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopInquiryPoItemDetail")
        End Sub
        Public ReadOnly Property PopInquiryPurchasingItemDetail As New PopInquiryPurchasingItemDetailWindow(Me)
        Partial Public Class PopInquiryPurchasingItemDetailWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopInquiryPurchasingItemDetail")
            End Sub
        End Class
    End Class

    Partial Public Class PopInquiryRecItemDetailForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopInquiryRecItemDetail")
        End Sub
        Public ReadOnly Property PopInquiryReceivingsItemDetail As New PopInquiryReceivingsItemDetailWindow(Me)
        Partial Public Class PopInquiryReceivingsItemDetailWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopInquiryReceivingsItemDetail")
            End Sub
        End Class
    End Class

    Partial Public Class PopInquiryReceivingsEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopInquiryReceivingsEntry")
        End Sub
        Public ReadOnly Property PopInquiryReceivingsEntry As New PopInquiryReceivingsEntryWindow(Me)
        Partial Public Class PopInquiryReceivingsEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopInquiryReceivingsEntry")
            End Sub
        End Class
    End Class

    Partial Public Class PopInquirySerialLotForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopInquirySerialLot")
        End Sub
        Public ReadOnly Property PopInquirySerialLot As New PopInquirySerialLotWindow(Me)
        Partial Public Class PopInquirySerialLotWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopInquirySerialLot")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property PopReceiptNumber As New FieldReadWrite(Of String)(Me, "PopReceiptNumber")
            Public ReadOnly Property SerialLotScroll As New SerialLotScrollScroll(Form)
            Partial Public Class SerialLotScrollScroll
                Inherits PopInquirySerialLotForm.SerialLotScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class SerialLotScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SerialLotScroll")
            End Sub
            Public ReadOnly Property SerialLotNumber As New FieldReadWrite(Of String)(Me, "SerialLotNumber")
        End Class
    End Class

    Partial Public Class PopInvoiceEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopInvoiceEntry")
        End Sub
        Public ReadOnly Property PopReceiptNumber As New FieldReadWrite(Of String)(Me, "PopReceiptNumber")
        Public ReadOnly Property PopInvoiceEntry As New PopInvoiceEntryWindow(Me)
        Partial Public Class PopInvoiceEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopInvoiceEntry")
            End Sub
            Public ReadOnly Property BatchNumber As New FieldReadWrite(Of String)(Me, "BatchNumber")
            Public ReadOnly Property CurrencyViewButton As New ButtonField(Me, "CurrencyViewButton")
            Public ReadOnly Property PopReceiptNumber As New FieldReadWrite(Of String)(Me, "PopReceiptNumber")
            Public ReadOnly Property ReceiptDate As New FieldReadWrite(Of DateTime)(Me, "ReceiptDate")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
            Public ReadOnly Property VendorDocumentNumber As New FieldReadWrite(Of String)(Me, "VendorDocumentNumber")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property VendorName As New FieldReadWrite(Of String)(Me, "VendorName")
            Public ReadOnly Property LineScroll As New LineScrollScroll(Form)
            Partial Public Class LineScrollScroll
                Inherits PopInvoiceEntryForm.LineScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class LineScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LineScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property MatchedToShipment As New FieldReadWrite(Of String)(Me, "MatchedToShipment")
            Public ReadOnly Property PoNumber As New FieldReadWrite(Of String)(Me, "PoNumber")
            Public ReadOnly Property ReceiptLineNumber As New FieldReadWrite(Of Integer)(Me, "ReceiptLineNumber")
        End Class
    End Class

    Partial Public Class PopLotEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopLotEntry")
        End Sub
        Public ReadOnly Property PopLotEntry As New PopLotEntryWindow(Me)
        Partial Public Class PopLotEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopLotEntry")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property PopReceiptLineData As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.PopReceiptLineDataComposite(Me, "PopReceiptLineData")
            Public ReadOnly Property SelectedScroll As New SelectedScrollScroll(Form)
            Partial Public Class SelectedScrollScroll
                Inherits PopLotEntryForm.SelectedScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class SelectedScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SelectedScroll")
            End Sub
            Public ReadOnly Property SerialLotNumber As New FieldReadWrite(Of String)(Me, "SerialLotNumber")
        End Class
    End Class

    Partial Public Class PopPoEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopPoEntry")
        End Sub
        Public ReadOnly Property LocalActionsButton As New ButtonField(Me, "LocalActionsButton")
        Public ReadOnly Property PopPoEntry As New PopPoEntryWindow(Me)
        Partial Public Class PopPoEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopPoEntry")
            End Sub
            Public ReadOnly Property CurrencyViewButton As New ButtonField(Me, "CurrencyViewButton")
            Public ReadOnly Property LocalActionsButton As New ButtonField(Me, "LocalActionsButton")
            Public ReadOnly Property Ord As New FieldReadWrite(Of Integer)(Me, "Ord")
            Public ReadOnly Property PoNumber As New FieldReadWrite(Of String)(Me, "PoNumber")
            Public ReadOnly Property PoType As New FieldReadWrite(Of Short)(Me, "PoType")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property LineScroll As New LineScrollScroll(Form)
            Partial Public Class LineScrollScroll
                Inherits PopPoEntryForm.LineScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class LineScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LineScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LineNumber As New FieldReadWrite(Of Short)(Me, "LineNumber")
        End Class
    End Class

    Partial Public Class PopPoItemDetailEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopPoItemDetailEntry")
        End Sub
        Public ReadOnly Property PopPoItemDetailEntry As New PopPoItemDetailEntryWindow(Me)
        Partial Public Class PopPoItemDetailEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopPoItemDetailEntry")
            End Sub
        End Class
    End Class

    Partial Public Class PopPoItemLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopPoItemLookup")
        End Sub
    End Class

    Partial Public Class PopPoLineForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopPoLine")
        End Sub
        Public ReadOnly Property Functions As New FormFunctions
        Partial Public Class FormFunctions
            Public ReadOnly Property DelForPo As New DelForPoFunction
        End Class
        Partial Public Class DelForPoFunction
            Inherits DictionaryScript
            Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
            Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
            Public Sub New()
                MyBase.New("DelForPo")
            End Sub
            Public Function Invoke(ParamArray args() As Object) As Object
                Dim e As New InvokeEventArgs()
                e.SetParams(args)
                RaiseEvent InvokeBeforeOriginal(Me, e)
                If Not e.Cancel Then e.result = Run(e)
                RaiseEvent InvokeAfterOriginal(Me, e)
                Return e.result
            End Function
            Partial Public Class InvokeEventArgs
                Inherits ScriptEventArgs
            End Class
        End Class
    End Class

    Partial Public Class PopReceiptLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopReceiptLookup")
        End Sub
    End Class

    Partial Public Class PopReceivingsEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopReceivingsEntry")
        End Sub
        Public ReadOnly Property PopReceivingsEntry As New PopReceivingsEntryWindow(Me)
        Partial Public Class PopReceivingsEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopReceivingsEntry")
            End Sub
            Public ReadOnly Property BatchNumber As New FieldReadWrite(Of String)(Me, "BatchNumber")
            Public ReadOnly Property CurrencyViewButton As New ButtonField(Me, "CurrencyViewButton")
            Public ReadOnly Property PopReceiptNumber As New FieldReadWrite(Of String)(Me, "PopReceiptNumber")
            Public ReadOnly Property PopType As New SingleSelectList(Of Short)(Me, "PopType")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
            Public ReadOnly Property VendorDocumentNumber As New FieldReadWrite(Of String)(Me, "VendorDocumentNumber")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property VendorName As New FieldReadWrite(Of String)(Me, "VendorName")
            Public ReadOnly Property LineScroll As New LineScrollScroll(Form)
            Partial Public Class LineScrollScroll
                Inherits PopReceivingsEntryForm.LineScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class LineScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LineScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property ReceiptLineNumber As New FieldReadWrite(Of Integer)(Me, "ReceiptLineNumber")
        End Class
    End Class

    Partial Public Class PopRequisitionEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopRequisitionEntry")
        End Sub
        Public ReadOnly Property PopRequisitionEntry As New PopRequisitionEntryWindow(Me)
        Partial Public Class PopRequisitionEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopRequisitionEntry")
            End Sub
        End Class
    End Class

    Partial Public Class PopRequisitionInquiryZoomForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopRequisitionInquiryZoom")
        End Sub
        Public ReadOnly Property PopRequisitionInquiryZoom As New PopRequisitionInquiryZoomWindow(Me)
        Partial Public Class PopRequisitionInquiryZoomWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopRequisitionInquiryZoom")
            End Sub
        End Class
    End Class

    Partial Public Class PopSerialEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PopSerialEntry")
        End Sub
        Public ReadOnly Property PopSerialEntry As New PopSerialEntryWindow(Me)
        Partial Public Class PopSerialEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PopSerialEntry")
            End Sub
            Public ReadOnly Property IsColumnFormatVisible As New FieldReadWrite(Of Boolean)(Me, "IsColumnFormatVisible")
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property PopReceiptLineData As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.PopReceiptLineDataComposite(Me, "PopReceiptLineData")
            Public ReadOnly Property SelectedScroll As New SelectedScrollScroll(Form)
            Partial Public Class SelectedScrollScroll
                Inherits PopSerialEntryForm.SelectedScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class SelectedScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SelectedScroll")
            End Sub
            Public ReadOnly Property SerialLotNumber As New FieldReadWrite(Of String)(Me, "SerialLotNumber")
            Public ReadOnly Property SerialLotSeqNumber As New FieldReadWrite(Of Integer)(Me, "SerialLotSeqNumber")
        End Class
    End Class

    Partial Public Class PorReturnsEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PorReturnsEntry")
        End Sub
        Public ReadOnly Property PorReturnsEntry As New PorReturnsEntryWindow(Me)
        Partial Public Class PorReturnsEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PorReturnsEntry")
            End Sub
        End Class
    End Class

    Partial Public Class RmAddressEftMaintForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("RmAddressEftMaint")
        End Sub
        Public ReadOnly Property RmAddressEftMaint As New RmAddressEftMaintWindow(Me)
        Partial Public Class RmAddressEftMaintWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RmAddressEftMaint")
            End Sub
        End Class
    End Class

    Partial Public Class RmBatchEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("RmBatchEntry")
        End Sub
        Public ReadOnly Property RmBatchEntry As New RmBatchEntryWindow(Me)
        Partial Public Class RmBatchEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RmBatchEntry")
            End Sub
            Public ReadOnly Property BatchNumber As New FieldReadWrite(Of String)(Me, "BatchNumber")
            Public ReadOnly Property Origin As New FieldReadWrite(Of Integer)(Me, "Origin")
        End Class
    End Class

    Partial Public Class RmCashApplyForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("RmCashApply")
        End Sub
        Public ReadOnly Property RmApplyDocument As New RmApplyDocumentWindow(Me)
        Partial Public Class RmApplyDocumentWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RmApplyDocument")
            End Sub
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
            Public ReadOnly Property DocumentNumber As New FieldReadWrite(Of String)(Me, "DocumentNumber")
            Public ReadOnly Property RmAppliedDocumentScroll As New RmAppliedDocumentScrollScroll(Form)
            Partial Public Class RmAppliedDocumentScrollScroll
                Inherits RmCashApplyForm.RmAppliedDocumentScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class RmAppliedDocumentScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RmAppliedDocumentScroll")
            End Sub
            Public ReadOnly Property DocumentNumber As New FieldReadWrite(Of String)(Me, "DocumentNumber")
        End Class
    End Class

    Partial Public Class RmCashReceiptsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("RmCashReceipts")
        End Sub
        Public ReadOnly Property DocumentNumber As New FieldReadWrite(Of String)(Me, "DocumentNumber")
        Public ReadOnly Property RmCashReceipts As New RmCashReceiptsWindow(Me)
        Partial Public Class RmCashReceiptsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RmCashReceipts")
            End Sub
            Public ReadOnly Property DocumentNumber As New FieldReadWrite(Of String)(Me, "DocumentNumber")
        End Class
    End Class

    Partial Public Class RmCustomerAddressForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("RmCustomerAddress")
        End Sub
        Public ReadOnly Property RmCustomerAddress As New RmCustomerAddressWindow(Me)
        Partial Public Class RmCustomerAddressWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RmCustomerAddress")
            End Sub
            Public ReadOnly Property Address1 As New FieldReadWrite(Of String)(Me, "Address1")
            Public ReadOnly Property Address2 As New FieldReadWrite(Of String)(Me, "Address2")
            Public ReadOnly Property AddressCode As New FieldReadWrite(Of String)(Me, "AddressCode")
            Public ReadOnly Property City As New FieldReadWrite(Of String)(Me, "City")
            Public ReadOnly Property Country As New FieldReadWrite(Of String)(Me, "Country")
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
            Public ReadOnly Property State As New FieldReadWrite(Of String)(Me, "State")
            Public ReadOnly Property Zip As New FieldReadWrite(Of String)(Me, "Zip")
        End Class
    End Class

    Partial Public Class RmCustomerInquiryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("RmCustomerInquiry")
        End Sub
        Public ReadOnly Property RmCustomerInquiry As New RmCustomerInquiryWindow(Me)
        Partial Public Class RmCustomerInquiryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RmCustomerInquiry")
            End Sub
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
        End Class
    End Class

    Partial Public Class RmCustomerMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("RmCustomerMaintenance")
        End Sub
        Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
        Public ReadOnly Property RmCustomerMaintenance As New RmCustomerMaintenanceWindow(Me)
        Partial Public Class RmCustomerMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RmCustomerMaintenance")
            End Sub
            Public ReadOnly Property Address1 As New FieldReadWrite(Of String)(Me, "Address1")
            Public ReadOnly Property Address2 As New FieldReadWrite(Of String)(Me, "Address2")
            Public ReadOnly Property City As New FieldReadWrite(Of String)(Me, "City")
            Public ReadOnly Property Country As New FieldReadWrite(Of String)(Me, "Country")
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
            Public ReadOnly Property State As New FieldReadWrite(Of String)(Me, "State")
            Public ReadOnly Property Zip As New FieldReadWrite(Of String)(Me, "Zip")
        End Class
    End Class

    Partial Public Class RmNationalAccountsLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("RmNationalAccountsLookup")
        End Sub
    End Class

    Partial Public Class RmSalesEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("RmSalesEntry")
        End Sub
        Public ReadOnly Property DocumentType As New SingleSelectList(Of Short)(Me, "DocumentType")
        Public ReadOnly Property RmDocumentNumberWork As New FieldReadWrite(Of String)(Me, "RmDocumentNumberWork")
        Public ReadOnly Property RmSalesEntry As New RmSalesEntryWindow(Me)
        Partial Public Class RmSalesEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RmSalesEntry")
            End Sub
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
            Public ReadOnly Property DocumentType As New SingleSelectList(Of Short)(Me, "DocumentType")
            Public ReadOnly Property RmDocumentNumberWork As New FieldReadWrite(Of String)(Me, "RmDocumentNumberWork")
        End Class
    End Class

    Partial Public Class RmSalesInquiryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("RmSalesInquiry")
        End Sub
        Public ReadOnly Property RmSalesInquiry As New RmSalesInquiryWindow(Me)
        Partial Public Class RmSalesInquiryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RmSalesInquiry")
            End Sub
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
            Public ReadOnly Property DocumentNumber As New FieldReadWrite(Of String)(Me, "DocumentNumber")
            Public ReadOnly Property DocumentTypeName As New FieldReadWrite(Of String)(Me, "DocumentTypeName")
        End Class
    End Class

    Partial Public Class RmSalesTerritoryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("RmSalesTerritory")
        End Sub
        Public ReadOnly Property RmSalesTerritory As New RmSalesTerritoryWindow(Me)
        Partial Public Class RmSalesTerritoryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RmSalesTerritory")
            End Sub
            Public ReadOnly Property SalesTerritory As New FieldReadWrite(Of String)(Me, "SalesTerritory")
        End Class
    End Class

    Partial Public Class RmSalespersonForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("RmSalesperson")
        End Sub
        Public ReadOnly Property RmSalesperson As New RmSalespersonWindow(Me)
        Partial Public Class RmSalespersonWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RmSalesperson")
            End Sub
            Public ReadOnly Property SalespersonId As New FieldReadWrite(Of String)(Me, "SalespersonId")
        End Class
    End Class

    Partial Public Class RmSeriesPostForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("RmSeriesPost")
        End Sub
        Public ReadOnly Property RmSeriesPost As New RmSeriesPostWindow(Me)
        Partial Public Class RmSeriesPostWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "RmSeriesPost")
            End Sub
        End Class
    End Class

    Partial Public Class SalesDocLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SalesDocLookup")
        End Sub
    End Class

    Partial Public Class Sop50040MultiCurrencyAmountsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("Sop50040MultiCurrencyAmounts")
        End Sub
    End Class

    Partial Public Class SopAddressEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopAddressEntry")
        End Sub
        Public ReadOnly Property SopAddressEntry As New SopAddressEntryWindow(Me)
        Partial Public Class SopAddressEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopAddressEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class SopAllocateFulfillOptionsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopAllocateFulfillOptions")
        End Sub
        Public ReadOnly Property SopAllocateFulfillOptions As New SopAllocateFulfillOptionsWindow(Me)
        Partial Public Class SopAllocateFulfillOptionsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopAllocateFulfillOptions")
            End Sub
        End Class
    End Class

    Partial Public Class SopBatchEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopBatchEntry")
        End Sub
        Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        Public ReadOnly Property SopBatchEntry As New SopBatchEntryWindow(Me)
        Partial Public Class SopBatchEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopBatchEntry")
            End Sub
            Public ReadOnly Property BatchNumber As New FieldReadWrite(Of String)(Me, "BatchNumber")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class SopBoAllocationForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopBoAllocation")
        End Sub
        Public ReadOnly Property Preview As New PreviewWindow(Me)
        Partial Public Class PreviewWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "Preview")
            End Sub
            Public ReadOnly Property Scroll As New ScrollScroll(Form)
            Partial Public Class ScrollScroll
                Inherits SopBoAllocationForm.ScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class ScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "Scroll")
            End Sub
        End Class
    End Class

    Partial Public Class SopCommentEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopCommentEntry")
        End Sub
        Public ReadOnly Property SopCommentEntry As New SopCommentEntryWindow(Me)
        Partial Public Class SopCommentEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopCommentEntry")
            End Sub
            Public ReadOnly Property OkButtonK As New FieldReadWrite(Of String)(Me, "OkButtonK")
        End Class
    End Class

    Partial Public Class SopCustomerDetailEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopCustomerDetailEntry")
        End Sub
        Public ReadOnly Property SopCustomerDetailEntry As New SopCustomerDetailEntryWindow(Me)
        Partial Public Class SopCustomerDetailEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopCustomerDetailEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class SopCustomerItemMntForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopCustomerItemMnt")
        End Sub
        Public ReadOnly Property SopCustomerItemMnt As New SopCustomerItemMntWindow(Me)
        Partial Public Class SopCustomerItemMntWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopCustomerItemMnt")
            End Sub
            Public ReadOnly Property CustomerItemNumber As New FieldReadWrite(Of String)(Me, "CustomerItemNumber")
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        End Class
    End Class

    Partial Public Class SopDateEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopDateEntry")
        End Sub
        Public ReadOnly Property SopDateEntry As New SopDateEntryWindow(Me)
        Partial Public Class SopDateEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopDateEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class SopDocAttachFilesForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopDocAttachFiles")
        End Sub
    End Class

    Partial Public Class SopDocumentDetailEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopDocumentDetailEntry")
        End Sub
        Public ReadOnly Property SopDocumentDetailEntry As New SopDocumentDetailEntryWindow(Me)
        Partial Public Class SopDocumentDetailEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopDocumentDetailEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class SopDocumentLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopDocumentLookup")
        End Sub
        Public ReadOnly Property IncludeGb As New FieldReadWrite(Of Boolean)(Me, "IncludeGb")
        Public ReadOnly Property LocalRestrictToSopType As New FieldReadWrite(Of Short)(Me, "LocalRestrictToSopType")
        Public ReadOnly Property LocalWhatToDisplay As New FieldReadWrite(Of Integer)(Me, "LocalWhatToDisplay")
        Public ReadOnly Property RedisplayButton As New ButtonField(Me, "RedisplayButton")
        Public ReadOnly Property SopNumber As New FieldReadWrite(Of String)(Me, "SopNumber")
        Public ReadOnly Property SopSortBy As New FieldReadWrite(Of Integer)(Me, "SopSortBy")
        Public ReadOnly Property SopType As New FieldReadWrite(Of Short)(Me, "SopType")
        Public ReadOnly Property TrxSource As New FieldReadWrite(Of String)(Me, "TrxSource")
        Public ReadOnly Property SopDocumentLookup As New SopDocumentLookupWindow(Me)
        Public ReadOnly Property Procedures As New FormProcedures
        Partial Public Class FormProcedures
            Public ReadOnly Property Open As New OpenProcedure
        End Class
        Partial Public Class OpenProcedure
            Inherits DictionaryScript
            Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
            Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
            Public Sub New()
                MyBase.New("Open")
            End Sub
            Public Function Invoke(ParamArray args() As Object) As Object
                Dim e As New InvokeEventArgs()
                e.SetParams(args)
                RaiseEvent InvokeBeforeOriginal(Me, e)
                If Not e.Cancel Then e.result = Run(e)
                RaiseEvent InvokeAfterOriginal(Me, e)
                Return e.result
            End Function
            Partial Public Class InvokeEventArgs
                Inherits ScriptEventArgs
            End Class
        End Class
        Partial Public Class SopDocumentLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopDocumentLookup")
            End Sub
            Public ReadOnly Property IncludeGb As New FieldReadWrite(Of Boolean)(Me, "IncludeGb")
            Public ReadOnly Property LocalRestrictToSopType As New FieldReadWrite(Of Short)(Me, "LocalRestrictToSopType")
            Public ReadOnly Property LocalWhatToDisplay As New FieldReadWrite(Of Integer)(Me, "LocalWhatToDisplay")
            Public ReadOnly Property RedisplayButton As New ButtonField(Me, "RedisplayButton")
            Public ReadOnly Property SopNumber As New FieldReadWrite(Of String)(Me, "SopNumber")
            Public ReadOnly Property SopSortBy As New FieldReadWrite(Of Integer)(Me, "SopSortBy")
            Public ReadOnly Property SopType As New FieldReadWrite(Of Short)(Me, "SopType")
            Public ReadOnly Property TrxSource As New FieldReadWrite(Of String)(Me, "TrxSource")
            Public ReadOnly Property DocumentScroll As New DocumentScrollScroll(Form)
            Partial Public Class DocumentScrollScroll
                Inherits SopDocumentLookupForm.DocumentScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class DocumentScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "DocumentScroll")
            End Sub
            Public ReadOnly Property SopNumber As New FieldReadWrite(Of String)(Me, "SopNumber")
        End Class
    End Class

    Partial Public Class SopEDocumentMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopEDocumentMaintenance")
        End Sub
    End Class

    Partial Public Class SopEditDocumentsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopEditDocuments")
        End Sub
    End Class

    Partial Public Class SopEmailDetailEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopEmailDetailEntry")
        End Sub
        Public ReadOnly Property EmailDetailEntry As New EmailDetailEntryWindow(Me)
        Partial Public Class EmailDetailEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "EmailDetailEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class SopEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopEntry")
        End Sub
        Public ReadOnly Property ActionButton As New ButtonField(Me, "ActionButton")
        Public ReadOnly Property BatchNumber As New FieldReadWrite(Of String)(Me, "BatchNumber")
        Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        Public ReadOnly Property SopEntry As New SopEntryWindow(Me)
        Public ReadOnly Property SopPaymentTermsEntry As New SopPaymentTermsEntryWindow(Me)
        Partial Public Class SopEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopEntry")
            End Sub
            Public ReadOnly Property ActionButton As New ButtonField(Me, "ActionButton")
            Public ReadOnly Property BatchNumber As New FieldReadWrite(Of String)(Me, "BatchNumber")
            Public ReadOnly Property CurrencyViewButton As New ButtonField(Me, "CurrencyViewButton")
            Public ReadOnly Property CustomerName As New FieldReadWrite(Of String)(Me, "CustomerName")
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
            Public ReadOnly Property IvDocumentNumber As New FieldReadWrite(Of String)(Me, "IvDocumentNumber")
            Public ReadOnly Property IvDocumentType As New FieldReadWrite(Of Short)(Me, "IvDocumentType")
            Public ReadOnly Property LocalFromDefaultSite As New FieldReadWrite(Of String)(Me, "LocalFromDefaultSite")
            Public ReadOnly Property LocalToDefaultSite As New FieldReadWrite(Of String)(Me, "LocalToDefaultSite")
            Public ReadOnly Property Only As New FieldReadWrite(Of String)(Me, "Only")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
            Public ReadOnly Property SopNumber As New FieldReadWrite(Of String)(Me, "SopNumber")
            Public ReadOnly Property SopType As New FieldReadWrite(Of Short)(Me, "SopType")
            Public ReadOnly Property SopTypeDatabase As New FieldReadWrite(Of Short)(Me, "SopTypeDatabase")
            Public ReadOnly Property VoucherNumberWork As New FieldReadWrite(Of String)(Me, "VoucherNumberWork")
            Public ReadOnly Property LineScroll As New LineScrollScroll(Form)
            Partial Public Class LineScrollScroll
                Inherits SopEntryForm.LineScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class SopPaymentTermsEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopPaymentTermsEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
        Partial Public Class LineScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LineScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LineItemSequence As New FieldReadWrite(Of Integer)(Me, "LineItemSequence")
        End Class
    End Class

    Partial Public Class SopInquiryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopInquiry")
        End Sub
        Public ReadOnly Property SopInquiry As New SopInquiryWindow(Me)
        Public ReadOnly Property Procedures As New FormProcedures
        Partial Public Class FormProcedures
            Public ReadOnly Property Open As New OpenProcedure
        End Class
        Partial Public Class OpenProcedure
            Inherits DictionaryScript
            Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
            Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
            Public Sub New()
                MyBase.New("Open")
            End Sub
            Public Function Invoke(ParamArray args() As Object) As Object
                Dim e As New InvokeEventArgs()
                e.SetParams(args)
                RaiseEvent InvokeBeforeOriginal(Me, e)
                If Not e.Cancel Then e.result = Run(e)
                RaiseEvent InvokeAfterOriginal(Me, e)
                Return e.result
            End Function
            Partial Public Class InvokeEventArgs
                Inherits ScriptEventArgs
            End Class
        End Class
        Partial Public Class SopInquiryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopInquiry")
            End Sub
            Public ReadOnly Property CurrencyViewButton As New ButtonField(Me, "CurrencyViewButton")
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
            Public ReadOnly Property SopNumber As New FieldReadWrite(Of String)(Me, "SopNumber")
            Public ReadOnly Property SopType As New FieldReadWrite(Of Short)(Me, "SopType")
            Public ReadOnly Property LineScroll As New LineScrollScroll(Form)
            Partial Public Class LineScrollScroll
                Inherits SopInquiryForm.LineScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class LineScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "LineScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
            Public ReadOnly Property LineItemSequence As New FieldReadWrite(Of Integer)(Me, "LineItemSequence")
        End Class
    End Class

    Partial Public Class SopInstructionIdProcessingForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopInstructionIdProcessing")
        End Sub
    End Class

    Partial Public Class SopItemDetailForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopItemDetail")
        End Sub
        Public ReadOnly Property SopItemDetail As New SopItemDetailWindow(Me)
        Partial Public Class SopItemDetailWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopItemDetail")
            End Sub
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
        End Class
    End Class

    Partial Public Class SopLineItemDistributionEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopLineItemDistributionEntry")
        End Sub
        Public ReadOnly Property SopLineItemDistributionEntry As New SopLineItemDistributionEntryWindow(Me)
        Partial Public Class SopLineItemDistributionEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopLineItemDistributionEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class SopLineItemTaxEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopLineItemTaxEntry")
        End Sub
        Public ReadOnly Property SopLineItemTaxEntry As New SopLineItemTaxEntryWindow(Me)
        Partial Public Class SopLineItemTaxEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopLineItemTaxEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class SopLotEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopLotEntry")
        End Sub
        Public ReadOnly Property OkButtonK As New FieldReadWrite(Of String)(Me, "OkButtonK")
        Public ReadOnly Property SopLotEntry As New SopLotEntryWindow(Me)
        Partial Public Class SopLotEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopLotEntry")
            End Sub
            Public ReadOnly Property OkButtonK As New FieldReadWrite(Of String)(Me, "OkButtonK")
        End Class
    End Class

    Partial Public Class SopMarkdownEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopMarkdownEntry")
        End Sub
        Public ReadOnly Property SopMarkdownEntry As New SopMarkdownEntryWindow(Me)
        Partial Public Class SopMarkdownEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopMarkdownEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class SopOverrideItemPrintOptionForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopOverrideItemPrintOption")
        End Sub
    End Class

    Partial Public Class SopPaymentEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopPaymentEntry")
        End Sub
        Public ReadOnly Property SopPaymentEntry As New SopPaymentEntryWindow(Me)
        Partial Public Class SopPaymentEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopPaymentEntry")
            End Sub
            Public ReadOnly Property OkButtonK As New FieldReadWrite(Of String)(Me, "OkButtonK")
        End Class
    End Class

    Partial Public Class SopPickingInstructionMntForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopPickingInstructionMnt")
        End Sub
    End Class

    Partial Public Class SopPriceSheetMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopPriceSheetMaintenance")
        End Sub
        Public ReadOnly Property SopPriceSheetMaintenance As New SopPriceSheetMaintenanceWindow(Me)
        Public ReadOnly Property Tables As New FormTables
        Partial Public Class FormTables
            Public ReadOnly Property IvExtPricingPriceSheetWork As New IvExtPricingPriceSheetWorkTable
        End Class
        Partial Public Class SopPriceSheetMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopPriceSheetMaintenance")
            End Sub
            Public ReadOnly Property PriceSheetId As New FieldReadWrite(Of String)(Me, "PriceSheetId")
            Public ReadOnly Property SaveButton As New ButtonField(Me, "SaveButton")
            Public ReadOnly Property PriceSheetScroll As New PriceSheetScrollScroll(Form)
            Partial Public Class PriceSheetScrollScroll
                Inherits SopPriceSheetMaintenanceForm.PriceSheetScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class PriceSheetScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PriceSheetScroll")
            End Sub
            Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        End Class
    End Class

    Partial Public Class SopPrintSalesDocumentsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopPrintSalesDocuments")
        End Sub
    End Class

    Partial Public Class SopProcessHoldsEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopProcessHoldsEntry")
        End Sub
        Public ReadOnly Property SopProcessHoldsEntry As New SopProcessHoldsEntryWindow(Me)
        Partial Public Class SopProcessHoldsEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopProcessHoldsEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class SopProspectLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopProspectLookup")
        End Sub
        Public ReadOnly Property ProspectId As New FieldReadWrite(Of String)(Me, "ProspectId")
        Public ReadOnly Property RedisplayButton As New ButtonField(Me, "RedisplayButton")
        Public ReadOnly Property SopProspectLookup As New SopProspectLookupWindow(Me)
        Partial Public Class SopProspectLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopProspectLookup")
            End Sub
            Public ReadOnly Property ProspectId As New FieldReadWrite(Of String)(Me, "ProspectId")
            Public ReadOnly Property RedisplayButton As New ButtonField(Me, "RedisplayButton")
            Public ReadOnly Property SopProspectLookupScroll As New SopProspectLookupScrollScroll(Form)
            Partial Public Class SopProspectLookupScrollScroll
                Inherits SopProspectLookupForm.SopProspectLookupScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class SopProspectLookupScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopProspectLookupScroll")
            End Sub
            Public ReadOnly Property ProspectId As New FieldReadWrite(Of String)(Me, "ProspectId")
        End Class
    End Class

    Partial Public Class SopProspectMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopProspectMaintenance")
        End Sub
        Public ReadOnly Property ProspectId As New FieldReadWrite(Of String)(Me, "ProspectId")
        Public ReadOnly Property SopProspectMaintenance As New SopProspectMaintenanceWindow(Me)
        Partial Public Class SopProspectMaintenanceWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopProspectMaintenance")
            End Sub
            Public ReadOnly Property ProspectId As New FieldReadWrite(Of String)(Me, "ProspectId")
        End Class
    End Class

    Partial Public Class SopQuickInvoiceEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopQuickInvoiceEntry")
        End Sub
    End Class

    Partial Public Class SopSalesDocumentLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopSalesDocumentLookup")
        End Sub
    End Class

    Partial Public Class SopSerialEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopSerialEntry")
        End Sub
        Public ReadOnly Property OkButtonK As New FieldReadWrite(Of String)(Me, "OkButtonK")
        Public ReadOnly Property SopSerialEntry As New SopSerialEntryWindow(Me)
        Partial Public Class SopSerialEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopSerialEntry")
            End Sub
            Public ReadOnly Property OkButtonK As New FieldReadWrite(Of String)(Me, "OkButtonK")
        End Class
    End Class

    Partial Public Class SopSummaryTaxEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopSummaryTaxEntry")
        End Sub
        Public ReadOnly Property SopSummaryTaxEntry As New SopSummaryTaxEntryWindow(Me)
        Partial Public Class SopSummaryTaxEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopSummaryTaxEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class SopTaxScheduleEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopTaxScheduleEntry")
        End Sub
        Public ReadOnly Property SopTaxScheduleEntry As New SopTaxScheduleEntryWindow(Me)
        Partial Public Class SopTaxScheduleEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopTaxScheduleEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class SopTradeDiscountEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopTradeDiscountEntry")
        End Sub
        Public ReadOnly Property SopTradeDiscountEntry As New SopTradeDiscountEntryWindow(Me)
        Partial Public Class SopTradeDiscountEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopTradeDiscountEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class SopUserDefinedFieldEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SopUserDefinedFieldEntry")
        End Sub
        Public ReadOnly Property SopUserDefinedFieldEntry As New SopUserDefinedFieldEntryWindow(Me)
        Partial Public Class SopUserDefinedFieldEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SopUserDefinedFieldEntry")
            End Sub
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class SwitchCompanyForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SwitchCompany")
        End Sub
    End Class

    Partial Public Class SyCompanyOptionsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SyCompanyOptions")
        End Sub
        Public ReadOnly Property SyCompanyOptions As New SyCompanyOptionsWindow(Me)
        Partial Public Class SyCompanyOptionsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SyCompanyOptions")
            End Sub
            Public ReadOnly Property CompanyId As New FieldReadWrite(Of Integer)(Me, "CompanyId")
        End Class
    End Class

    Partial Public Class SyErrorMessageForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SyErrorMessage")
        End Sub
        Public ReadOnly Property SyErrorMessage As New SyErrorMessageWindow(Me)
        Partial Public Class SyErrorMessageWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SyErrorMessage")
            End Sub
            Public ReadOnly Property LocalContextId As New FieldReadWrite(Of Integer)(Me, "LocalContextId")
            Public ReadOnly Property LocalMessageString1 As New FieldReadWrite(Of String)(Me, "LocalMessageString1")
            Public ReadOnly Property LocalMessageString2 As New FieldReadWrite(Of String)(Me, "LocalMessageString2")
            Public ReadOnly Property LocalMessageString3 As New FieldReadWrite(Of String)(Me, "LocalMessageString3")
            Public ReadOnly Property LocalMessageString4 As New FieldReadWrite(Of String)(Me, "LocalMessageString4")
            Public ReadOnly Property OkButton As New ButtonField(Me, "OkButton")
        End Class
    End Class

    Partial Public Class SyPaymentTermsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SyPaymentTerms")
        End Sub
        Public ReadOnly Property SyPaymentTerms As New SyPaymentTermsWindow(Me)
        Partial Public Class SyPaymentTermsWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "SyPaymentTerms")
            End Sub
            Public ReadOnly Property PaymentTermsId As New FieldReadWrite(Of String)(Me, "PaymentTermsId")
        End Class
    End Class

    Partial Public Class SyVisualStudioHelperForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("SyVisualStudioHelper")
        End Sub
        Public ReadOnly Property Functions As New FormFunctions
        Partial Public Class FormFunctions
            Public ReadOnly Property DexPathGetForApp As New DexPathGetForAppFunction
            Public ReadOnly Property DexWarning As New DexWarningFunction
        End Class
        Partial Public Class DexPathGetForAppFunction
            Inherits DictionaryScript
            Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
            Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
            Public Sub New()
                MyBase.New("DexPathGetForApp")
            End Sub
            Public Function Invoke(ParamArray args() As Object) As Object
                Dim e As New InvokeEventArgs()
                e.SetParams(args)
                RaiseEvent InvokeBeforeOriginal(Me, e)
                If Not e.Cancel Then e.result = Run(e)
                RaiseEvent InvokeAfterOriginal(Me, e)
                Return e.result
            End Function
            Partial Public Class InvokeEventArgs
                Inherits ScriptEventArgs
            End Class
        End Class
        Partial Public Class DexWarningFunction
            Inherits DictionaryScript
            Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
            Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
            Public Sub New()
                MyBase.New("DexWarning")
            End Sub
            Public Function Invoke(ParamArray args() As Object) As Object
                Dim e As New InvokeEventArgs()
                e.SetParams(args)
                RaiseEvent InvokeBeforeOriginal(Me, e)
                If Not e.Cancel Then e.result = Run(e)
                RaiseEvent InvokeAfterOriginal(Me, e)
                Return e.result
            End Function
            Partial Public Class InvokeEventArgs
                Inherits ScriptEventArgs
            End Class
        End Class
    End Class

    Partial Public Class TransactionEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("TransactionEntry")
        End Sub
    End Class

    Partial Public Class TransactionLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("TransactionLookup")
        End Sub
    End Class

    Partial Public Class UprEmpAddrForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("UprEmpAddr")
        End Sub
    End Class

    Partial Public Class UprEmployeeMntForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("UprEmployeeMnt")
        End Sub
        Public ReadOnly Property EmployeeId As New FieldReadWrite(Of String)(Me, "EmployeeId")
        Public ReadOnly Property UprEmployeeMnt As New UprEmployeeMntWindow(Me)
        Public ReadOnly Property UprEmployeeMntAddress As New UprEmployeeMntAddressWindow(Me)
        Partial Public Class UprEmployeeMntWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "UprEmployeeMnt")
            End Sub
            Public ReadOnly Property EmployeeId As New FieldReadWrite(Of String)(Me, "EmployeeId")
        End Class
        Partial Public Class UprEmployeeMntAddressWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "UprEmployeeMntAddress")
            End Sub
        End Class
    End Class

    Partial Public Class UprEmployeeMntBenefitForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("UprEmployeeMntBenefit")
        End Sub
        Public ReadOnly Property UprEmployeeMntBenefit As New UprEmployeeMntBenefitWindow(Me)
        Partial Public Class UprEmployeeMntBenefitWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "UprEmployeeMntBenefit")
            End Sub
            Public ReadOnly Property Benefit As New FieldReadWrite(Of String)(Me, "Benefit")
            Public ReadOnly Property EmployeeId As New FieldReadWrite(Of String)(Me, "EmployeeId")
        End Class
    End Class

    Partial Public Class UprEmployeeMntDeductionForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("UprEmployeeMntDeduction")
        End Sub
        Public ReadOnly Property UprEmployeeMntDeduction As New UprEmployeeMntDeductionWindow(Me)
        Partial Public Class UprEmployeeMntDeductionWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "UprEmployeeMntDeduction")
            End Sub
            Public ReadOnly Property Deduction As New FieldReadWrite(Of String)(Me, "Deduction")
            Public ReadOnly Property EmployeeId As New FieldReadWrite(Of String)(Me, "EmployeeId")
        End Class
    End Class

    Partial Public Class UprEmployeeMntPayTypeForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("UprEmployeeMntPayType")
        End Sub
        Public ReadOnly Property UprEmployeeMntPayType As New UprEmployeeMntPayTypeWindow(Me)
        Partial Public Class UprEmployeeMntPayTypeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "UprEmployeeMntPayType")
            End Sub
        End Class
    End Class

    Partial Public Class UprInquiryEmployeeForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("UprInquiryEmployee")
        End Sub
        Public ReadOnly Property UprInquiryEmployee As New UprInquiryEmployeeWindow(Me)
        Partial Public Class UprInquiryEmployeeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "UprInquiryEmployee")
            End Sub
            Public ReadOnly Property EmployeeId As New FieldReadWrite(Of String)(Me, "EmployeeId")
        End Class
    End Class

    Partial Public Class UprTrxStandardEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("UprTrxStandardEntry")
        End Sub
        Public ReadOnly Property UprTrxStandardEntry As New UprTrxStandardEntryWindow(Me)
        Partial Public Class UprTrxStandardEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "UprTrxStandardEntry")
            End Sub
        End Class
    End Class

    Partial Public Class UserDateMaintenanceForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("UserDateMaintenance")
        End Sub
    End Class

    Partial Public Class VendorLookupForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("VendorLookup")
        End Sub
        Public ReadOnly Property UserDefined1 As New FieldReadWrite(Of String)(Me, "UserDefined1")
        Public ReadOnly Property VendorClassId As New FieldReadWrite(Of String)(Me, "VendorClassId")
        Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
        Public ReadOnly Property VendorName As New FieldReadWrite(Of String)(Me, "VendorName")
        Public ReadOnly Property VendorSortBy As New FieldReadWrite(Of Integer)(Me, "VendorSortBy")
        Public ReadOnly Property VendorLookup As New VendorLookupWindow(Me)
        Partial Public Class VendorLookupWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "VendorLookup")
            End Sub
            Public ReadOnly Property UserDefined1 As New FieldReadWrite(Of String)(Me, "UserDefined1")
            Public ReadOnly Property VendorClassId As New FieldReadWrite(Of String)(Me, "VendorClassId")
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
            Public ReadOnly Property VendorName As New FieldReadWrite(Of String)(Me, "VendorName")
            Public ReadOnly Property VendorSortBy As New FieldReadWrite(Of Integer)(Me, "VendorSortBy")
            Public ReadOnly Property VendorLookupScroll As New VendorLookupScrollScroll(Form)
            Partial Public Class VendorLookupScrollScroll
                Inherits VendorLookupForm.VendorLookupScrollScrollingWindow
                Public Sub New(form As DictionaryForm)
                    MyBase.New(form)
                End Sub
            End Class
        End Class
        Partial Public Class VendorLookupScrollScrollingWindow
            Inherits ScrollingWindow
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "VendorLookupScroll")
            End Sub
            Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
        End Class
    End Class

    Partial Public Class XFieldInformationForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("XFieldInformation")
        End Sub
        Public ReadOnly Property Functions As New FormFunctions
        Partial Public Class FormFunctions
            Public ReadOnly Property GetDisplayName As New GetDisplayNameFunction
            Public ReadOnly Property GetPhysicalName As New GetPhysicalNameFunction
        End Class
        Partial Public Class GetDisplayNameFunction
            Inherits DictionaryScript
            Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
            Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
            Public Sub New()
                MyBase.New("GetDisplayName")
            End Sub
            Public Function Invoke(ParamArray args() As Object) As Object
                Dim e As New InvokeEventArgs()
                e.SetParams(args)
                RaiseEvent InvokeBeforeOriginal(Me, e)
                If Not e.Cancel Then e.result = Run(e)
                RaiseEvent InvokeAfterOriginal(Me, e)
                Return e.result
            End Function
            Partial Public Class InvokeEventArgs
                Inherits ScriptEventArgs
            End Class
        End Class
        Partial Public Class GetPhysicalNameFunction
            Inherits DictionaryScript
            Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
            Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
            Public Sub New()
                MyBase.New("GetPhysicalName")
            End Sub
            Public Function Invoke(ParamArray args() As Object) As Object
                Dim e As New InvokeEventArgs()
                e.SetParams(args)
                RaiseEvent InvokeBeforeOriginal(Me, e)
                If Not e.Cancel Then e.result = Run(e)
                RaiseEvent InvokeAfterOriginal(Me, e)
                Return e.result
            End Function
            Partial Public Class InvokeEventArgs
                Inherits ScriptEventArgs
            End Class
        End Class
    End Class

    Partial Public Class XTableInformationForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("XTableInformation")
        End Sub
        Public ReadOnly Property Functions As New FormFunctions
        Partial Public Class FormFunctions
            Public ReadOnly Property GetPhysicalName As New GetPhysicalNameFunction
            Public ReadOnly Property GetTableResId As New GetTableResIdFunction
            Public ReadOnly Property GetTechnicalName As New GetTechnicalNameFunction
            Public ReadOnly Property GetTechnicalNameForPhysical As New GetTechnicalNameForPhysicalFunction
        End Class
        Partial Public Class GetPhysicalNameFunction
            Inherits DictionaryScript
            Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
            Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
            Public Sub New()
                MyBase.New("GetPhysicalName")
            End Sub
            Public Function Invoke(ParamArray args() As Object) As Object
                Dim e As New InvokeEventArgs()
                e.SetParams(args)
                RaiseEvent InvokeBeforeOriginal(Me, e)
                If Not e.Cancel Then e.result = Run(e)
                RaiseEvent InvokeAfterOriginal(Me, e)
                Return e.result
            End Function
            Partial Public Class InvokeEventArgs
                Inherits ScriptEventArgs
            End Class
        End Class
        Partial Public Class GetTableResIdFunction
            Inherits DictionaryScript
            Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
            Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
            Public Sub New()
                MyBase.New("GetTableResId")
            End Sub
            Public Function Invoke(ParamArray args() As Object) As Object
                Dim e As New InvokeEventArgs()
                e.SetParams(args)
                RaiseEvent InvokeBeforeOriginal(Me, e)
                If Not e.Cancel Then e.result = Run(e)
                RaiseEvent InvokeAfterOriginal(Me, e)
                Return e.result
            End Function
            Partial Public Class InvokeEventArgs
                Inherits ScriptEventArgs
            End Class
        End Class
        Partial Public Class GetTechnicalNameFunction
            Inherits DictionaryScript
            Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
            Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
            Public Sub New()
                MyBase.New("GetTechnicalName")
            End Sub
            Public Function Invoke(ParamArray args() As Object) As Object
                Dim e As New InvokeEventArgs()
                e.SetParams(args)
                RaiseEvent InvokeBeforeOriginal(Me, e)
                If Not e.Cancel Then e.result = Run(e)
                RaiseEvent InvokeAfterOriginal(Me, e)
                Return e.result
            End Function
            Partial Public Class InvokeEventArgs
                Inherits ScriptEventArgs
            End Class
        End Class
        Partial Public Class GetTechnicalNameForPhysicalFunction
            Inherits DictionaryScript
            Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
            Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
            Public Sub New()
                MyBase.New("GetTechnicalNameForPhysical")
            End Sub
            Public Function Invoke(ParamArray args() As Object) As Object
                Dim e As New InvokeEventArgs()
                e.SetParams(args)
                RaiseEvent InvokeBeforeOriginal(Me, e)
                If Not e.Cancel Then e.result = Run(e)
                RaiseEvent InvokeAfterOriginal(Me, e)
                Return e.result
            End Function
            Partial Public Class InvokeEventArgs
                Inherits ScriptEventArgs
            End Class
        End Class
    End Class

    Partial Public Class AddRecordDeletedRecordProcedure
        Inherits DictionaryScript
        Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
        Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
        Public Sub New()
            MyBase.New("AddRecordDeletedRecord")
        End Sub
        Public Function Invoke(ParamArray args() As Object) As Object
            Dim e As New InvokeEventArgs()
            e.SetParams(args)
            RaiseEvent InvokeBeforeOriginal(Me, e)
            If Not e.Cancel Then e.result = Run(e)
            RaiseEvent InvokeAfterOriginal(Me, e)
            Return e.result
        End Function
        Partial Public Class InvokeEventArgs
            Inherits ScriptEventArgs
        End Class
    End Class
    Partial Public Class IvDeleteDocumentProcedure
        Inherits DictionaryScript
        Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
        Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
        Public Sub New()
            MyBase.New("IvDeleteDocument")
        End Sub
        Public Function Invoke(ParamArray args() As Object) As Object
            Dim e As New InvokeEventArgs()
            e.SetParams(args)
            RaiseEvent InvokeBeforeOriginal(Me, e)
            If Not e.Cancel Then e.result = Run(e)
            RaiseEvent InvokeAfterOriginal(Me, e)
            Return e.result
        End Function
        Partial Public Class InvokeEventArgs
            Inherits ScriptEventArgs
        End Class
    End Class
    Partial Public Class IvDeleteLineItemProcedure
        Inherits DictionaryScript
        Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
        Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
        Public Sub New()
            MyBase.New("IvDeleteLineItem")
        End Sub
        Public Function Invoke(ParamArray args() As Object) As Object
            Dim e As New InvokeEventArgs()
            e.SetParams(args)
            RaiseEvent InvokeBeforeOriginal(Me, e)
            If Not e.Cancel Then e.result = Run(e)
            RaiseEvent InvokeAfterOriginal(Me, e)
            Return e.result
        End Function
        Partial Public Class InvokeEventArgs
            Inherits ScriptEventArgs
        End Class
    End Class
    Partial Public Class IvcDeleteLineProcedure
        Inherits DictionaryScript
        Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
        Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
        Public Sub New()
            MyBase.New("IvcDeleteLine")
        End Sub
        Public Function Invoke(ParamArray args() As Object) As Object
            Dim e As New InvokeEventArgs()
            e.SetParams(args)
            RaiseEvent InvokeBeforeOriginal(Me, e)
            If Not e.Cancel Then e.result = Run(e)
            RaiseEvent InvokeAfterOriginal(Me, e)
            Return e.result
        End Function
        Partial Public Class InvokeEventArgs
            Inherits ScriptEventArgs
        End Class
    End Class
    Partial Public Class PmTransactionEntryDeleteProcedure
        Inherits DictionaryScript
        Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
        Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
        Public Sub New()
            MyBase.New("PmTransactionEntryDelete")
        End Sub
        Public Function Invoke(ParamArray args() As Object) As Object
            Dim e As New InvokeEventArgs()
            e.SetParams(args)
            RaiseEvent InvokeBeforeOriginal(Me, e)
            If Not e.Cancel Then e.result = Run(e)
            RaiseEvent InvokeAfterOriginal(Me, e)
            Return e.result
        End Function
        Partial Public Class InvokeEventArgs
            Inherits ScriptEventArgs
        End Class
    End Class
    Partial Public Class SopDeleteDocumentProcedure
        Inherits DictionaryScript
        Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
        Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
        Public Sub New()
            MyBase.New("SopDeleteDocument")
        End Sub
        Public Function Invoke(ParamArray args() As Object) As Object
            Dim e As New InvokeEventArgs()
            e.SetParams(args)
            RaiseEvent InvokeBeforeOriginal(Me, e)
            If Not e.Cancel Then e.result = Run(e)
            RaiseEvent InvokeAfterOriginal(Me, e)
            Return e.result
        End Function
        Partial Public Class InvokeEventArgs
            Inherits ScriptEventArgs
        End Class
    End Class
    Partial Public Class SopDeleteLineProcedure
        Inherits DictionaryScript
        Public Event InvokeBeforeOriginal As EventHandler(Of InvokeEventArgs)
        Public Event InvokeAfterOriginal As EventHandler(Of InvokeEventArgs)
        Public Sub New()
            MyBase.New("SopDeleteLine")
        End Sub
        Public Function Invoke(ParamArray args() As Object) As Object
            Dim e As New InvokeEventArgs()
            e.SetParams(args)
            RaiseEvent InvokeBeforeOriginal(Me, e)
            If Not e.Cancel Then e.result = Run(e)
            RaiseEvent InvokeAfterOriginal(Me, e)
            Return e.result
        End Function
        Partial Public Class InvokeEventArgs
            Inherits ScriptEventArgs
        End Class
    End Class
    Partial Public Class AccountNumberCompositeData
        Inherits CompositeData
        Public Shared Widening Operator CType(text As String) As AccountNumberCompositeData
            Dim d As New AccountNumberCompositeData()
            d.SetSegments(text)
            Return d
        End Operator
    End Class
    Partial Public Class AccountNumberComposite
        Inherits CompositeField(Of AccountNumberCompositeData)
        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub
    End Class
    Partial Public Class AccountNumberCsCompositeData
        Inherits CompositeData
        Public Shared Widening Operator CType(text As String) As AccountNumberCsCompositeData
            Dim d As New AccountNumberCsCompositeData()
            d.SetSegments(text)
            Return d
        End Operator
    End Class
    Partial Public Class AccountNumberCsComposite
        Inherits CompositeField(Of AccountNumberCsCompositeData)
        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub
    End Class
    Partial Public Class BmBillMaintenanceCompEntryCompositeData
        Inherits CompositeData
        Public Shared Widening Operator CType(text As String) As BmBillMaintenanceCompEntryCompositeData
            Dim d As New BmBillMaintenanceCompEntryCompositeData()
            d.SetSegments(text)
            Return d
        End Operator
    End Class
    Partial Public Class BmBillMaintenanceCompEntryComposite
        Inherits CompositeField(Of BmBillMaintenanceCompEntryCompositeData)
        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub
        Public ReadOnly Property ComponentItemNumber As New FieldReadWrite(Of String)(Me, "ComponentItemNumber")
    End Class
    Partial Public Class CmXfrTransferCompositeData
        Inherits CompositeData
        Public Shared Widening Operator CType(text As String) As CmXfrTransferCompositeData
            Dim d As New CmXfrTransferCompositeData()
            d.SetSegments(text)
            Return d
        End Operator
    End Class
    Partial Public Class CmXfrTransferComposite
        Inherits CompositeField(Of CmXfrTransferCompositeData)
        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub
    End Class
    Partial Public Class DebitsCompositeData
        Inherits CompositeData
        Public Shared Widening Operator CType(text As String) As DebitsCompositeData
            Dim d As New DebitsCompositeData()
            d.SetSegments(text)
            Return d
        End Operator
    End Class
    Partial Public Class DebitsComposite
        Inherits CompositeField(Of DebitsCompositeData)
        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub
        Public ReadOnly Property VoucherNumber As New FieldReadWrite(Of String)(Me, "VoucherNumber")
    End Class
    Partial Public Class IvTransactionLotSelectedCompositeData
        Inherits CompositeData
        Public Shared Widening Operator CType(text As String) As IvTransactionLotSelectedCompositeData
            Dim d As New IvTransactionLotSelectedCompositeData()
            d.SetSegments(text)
            Return d
        End Operator
    End Class
    Partial Public Class IvTransactionLotSelectedComposite
        Inherits CompositeField(Of IvTransactionLotSelectedCompositeData)
        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub
        Public ReadOnly Property SerialLotNumber As New FieldReadWrite(Of String)(Me, "SerialLotNumber")
        Public ReadOnly Property SerialLotSeqNumber As New FieldReadWrite(Of Integer)(Me, "SerialLotSeqNumber")
    End Class
    Partial Public Class IvTransferSelectedCompositeData
        Inherits CompositeData
        Public Shared Widening Operator CType(text As String) As IvTransferSelectedCompositeData
            Dim d As New IvTransferSelectedCompositeData()
            d.SetSegments(text)
            Return d
        End Operator
    End Class
    Partial Public Class IvTransferSelectedComposite
        Inherits CompositeField(Of IvTransferSelectedCompositeData)
        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub
        Public ReadOnly Property SerialLotNumber As New FieldReadWrite(Of String)(Me, "SerialLotNumber")
        Public ReadOnly Property SerialLotSeqNumber As New FieldReadWrite(Of Integer)(Me, "SerialLotSeqNumber")
    End Class
    Partial Public Class PopPoLookupCompositeData
        Inherits CompositeData
        Public Shared Widening Operator CType(text As String) As PopPoLookupCompositeData
            Dim d As New PopPoLookupCompositeData()
            d.SetSegments(text)
            Return d
        End Operator
    End Class
    Partial Public Class PopPoLookupComposite
        Inherits CompositeField(Of PopPoLookupCompositeData)
        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub
        Public ReadOnly Property PoNumber As New FieldReadWrite(Of String)(Me, "PoNumber")
    End Class
    Partial Public Class PopReceiptLineDataCompositeData
        Inherits CompositeData
        Public Shared Widening Operator CType(text As String) As PopReceiptLineDataCompositeData
            Dim d As New PopReceiptLineDataCompositeData()
            d.SetSegments(text)
            Return d
        End Operator
    End Class
    Partial Public Class PopReceiptLineDataComposite
        Inherits CompositeField(Of PopReceiptLineDataCompositeData)
        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub
        Public ReadOnly Property PopReceiptNumber As New FieldReadWrite(Of String)(Me, "PopReceiptNumber")
        Public ReadOnly Property ReceiptLineNumber As New FieldReadWrite(Of Integer)(Me, "ReceiptLineNumber")
    End Class
    Partial Public Class VendorsCompositeData
        Inherits CompositeData
        Public Shared Widening Operator CType(text As String) As VendorsCompositeData
            Dim d As New VendorsCompositeData()
            d.SetSegments(text)
            Return d
        End Operator
    End Class
    Partial Public Class VendorsComposite
        Inherits CompositeField(Of VendorsCompositeData)
        Public Sub New(owner As DictionaryElement, name As String)
            MyBase.New(owner, name)
        End Sub
        Public ReadOnly Property VendorId As New FieldReadWrite(Of String)(Me, "VendorId")
    End Class
    Partial Public Class GlAccountMstrTable
        Inherits Table
        Public Sub New()
            MyBase.New("GlAccountMstr")
        End Sub
        Public ReadOnly Property AccountNumber As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite(Me, "AccountNumber")
    End Class
    Partial Public Class GlTrxLineWorkTable
        Inherits Table
        Public Sub New()
            MyBase.New("GlTrxLineWork")
        End Sub
        Public ReadOnly Property CreditAmount As New FieldReadWrite(Of Decimal)(Me, "CreditAmount")
        Public ReadOnly Property DebitAmount As New FieldReadWrite(Of Decimal)(Me, "DebitAmount")
        Public ReadOnly Property Description As New FieldReadWrite(Of String)(Me, "Description")
        Public ReadOnly Property JournalEntry As New FieldReadWrite(Of Integer)(Me, "JournalEntry")
    End Class
    Partial Public Class IvExtPricingPriceSheetWorkTable
        Inherits Table
        Public Sub New()
            MyBase.New("IvExtPricingPriceSheetWork")
        End Sub
        Public ReadOnly Property ItemNumber As New FieldReadWrite(Of String)(Me, "ItemNumber")
        Public ReadOnly Property PriceSheetId As New FieldReadWrite(Of String)(Me, "PriceSheetId")
    End Class
    Partial Public Class PmDistributionWorkOpenTable
        Inherits Table
        Public Sub New()
            MyBase.New("PmDistributionWorkOpen")
        End Sub
        Public ReadOnly Property DistributionSequenceNumber As New FieldReadWrite(Of Integer)(Me, "DistributionSequenceNumber")
    End Class
    Partial Public Class SyUserObjectStoreTable
        Inherits Table
        Public Sub New()
            MyBase.New("SyUserObjectStore")
        End Sub
        Public ReadOnly Property ObjectId As New FieldReadWrite(Of String)(Me, "ObjectId")
        Public ReadOnly Property ObjectType As New FieldReadWrite(Of String)(Me, "ObjectType")
        Public ReadOnly Property PropertyName As New FieldReadWrite(Of String)(Me, "PropertyName")
        Public ReadOnly Property PropertyValue As New FieldReadWrite(Of String)(Me, "PropertyValue")
    End Class
End Namespace
