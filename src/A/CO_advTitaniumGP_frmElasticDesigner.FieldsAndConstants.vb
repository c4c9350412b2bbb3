' The fields and constants of the extension window designer that its other parts read:
' the SQL it builds, the keys of the window being designed, the defaults
' of a new field, the captions of the module tree, and the names of its own tables.
Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>The extension object the designer opens on; the tree selects its node.</summary>
    Public CO_ElasticWindow As String = ""

    ' The statements CO_ShowSQL builds: the table, then its extended properties.
    Private CO_sSQL As String = ""
    Private CO_sSQLExtended As String = ""
    Private CO_sSQLErrors As String = "Error"

    ' The key columns of the window being designed, as CO_EWKeyFields sets them (".COLUMN").
    Private CO_KeyName1 As String = ""
    Private CO_KeyName2 As String = ""
    Private CO_KeyName3 As String = ""
    Private CO_KeyName4 As String = ""
    Private CO_KeyName5 As String = ""
    Private CO_KeyName6 As String = ""

    ' A new field: an argument equal to its default selects the default placement and size.
    Private Const CO_iDefaultLeft As Integer = 0
    Private Const CO_iDefaultTop As Integer = 2
    Private Const CO_iDefaultWidth As Integer = 3
    Private Const CO_iDefaultHeight As Integer = 24
    Private Const CO_iDefaultRightSpace As Integer = 20
    Private Const CO_iDefaultCaptionWidth As Integer = 100
    Private Const CO_iDefaultSizeGrabHandle As Integer = 8
    Private Const CO_iDefaultFieldSize As Integer = 30
    Private Const CO_iDefaultDecimals As Integer = 2
    Private Const CO_bDefaultReadOnly As Boolean = False
    Private Const CO_bDefaultLocationReset As Boolean = False
    Private Const CO_sDefaultNumericDefaultValue As String = "0"
    Private Const P_CH_advTextBox As String = "Textbox"
    Private Const CO_Tilde As String = "~"

    ' The sizes of the extension window the ribbon button settings store.
    Private Const CO_ElasticSize_60_60 As String = "60,60"
    Private Const CO_ElasticSize_110_110 As String = "110,110"
    Private Const CO_ElasticSize_160_160 As String = "160,160"

    ' The module nodes of the window tree.
    Private Const CO_GPModuleSetupCaption As String = "Setup"
    Private Const CO_GPModule_GLCaption As String = "Financial"
    Private Const CO_GPModule_RMCaption As String = "Sales"
    Private Const CO_GPModule_POPCaption As String = "Purchasing"
    Private Const CO_GPModule_POCaption As String = "Company"
    Private Const CO_GPModule_INCaption As String = "Inventory"
    Private Const CO_GPModule_HRCaption As String = "Human Resources"
    Private Const CO_GPModule_PRCaption As String = "Payroll"
    Private Const CO_GPModule_MOCaption As String = "Manufacturing"
    Private Const CO_GPModule_MSCaption As String = "Field Service"

    ' The Tag of a tree node: a module, or a host window under it.
    Private Enum CO_FlagsDesign
        BO_flg003 = 3
        BO_flg004 = 4
    End Enum

    ' The saved extension objects, listed under their windows.
    Private Const CO_Company_ElasticObjectName As String = "ElasticObjectName"
    Private Const CO_sElasticCaptionExtenderRemove As String = "("
    Private Const CO_sElasticClosingParanthesis As String = ")"
    Private Const CO_sReady As String = "Ready"
    Private Const CO_sTitaniumServicesTitle As String = "Extension window designer"
    Private Const CO_sCancelChangesMsg As String = "Discard the changes made to this extension window?"

    Private NotInheritable Class CO_advTitaniumGP_TitaniumGP_Classes
        Public Const CO_Physical_sqlID_2099_Module_Active_Elastics As String =
            "SELECT DISTINCT [WINDOW] AS [ElasticObjectName] FROM [" & CO_advTitaniumGP_Variables.CO_ElasticFormDefine & "] ORDER BY [WINDOW]"
    End Class

    ''' <summary>The designer's tables, and the tab, control and data type names it compares.</summary>
    Private NotInheritable Class CO_advTitaniumGP_Variables
        Public Const CO_ElasticFormDesigner As String = "TGPElasticFormDesigner"
        Public Const CO_ElasticFormDefine As String = "TGPElasticFormDefine"
        Public Const CO_ElasticTabs As String = "ElasticTabs"
        ' Control types of a saved field.
        Public Const CO_TXT As String = "TXT"
        Public Const CO_Date As String = "Date"
        Public Const CO_ComboBox As String = "ComboBox"
        Public Const CO_TreeView As String = "TreeView"
        Public Const CO_Grid As String = "Grid"
        Public Const CO_Constraint As String = "Constraint"
        Public Const CO_Character As String = "Character"
        ' Tabs of the host windows; CO_DimensionalCodes is compared with UCase(tab name).
        Public Const CO_DimensionalCodes As String = "DIMENSIONAL CODES"
        Public Const CO_General As String = "General"
        Public Const CO_Summary As String = "Summary"
        Public Const CO_Line_Item As String = "Line Item"
        Public Const CO_Address As String = "Address"
        Public Const CO_Unit_Price_Breaks As String = "Unit Price Breaks"
        Public Const CO_Setup As String = "Setup"
        Public Const CO_Voids As String = "Voids"
        Public Const CO_Planning_Options As String = "Planning Options"
        Public Const CO_Options As String = "Options"
        Public Const CO_Optional As String = "Optional"
        Public Const CO_Lines As String = "Lines"
        Public Const CO_Expanded_Options As String = "Expanded Options"
        Public Const CO_Distributions As String = "Distributions"
        Public Const CO_Dimensions As String = "Dimensions"
        Public Const CO_Vendor_Performance As String = "Vendor Performance"
        Public Const CO_Sales As String = "Sales"
        Public Const CO_Reversing As String = "Reversing"
        Public Const CO_ReturnTrx As String = "Return Trx"
        Public Const CO_Phone1 As String = "Phone1"
        Public Const CO_Personnel As String = "Personnel"
        Public Const CO_Invoice_Entry As String = "Invoice Entry"
        Public Const CO_Inventory_Tracking_Options As String = "Inventory Tracking Options"
        Public Const CO_General_Options As String = "General Options"
        Public Const CO_Documents As String = "Documents"
    End Class

    ''' <summary>The field type names a designed field carries, and the column types they map to.</summary>
    Private NotInheritable Class CO_RDataTypes
        Public Const CO_dtByte As String = "Byte"
        Public Const CO_dtDBCSChar As String = "Char"
        Public Const CO_dtDBCSString As String = "DBCS String"
        Public Const CO_dtDate As String = "Date"
        Public Const CO_dtDateTime As String = "Date Time"
        Public Const CO_dtInt16 As String = "Int16"
        Public Const CO_dtInt32 As String = "Int32"
        Public Const CO_dtInt64 As String = "Int64"
        Public Const CO_dtPercent As String = "Percent"
        Public Const CO_dtQuantity As String = "Quantity"
        Public Const CO_dtBoolean As String = "Boolean"
        Public Const CO_dtSingle As String = "Single"
        Public Const CO_dtShort As String = "Short"
        Public Const CO_dtSmallBlob As String = "Small Blob"
        Public Const CO_dtLargeBlob As String = "Large Blob"
        Public Const CO_dtStatusBar As String = "Status Bar"
        Public Const CO_dtCurrency As String = "Currency"
        Public Const CO_dtMemoString As String = "Memo String"
        Public Const CO_dtString As String = "CoString"
        Public Const CO_dtVariant As String = "Variant"
        Public Const tinyint As String = "tinyint"
        Public Const smallint As String = "smallint"
        Public Const bigint As String = "bigint"
        Public Const [decimal] As String = "decimal(19,5)"
        Public Const nchar As String = "nchar(1)"
        Public Const nvarchar As String = "nvarchar(255)"
        Public Const [date] As String = "date"
        Public Const datetime As String = "datetime"
        Public Const sql_variant As String = "sql_variant"
    End Class

    ''' <summary>
    ''' Moves one field panel of the designer with the mouse: a press starts the drag, each move
    ''' follows the mouse, the release ends it (CO_MakeDraggable joins it to the panel).
    ''' </summary>
    Private NotInheritable Class DragSupport
        Public frmElasticDesigner As CO_advTitaniumGP_frmElasticDesigner
        Public aPanel As daltaDex.advPanel

        Public Sub StartDrag(ByVal sender As Object, ByVal e As MouseEventArgs)
            frmElasticDesigner.CO_StartDrag(aPanel)
        End Sub

        Public Sub Drag(ByVal sender As Object, ByVal e As MouseEventArgs)
            frmElasticDesigner.CO_Drag(aPanel)
        End Sub

        Public Sub StopDrag(ByVal sender As Object, ByVal e As MouseEventArgs)
            frmElasticDesigner.CO_StopDrag(aPanel)
        End Sub
    End Class

    ''' <summary>
    ''' A setting of the host's parameter table (series, number); "" when it is not set. SY 40000
    ''' tells whether a person or a company is the record's subject.
    ''' </summary>
    Private Function CO_Load_OT_Parm(ByVal CO_sSeries As String, ByVal CO_sNumber As String) As String
        Return CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_sSeries & CO_sNumber, "OT_Parm", "", "", False, True)
    End Function

End Class
End Namespace
