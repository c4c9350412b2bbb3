Namespace A
    Partial Public Class CO_advTitaniumGP_tgpPasteTemplates

        ''' <summary>
        ''' Puts the employee deduction template on the clipboard: a version row, then one heading
        ''' row with the columns that CO_EmployeeDeductionPaste maps, the primary key first.
        ''' </summary>
        Public Shared Sub CO_GetEmployeeDeductionTemplate()
            Dim sHtml As String = ""
            Try
                Clipboard.Clear()
                sHtml = "Template Type" & vbTab & "Employee Deduction" & vbTab & "Version" & vbTab & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & vbCrLf
                sHtml &= "emplMasterName" & vbTab & "CardCode" & vbTab & "TxRegNum1" & vbTab & "IntRate" & vbTab & "AdditionalID" & vbTab & "AddrType" & vbTab & "Street" & vbTab & "Block" & vbTab
                sHtml &= "ZipCode" & vbTab & "QryGroup46" & vbTab & "Country" & vbTab & "State" & vbTab & "Uf" & vbTab & "City" & vbTab & "SNumber" & vbTab & "Description2" & vbTab
                sHtml &= "Description1" & vbTab & "DueDate" & vbTab & "CreateDate" & vbTab & "ItemCode" & vbTab & "QryGroup1" & vbTab & "QryGroup2" & vbTab & "QryGroup3" & vbTab & "QryGroup4" & vbTab
                sHtml &= "QryGroup5" & vbTab & "QryGroup6" & vbTab & "QryGroup7" & vbTab & "QryGroup8" & vbTab & "QryGroup9" & vbTab & "QryGroup10" & vbTab & "QryGroup11" & vbTab & "QryGroup12" & vbTab
                sHtml &= "QryGroup13" & vbTab & "QryGroup14" & vbTab & "QryGroup15" & vbTab & "QryGroup16" & vbTab & "QryGroup17" & vbTab & "QryGroup18" & vbTab & "QryGroup19" & vbTab & "QryGroup20" & vbTab
                sHtml &= "QryGroup21" & vbTab & "QryGroup22" & vbTab & "QryGroup23" & vbTab & "QryGroup24" & vbTab & "QryGroup25" & vbTab & "QryGroup26" & vbTab & "QryGroup27" & vbTab & "QryGroup28" & vbTab
                sHtml &= "QryGroup29" & vbTab & "QryGroup30" & vbTab & "QryGroup31" & vbTab & "QryGroup32" & vbTab & "QryGroup33" & vbTab & "QryGroup34" & vbTab & "QryGroup35" & vbTab & "QryGroup36" & vbTab
                sHtml &= "QryGroup37" & vbTab & "QryGroup38" & vbTab & "QryGroup39" & vbTab & "QryGroup40" & vbTab & "QryGroup41" & vbTab & "QryGroup42" & vbTab & "QryGroup43" & vbTab & "QryGroup44" & vbTab
                sHtml &= "QryGroup45" & vbCrLf
                CO_HtmlToClipBoard(sHtml)
            Catch ex As Exception
                CO_OnError(ex, sHtml)
                Throw
            End Try
        End Sub

        ' The names under which the template parts report a failure with the text built so far.
        Private Shared Sub CO_ReportAnErrorRentry(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Private Shared Sub ILError(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Private Shared Sub MSG(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Private Shared Sub CO_ErrorLog(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Private Shared Sub CO_ThrowException(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Private Shared Sub CO_DataError(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Private Shared Sub TG_Error_Handler(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Private Shared Sub PO_ToTGPAddErrorToLog21(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

        Private Shared Sub CO_ClassErrorHandler(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
            ExceptionHandling.HandleException(CO_ex, CO_context)
        End Sub

    End Class
End Namespace
