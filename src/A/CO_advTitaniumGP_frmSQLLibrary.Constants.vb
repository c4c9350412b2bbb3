Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLLibrary

    ' The hints the title, description and script boxes show while empty (as the designer sets them).
    Private Const CO_txtSQLTitle_Default As String = "SQL Library"
    Private Const CO_txtTGPEDescription_Default As String = "Describe your library."
    Private Const CO_txtTGPEScript_Default As String = "Write your script here."

    ' The security message of CO_Security2: its prefix, button type and icon for CO_advMessage.
    Private Const CO_ErrorMsg As String = "Error: "
    Private Const CO_SQLMessageBox As Integer = MsgBoxStyle.OkOnly
    Private Const CO_vbCriticalSqlMessageBox As Integer = MsgBoxStyle.Critical

    ''' <summary>
    ''' Records an error of one of this form's handlers with the values it held.
    ''' </summary>
    Private Sub ErrorCheck(ByVal ex As Exception, ByVal sender As Object, ByVal ParamArray values() As Object)
        advTitaniumGPShared.CO_HandleException(ex, sender, values)
    End Sub

    ''' <summary>
    ''' Records an error of CO_InitializeComponent, which then rethrows it.
    ''' </summary>
    Private Sub CO_ex03(ByVal ex As Exception, ByVal sender As Object, ByVal ParamArray values() As Object)
        advTitaniumGPShared.CO_HandleException(ex, sender, values)
    End Sub

End Class
End Namespace
