' Shared close handlers, one for each form kept in a shared field of DictionaryAddIn, each taking
' the EventHandler signature so it can be attached to an event or called directly. Each handler
' first checks its form's ignore flag; when that flag is set, the handler clears it and returns,
' so exactly one call is skipped. Otherwise it closes the stored form if there is one, sets the
' field to Nothing, and marks the form as not loaded. Each handler reads and writes only its own
' three DictionaryAddIn fields, so the handlers share no state with one another. The handlers from
' CloseMonitorForm onward run the same steps inside a Try that discards any exception.
Namespace App
Partial Friend Class FormEventHandlers

#Region "Delegates News"

    ''' <summary>
    ''' The sender and e arguments are never read, so the handler behaves the same whichever event
    ''' or caller invokes it.
    ''' </summary>
    Public Shared Sub CloseFirstForm(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Worked case: with the ignore flag True and the form open, a first call only clears the
        ' flag and returns, leaving the form open and its loaded flag True; a second call then
        ' closes the form, clears the field and sets the loaded flag False.
        If DictionaryAddIn.bIgnoreFormClose_frmFirst Then
            ' The flag is cleared before leaving so that it suppresses exactly one call; if it
            ' stayed True, every later call would return here and the form could not be closed
            ' through this handler.
            DictionaryAddIn.bIgnoreFormClose_frmFirst = False
            Exit Sub
        End If
        ' The null check lets the handler run when no form was created or it was already closed;
        ' in that case only the loaded flag is reset.
        If DictionaryAddIn.frmFirst IsNot Nothing Then
            DictionaryAddIn.frmFirst.Close()
            ' Because the field is cleared after Close, a repeated call finds Nothing and skips
            ' Close, so calling the handler twice leaves the same end state.
            DictionaryAddIn.frmFirst = Nothing
        End If
        ' This runs whether or not a form existed, so after any call that is not skipped the field
        ' is Nothing and the loaded flag is False together.
        DictionaryAddIn.bIsFormLoaded_frmFirst = False
    End Sub

    ''' <summary>
    ''' Same skip, close and clear sequence as CloseFirstForm, but it touches only the frmSecond
    ''' fields, so closing one form never changes another form's state.
    ''' </summary>
    Public Shared Sub CloseSecondForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmSecond Then
            DictionaryAddIn.bIgnoreFormClose_frmSecond = False
            Exit Sub
        End If
        If DictionaryAddIn.frmSecond IsNot Nothing Then
            ' If Close throws here, the exception leaves the handler before the field and loaded
            ' flag are updated, so both keep their old values and the exception reaches whoever
            ' raised the event.
            DictionaryAddIn.frmSecond.Close()
            DictionaryAddIn.frmSecond = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmSecond = False
    End Sub

    ''' <summary>
    ''' A caller can set the settings ignore flag beforehand so that the next invocation of this
    ''' handler does nothing except clear that flag.
    ''' </summary>
    Public Shared Sub CloseSettingsForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmSettings Then
            DictionaryAddIn.bIgnoreFormClose_frmSettings = False
            Exit Sub
        End If
        If DictionaryAddIn.frmSettings IsNot Nothing Then
            DictionaryAddIn.frmSettings.Close()
            DictionaryAddIn.frmSettings = Nothing
        End If
        ' Example: with the ignore flag False and the field Nothing, both If blocks are skipped
        ' and only this line runs, setting the loaded flag False.
        DictionaryAddIn.bIsFormLoaded_frmSettings = False
    End Sub

    ''' <summary>
    ''' Because the ignore check comes first, a set flag stops this call even when no search form
    ''' exists, and the loaded flag is left unchanged.
    ''' </summary>
    Public Shared Sub CloseSearchForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmSearch Then
            DictionaryAddIn.bIgnoreFormClose_frmSearch = False
            Exit Sub
        End If
        If DictionaryAddIn.frmSearch IsNot Nothing Then
            DictionaryAddIn.frmSearch.Close()
            DictionaryAddIn.frmSearch = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmSearch = False
    End Sub

    ''' <summary>
    ''' The order is fixed: ignore check, then close and clear the field, then reset the loaded
    ''' flag; putting the flag reset above the ignore check would mark the form unloaded even on a
    ''' skipped call.
    ''' </summary>
    Public Shared Sub CloseReportForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmReport Then
            DictionaryAddIn.bIgnoreFormClose_frmReport = False
            Exit Sub
        End If
        If DictionaryAddIn.frmReport IsNot Nothing Then
            DictionaryAddIn.frmReport.Close()
            DictionaryAddIn.frmReport = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmReport = False
    End Sub

    ''' <summary>
    ''' The field is set to Nothing rather than left pointing at the closed instance, so code that
    ''' tests the field against Nothing sees no dialog form after this handler runs.
    ''' </summary>
    Public Shared Sub CloseDialogForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmDialog Then
            DictionaryAddIn.bIgnoreFormClose_frmDialog = False
            Exit Sub
        End If
        If DictionaryAddIn.frmDialog IsNot Nothing Then
            DictionaryAddIn.frmDialog.Close()
            DictionaryAddIn.frmDialog = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmDialog = False
    End Sub

    ''' <summary>
    ''' The signature matches System.EventHandler, so the handler can be attached with AddressOf to
    ''' any event of that delegate type.
    ''' </summary>
    Public Shared Sub CloseLogForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmLog Then
            DictionaryAddIn.bIgnoreFormClose_frmLog = False
            Exit Sub
        End If
        If DictionaryAddIn.frmLog IsNot Nothing Then
            DictionaryAddIn.frmLog.Close()
            DictionaryAddIn.frmLog = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmLog = False
    End Sub

    Public Shared Sub CloseToolForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmTool Then
            DictionaryAddIn.bIgnoreFormClose_frmTool = False
            Exit Sub
        End If
        If DictionaryAddIn.frmTool IsNot Nothing Then
            DictionaryAddIn.frmTool.Close()
            DictionaryAddIn.frmTool = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmTool = False
    End Sub

    ''' <summary>
    ''' Closing goes through the instance stored in DictionaryAddIn, not through sender, so the
    ''' stored editor form is the one closed whatever object raised the event.
    ''' </summary>
    Public Shared Sub CloseEditorForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmEditor Then
            DictionaryAddIn.bIgnoreFormClose_frmEditor = False
            Exit Sub
        End If
        If DictionaryAddIn.frmEditor IsNot Nothing Then
            DictionaryAddIn.frmEditor.Close()
            DictionaryAddIn.frmEditor = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmEditor = False
    End Sub

    ''' <summary>
    ''' Two calls in a row with the ignore flag False: the first closes and clears frmViewer, and
    ''' the second finds Nothing and only sets the loaded flag False again.
    ''' </summary>
    Public Shared Sub CloseViewerForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmViewer Then
            DictionaryAddIn.bIgnoreFormClose_frmViewer = False
            Exit Sub
        End If
        If DictionaryAddIn.frmViewer IsNot Nothing Then
            DictionaryAddIn.frmViewer.Close()
            DictionaryAddIn.frmViewer = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmViewer = False
    End Sub

    Public Shared Sub CloseHelpForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmHelp Then
            DictionaryAddIn.bIgnoreFormClose_frmHelp = False
            Exit Sub
        End If
        If DictionaryAddIn.frmHelp IsNot Nothing Then
            DictionaryAddIn.frmHelp.Close()
            DictionaryAddIn.frmHelp = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmHelp = False
    End Sub

    ''' <summary>
    ''' The ignore flag and the loaded flag are separate: a skipped call changes only the ignore
    ''' flag, so the loaded flag may still read True afterwards.
    ''' </summary>
    Public Shared Sub ClosePreviewForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmPreview Then
            DictionaryAddIn.bIgnoreFormClose_frmPreview = False
            Exit Sub
        End If
        If DictionaryAddIn.frmPreview IsNot Nothing Then
            DictionaryAddIn.frmPreview.Close()
            DictionaryAddIn.frmPreview = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmPreview = False
    End Sub

    Public Shared Sub CloseFilterForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmFilter Then
            DictionaryAddIn.bIgnoreFormClose_frmFilter = False
            Exit Sub
        End If
        If DictionaryAddIn.frmFilter IsNot Nothing Then
            DictionaryAddIn.frmFilter.Close()
            DictionaryAddIn.frmFilter = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmFilter = False
    End Sub

    Public Shared Sub CloseOptionsForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmOptions Then
            DictionaryAddIn.bIgnoreFormClose_frmOptions = False
            Exit Sub
        End If
        If DictionaryAddIn.frmOptions IsNot Nothing Then
            DictionaryAddIn.frmOptions.Close()
            DictionaryAddIn.frmOptions = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmOptions = False
    End Sub

    ''' <summary>
    ''' As in the other handlers, the status form is closed before its field is cleared, so Close
    ''' runs on a live reference and never on Nothing.
    ''' </summary>
    Public Shared Sub CloseStatusForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmStatus Then
            DictionaryAddIn.bIgnoreFormClose_frmStatus = False
            Exit Sub
        End If
        If DictionaryAddIn.frmStatus IsNot Nothing Then
            DictionaryAddIn.frmStatus.Close()
            DictionaryAddIn.frmStatus = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmStatus = False
    End Sub

    Public Shared Sub CloseTreeForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmTree Then
            DictionaryAddIn.bIgnoreFormClose_frmTree = False
            Exit Sub
        End If
        If DictionaryAddIn.frmTree IsNot Nothing Then
            DictionaryAddIn.frmTree.Close()
            DictionaryAddIn.frmTree = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmTree = False
    End Sub

    Public Shared Sub CloseChartForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmChart Then
            DictionaryAddIn.bIgnoreFormClose_frmChart = False
            Exit Sub
        End If
        If DictionaryAddIn.frmChart IsNot Nothing Then
            DictionaryAddIn.frmChart.Close()
            DictionaryAddIn.frmChart = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmChart = False
    End Sub

    Public Shared Sub CloseGridForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmGrid Then
            DictionaryAddIn.bIgnoreFormClose_frmGrid = False
            Exit Sub
        End If
        If DictionaryAddIn.frmGrid IsNot Nothing Then
            DictionaryAddIn.frmGrid.Close()
            DictionaryAddIn.frmGrid = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmGrid = False
    End Sub

    ''' <summary>
    ''' The import handler keeps the same three-step contract; any new form handler added here needs
    ''' its own ignore flag, form field and loaded flag on DictionaryAddIn.
    ''' </summary>
    Public Shared Sub CloseImportForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmImport Then
            DictionaryAddIn.bIgnoreFormClose_frmImport = False
            Exit Sub
        End If
        If DictionaryAddIn.frmImport IsNot Nothing Then
            DictionaryAddIn.frmImport.Close()
            DictionaryAddIn.frmImport = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmImport = False
    End Sub

    Public Shared Sub CloseExportForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmExport Then
            DictionaryAddIn.bIgnoreFormClose_frmExport = False
            Exit Sub
        End If
        If DictionaryAddIn.frmExport IsNot Nothing Then
            DictionaryAddIn.frmExport.Close()
            DictionaryAddIn.frmExport = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmExport = False
    End Sub

    Public Shared Sub CloseAboutForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmAbout Then
            DictionaryAddIn.bIgnoreFormClose_frmAbout = False
            Exit Sub
        End If
        If DictionaryAddIn.frmAbout IsNot Nothing Then
            DictionaryAddIn.frmAbout.Close()
            DictionaryAddIn.frmAbout = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmAbout = False
    End Sub

    Public Shared Sub CloseLoginForm(ByVal sender As Object, ByVal e As System.EventArgs)
        If DictionaryAddIn.bIgnoreFormClose_frmLogin Then
            DictionaryAddIn.bIgnoreFormClose_frmLogin = False
            Exit Sub
        End If
        If DictionaryAddIn.frmLogin IsNot Nothing Then
            DictionaryAddIn.frmLogin.Close()
            DictionaryAddIn.frmLogin = Nothing
        End If
        DictionaryAddIn.bIsFormLoaded_frmLogin = False
    End Sub

    Public Shared Sub CloseMonitorForm(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The Try covers the whole body, including the ignore check, so any exception raised in
        ' these steps is caught and discarded instead of being passed to the event's raiser.
        Try
            If DictionaryAddIn.bIgnoreFormClose_frmMonitor Then
                DictionaryAddIn.bIgnoreFormClose_frmMonitor = False
                Exit Sub
            End If
            If DictionaryAddIn.frmMonitor IsNot Nothing Then
                ' If Close throws, the Catch takes over before the field and loaded flag are
                ' updated, so frmMonitor still refers to the form and the loaded flag keeps its
                ' value.
                DictionaryAddIn.frmMonitor.Close()
                DictionaryAddIn.frmMonitor = Nothing
            End If
            DictionaryAddIn.bIsFormLoaded_frmMonitor = False
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub CloseNoticeForm(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If DictionaryAddIn.bIgnoreFormClose_frmNotice Then
                DictionaryAddIn.bIgnoreFormClose_frmNotice = False
                ' Exit Sub inside the Try leaves the handler normally; the empty Catch plays no
                ' part on the skipped path.
                Exit Sub
            End If
            If DictionaryAddIn.frmNotice IsNot Nothing Then
                DictionaryAddIn.frmNotice.Close()
                DictionaryAddIn.frmNotice = Nothing
            End If
            DictionaryAddIn.bIsFormLoaded_frmNotice = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The task handler returns normally whether the close succeeded or threw, so a caller can tell
    ''' the outcome only by checking whether frmTask is now Nothing.
    ''' </summary>
    Public Shared Sub CloseTaskForm(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If DictionaryAddIn.bIgnoreFormClose_frmTask Then
                DictionaryAddIn.bIgnoreFormClose_frmTask = False
                Exit Sub
            End If
            If DictionaryAddIn.frmTask IsNot Nothing Then
                DictionaryAddIn.frmTask.Close()
                DictionaryAddIn.frmTask = Nothing
            End If
            DictionaryAddIn.bIsFormLoaded_frmTask = False
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub CloseDetailForm(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If DictionaryAddIn.bIgnoreFormClose_frmDetail Then
                DictionaryAddIn.bIgnoreFormClose_frmDetail = False
                Exit Sub
            End If
            If DictionaryAddIn.frmDetail IsNot Nothing Then
                DictionaryAddIn.frmDetail.Close()
                DictionaryAddIn.frmDetail = Nothing
            End If
            DictionaryAddIn.bIsFormLoaded_frmDetail = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same guarded sequence as CloseMonitorForm for the wizard fields; an exception in Close
    ''' leaves the ignore flag False, because it was already False when the close was attempted.
    ''' </summary>
    Public Shared Sub CloseWizardForm(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If DictionaryAddIn.bIgnoreFormClose_frmWizard Then
                DictionaryAddIn.bIgnoreFormClose_frmWizard = False
                Exit Sub
            End If
            If DictionaryAddIn.frmWizard IsNot Nothing Then
                DictionaryAddIn.frmWizard.Close()
                DictionaryAddIn.frmWizard = Nothing
            End If
            DictionaryAddIn.bIsFormLoaded_frmWizard = False
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub CloseCalendarForm(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If DictionaryAddIn.bIgnoreFormClose_frmCalendar Then
                DictionaryAddIn.bIgnoreFormClose_frmCalendar = False
                Exit Sub
            End If
            If DictionaryAddIn.frmCalendar IsNot Nothing Then
                DictionaryAddIn.frmCalendar.Close()
                DictionaryAddIn.frmCalendar = Nothing
            End If
            DictionaryAddIn.bIsFormLoaded_frmCalendar = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' As with the other Try-wrapped handlers, a failed close of the browser form leaves frmBrowser
    ''' set, so a later call will try Close again on the same instance.
    ''' </summary>
    Public Shared Sub CloseBrowserForm(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If DictionaryAddIn.bIgnoreFormClose_frmBrowser Then
                DictionaryAddIn.bIgnoreFormClose_frmBrowser = False
                Exit Sub
            End If
            If DictionaryAddIn.frmBrowser IsNot Nothing Then
                DictionaryAddIn.frmBrowser.Close()
                DictionaryAddIn.frmBrowser = Nothing
            End If
            DictionaryAddIn.bIsFormLoaded_frmBrowser = False
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
End Namespace
