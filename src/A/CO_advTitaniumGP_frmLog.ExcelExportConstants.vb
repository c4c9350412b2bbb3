Namespace A
Partial Public Class CO_advTitaniumGP_frmLog
    Inherits System.Windows.Forms.Form

    ' The numbers, cell addresses, formats, document properties and texts of CO_GenerateExcel
    ' (the event log's export to Excel).
    Private Const CO_FALSE_INT As Integer = 0
    Private Const CO_TRUE_INT As Integer = 1
    Private Const CO_0_INT As Integer = 0
    Private Const CO_10_INT As Integer = 10
    Private Const CO_200_INT As Integer = 200
    Private Const CO_FIX_INT_02 As Integer = 2
    Private Const CO_FIX_INT_03 As Integer = 3
    Private Const CO_FIX_INT_04 As Integer = 4
    Private Const CO_FIX_INT_21 As Integer = 21
    Private Const CO_ICONEXCLAMATION_INT As Integer = MsgBoxStyle.Exclamation
    Private Const CO_BTNOK_INT As Integer = MsgBoxStyle.OkOnly

    Private Const CO_A_CONST As String = "A1"
    Private Const CO_ABS_CONST As String = "B1"
    Private Const CO_RANGE_START_CONST As String = "A2"
    Private Const CO_AAE_CONST As String = "AE2"
    Private Const CO_NUMFORMAT_NOVALUE_CONST As String = "@"
    Private Const CO_NUMFORMAT_ONLYNUMBER_CONST As String = "0"
    Private Const CO_NUMFORMAT_CURRENCY_CONST As String = "#,##0.00"
    Private Const CO_EQUALS_CHAR_CONST As String = "="
    Private Const CO_XLSUMF_CONST As String = "SUM"
    Private Const CO_OPEN_PARENTHESIS_CONST As String = "("
    Private Const CO_COLON_CONST As String = ":"
    Private Const CO_CLOSE_BRACE_CONST As String = ")"
    Private Const CO_LINBRK As String = vbLf
    Private Const CO_EMPTY_STRING_CONST As String = " "

    Private Const CO_TITLE_CONST As String = "Title"
    Private Const CO_SUBJECT_CONST As String = "Subject"
    Private Const CO_AUTHOR_CONST As String = "Author"
    Private Const CO_COMPANY_CONST As String = "Company"
    Private Const CO_KEYWORD_CONST As String = "Keywords"
    Private Const CO_EmbeddedValueTitle_CONST As String = "Titanium GP Event Log"
    Private Const CO_Report_Type_CONST As String = "Event Log"
    Private Const CO_Report_Type_Keyword_CONST As String = "Event Log "
    Private Const CO_AUTHOR_NAME_UL As String = "Titanium GP"

    Private Const CO_CompanyName_CONST As String = "Log: "
    Private Const CO_UserComments_CONST As String = "Process: "
    Private Const CO_Error_Page_CONST As String = "Printed: "
    Private Const CO_UserID_CONST As String = "User ID: "
    Private Const CO_TRAN_DATE_CONST As String = "  Date: "
    Private Const CO_TRAN_TIME_CONST As String = "  Time: "
    Private Const CO_EventLog_CONST As String = "  Event: "

    Private Const CO_MsgStatus_MultiPurpose_InputTextBox_CONST As String = "Exporting to Excel..."
    Private Const CO_MsgTooManyColumns_CONST As String = " - not exported: more than 250 columns"
    Private Const CO_Export_to_Excel_CONST As String = "Exported to Excel"
    Private Const CO_Export_to_Excel_Error_CONST As String = "Export to Excel failed: "
    Private Const CO_Export_to_Excel_Error_Heading_CONST As String = "Export to Excel"
    Private Const CO_advMessage_Default_CONST As String = "Normal"
    Private Const CO_Ready_CONST As String = "Ready"

    ' The options this form's handlers report a caught error with (CO_PublishException): a message
    ' box, no rich text, and the form's log id.
    Private Const CO_MbOn As Boolean = True
    Private Const CO_RtfOn As Boolean = False
    Private Const CO_LogId As String = "frmLog"

End Class
End Namespace
