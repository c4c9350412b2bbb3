Namespace A

    ''' <summary>
    ''' Records an exception that a handler caught, with the values the handler was working on, in
    ''' the add-in's log. The caller decides whether to go on or rethrow.
    ''' </summary>
    Public NotInheritable Class ExceptionHandling
        Private Sub New()
        End Sub

        Public Shared Sub HandleException(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            If CO_ex Is Nothing Then Exit Sub
            Dim CO_sContext As New System.Text.StringBuilder
            If CO_context IsNot Nothing Then
                For Each CO_item As Object In CO_context
                    If CO_sContext.Length > 0 Then CO_sContext.Append("; ")
                    CO_sContext.Append(If(CO_item Is Nothing, "Nothing", CO_item.ToString))
                Next
            End If
            Dim CO_sSource As String = If(CO_ex.TargetSite Is Nothing, CO_ex.Source, CO_ex.TargetSite.Name)
            CO_advTitaniumGP_TitaniumGP.CO_advLogging("Exception", CO_sSource, CO_ex.GetType.Name, CO_ex.Message & " (" & CO_sContext.ToString & ")")
        End Sub
    End Class

    Public NotInheritable Class ErrorReporter
        Private Sub New()
        End Sub

        Public Shared Sub Report(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Public Shared Sub ReportException(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Public Shared Sub ReportStringError(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Public Shared Sub ReportObjectError(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub
    End Class

    ''' <summary>
    ''' The names under which the add-in's handlers report a caught exception.
    ''' </summary>
    Friend Module CO_advTitaniumGP_ErrorReporting

        Friend Sub EH_CentralCode(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Friend Sub GPLogExceptions(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        <System.Runtime.CompilerServices.Extension()>
        Friend Sub CO_Error(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Friend Sub CO_LogError(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Friend Sub cf_logError(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Friend Sub CO_ManageError(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Friend Sub CO_ErrorOnForm(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Friend Sub CO_ErrorHandler(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Friend Sub CO_OnError(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Friend Sub CO_ShowError(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Friend Sub ErrorCheck(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Friend Sub HandleException(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Friend Sub CO_LogErrors(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Friend Sub adv_FriendlyError(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Friend Sub errorHandler(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Friend Sub HandleUnexpectedError(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

    End Module

    Friend NotInheritable Class CO_advTitaniumGP_Common
        Public Shared Sub handleError(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub
    End Class

    Friend NotInheritable Class CO_ErrorHandling
        Public Shared Sub CO_LogErrorMessage(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub
    End Class

    Friend NotInheritable Class ExceptionReporter
        Public Shared Sub ReportException(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub
        Public Shared Sub ReportEventException(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub
        Public Shared Sub LogError(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub
    End Class

    Friend NotInheritable Class CO_advTitaniumGP_Error
        Public Shared Sub Catching(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub
    End Class

    Friend NotInheritable Class CO_advTitaniumGP_tgpLog
        Public Shared Sub tgLogError(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub
    End Class

End Namespace
