Namespace A
    Partial Public Class CO_advTitaniumGP_tgpPaste

        ' The first data row of a pasted table (row 0 holds the column headings).
        Private Const CO_G1FirstLine As Integer = 1

        ' The journal entry paste starts its progress thread on this routine until it has rows to
        ' show: it shows nothing.
        Private Shared Sub CO_ProgressNone()
        End Sub

        ' The names under which the paste handlers report a failure before rethrowing it.
        Private Shared Sub TGPErrMsg(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Private Shared Sub TGPError(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Private Shared Sub COMsgLog(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Private Shared Sub Trap(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Private Shared Sub ShowErrorInLaanguage(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

    End Class
End Namespace
