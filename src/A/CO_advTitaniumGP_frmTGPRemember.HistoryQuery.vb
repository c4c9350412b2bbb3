Namespace A
Partial Public Class CO_advTitaniumGP_frmTGPRemember

    ' The change-history query of CO_btnExecute_Click: the Remember procedure of the history store
    ' that CO_advTitaniumGP_tgpFunctions.CO_TGPOldValue names, with the table, key fields, date range
    ' and mode as parameters.
    Private Const CO_HistoryStorePlaceholder As String = "{CO_OLDVALUE}"
    Private Const CO_RememberQuery As String = "EXEC dbo.[{CO_OLDVALUE}_Remember] @CO_advTitaniumGP_gsTable, @CO_advTitaniumGP_gsKeyFields, @CO_advTitaniumGP_gsPreviousValue, @CO_advTitaniumGP_gsEndDate, @CO_advTitaniumGP_giValue"

End Class
End Namespace
