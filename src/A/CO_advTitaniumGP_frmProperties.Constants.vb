' Constants of the details window: the columns of the validation work table, the pieces of the
' validation report, and the system tables the table-information button prints.
Namespace A
Partial Public Class CO_advTitaniumGP_frmProperties
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    ' Columns of the work table of a window's validated fields.
    Private Const CO_DBColLine As String = "Line"
    Private Const CO_DBColICAL_FN As String = "Field"
    Private Const CO_DBColICAL_Criteria1 As String = "Criteria"
    Private Const CO_DBColICAL_Date_Form_Rtn As String = "Value"

    ' The validation report: a header naming the user, date and window, one line per field (its
    ' name padded to a column, then its rule), and a footer.
    Private Const CO_VTGPMessagePart As String = "Validation of "
    Private Const ErrMessageDateSp As String = " on "
    Private Const ErrMessageFormRtnSp As String = " for window "
    Private Const ErrMessageLineSp As String = " ("
    Private Const ErrMessageFormRtnSpFn As String = ")" & vbCrLf
    Private Const CO_ErrMessageReplaceSp As String = "."
    Private Const CO_ErrMessageForm1040 As String = "  "
    Private Const ErrMessageEndSp As String = vbCrLf
    Private Const CO_ErrMessageEndNewLineSp As String = vbCrLf & "End of validation for "
    Private Const CO_ForSecondPage1Sp As String = vbCrLf
    Private Const CO_MaxCharsValid As Integer = 40
    Private Const CO_NumSpacesValid As Integer = 40
    ' Rule names, and the text shown for them.
    Private Const CO_ErrMessageDoesNotSp As String = "DOESNOTEXIST"
    Private Const ErrMessageDISCONTINUEDSp As String = "DISCONTINUED"
    Private Const CO_ErrMessageRemovedNotSp As String = "REMOVED"
    Private Const CO_ErrMessageRemovedSp As String = "Removed"
    Private Const CO_ErrMessage11SuppSp As String = "SUPPRESSED"
    Private Const CO_ErrMMessage11SuppSp As String = "Suppressed"
    Private Const CO_ErrMessage7198FormSp As String = "FORMAT"
    Private Const ErrMessage7198FormoSp As String = "Format"
    ' Line breaks and control characters stripped from a field's name.
    Private Const DBNewLine As String = vbLf
    Private Const DBNewLineCaRiaGeReTuRn As String = vbCrLf
    Private Shared ReadOnly DBCharE7 As String = ChrW(7)
    Private Shared ReadOnly DBCharE8 As String = ChrW(8)
    Private Shared ReadOnly DBCharE9 As String = ChrW(9)
    Private Shared ReadOnly DBCharE10 As String = ChrW(10)
    ' The message shown when a field cannot be read.
    Private Const ErrMessageRegionSp As String = "Field error: "
    Private Const CO_frmProperties_Title As String = "Details"
    Private Const DBActionExit_Error As String = "Error"

    Private NotInheritable Class KeyConstant
        Public Const DexMB_OK As Integer = 0
        Public Const DexMB_ICON_ASTERISK As Integer = 64
    End Class

    ' The host's tables of table, column and key definitions: the name and product the
    ' table-information functions take.
    Private NotInheritable Class SY_07200
        Public Const COCHTTL As String = "SY07200"
        Public Const ICCOTB As Short = 0
        Public Const ICCOTY As Short = 0
    End Class

    Private NotInheritable Class SY_07204
        Public Const ICCOCL As String = "SY07204"
    End Class

    Private NotInheritable Class SY_07207
        Public Const ICCOKC As String = "SY07207"
    End Class

End Class
End Namespace
