' Before-modal-dialog handlers each turn off TopMost on one add-in form while that form is shown,
' so it cannot stay above the dialog the host window is opening. Each handler works the same way:
' it checks its own form with IsFormVisible, which treats a form that is Nothing as hidden, and
' only then sets TopMost to False. None of these handlers sets TopMost back on.
' ScheduleDelayedExtend stores a form name in shared add-in state, writes a trace entry and starts
' the shared tmrDelayExtend timer, leaving the name for whatever runs when that timer fires.
Imports Microsoft.Dexterity.Bridge

Namespace App
    Partial Class FormEventHandlers
        ''' <summary>
        ''' The sender and event arguments are not read, because the handler works only on the
        ''' shared add-in form. Each handler is paired with exactly one add-in form, so its event
        ''' subscription decides which form loses TopMost.
        ''' </summary>
        Shared Sub OnPmVendorInquiryBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmButtonBox) Then DictionaryAddIn.frmButtonBox.TopMost = False
        End Sub

        Shared Sub OnPmTransactionEntryBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmSearchBox) Then DictionaryAddIn.frmSearchBox.TopMost = False
        End Sub

        Shared Sub OnHrApplicantTrackingBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmTextBox) Then DictionaryAddIn.frmTextBox.TopMost = False
        End Sub
        Shared Sub OnHrDisciplineBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmLargeTextBox) Then DictionaryAddIn.frmLargeTextBox.TopMost = False
        End Sub
        Shared Sub OnPmTransactionEntryDistributionBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmMultiLineTextBox) Then DictionaryAddIn.frmMultiLineTextBox.TopMost = False
        End Sub
        Shared Sub OnPopPoEntryBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmTCBox) Then DictionaryAddIn.frmTCBox.TopMost = False
        End Sub
        Shared Sub OnPopReceivingsEntryBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmImageViewer) Then DictionaryAddIn.frmImageViewer.TopMost = False
        End Sub
        Shared Sub OnIvItemInquiryBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmGenericList) Then DictionaryAddIn.frmGenericList.TopMost = False
        End Sub
        Shared Sub OnIvSiteBinMntBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmAttachments) Then DictionaryAddIn.frmAttachments.TopMost = False
        End Sub
        Shared Sub OnIvTransactionEntryBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmTaskList) Then DictionaryAddIn.frmTaskList.TopMost = False
        End Sub
        Shared Sub OnIvTransferEntryBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmCriteria) Then DictionaryAddIn.frmCriteria.TopMost = False
        End Sub

        Shared Sub OnIvBinToBinTransferEntryBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmWebBrowser) Then DictionaryAddIn.frmWebBrowser.TopMost = False
        End Sub

        Shared Sub OnIvBinToBinLotEntryBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmNotes) Then DictionaryAddIn.frmNotes.TopMost = False
        End Sub

        Shared Sub OnIvItemMaintenanceBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.FifthGridForm) Then DictionaryAddIn.FifthGridForm.TopMost = False
        End Sub

        Shared Sub OnIvBinToBinSerialEntryBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmModal15) Then DictionaryAddIn.frmModal15.TopMost = False
        End Sub

        Shared Sub OnIvBinToBinTransferInquiryBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmModal16) Then DictionaryAddIn.frmModal16.TopMost = False
        End Sub
        Shared Sub OnIvBinToBinLotInquiryBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmModal17) Then DictionaryAddIn.frmModal17.TopMost = False
        End Sub
        Shared Sub OnIvBinToBinSerialInquiryBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmModal18) Then DictionaryAddIn.frmModal18.TopMost = False
        End Sub
        Shared Sub OnUprInquiryEmployeeBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmModal19) Then DictionaryAddIn.frmModal19.TopMost = False
        End Sub
        Shared Sub OnPaUprEmployeeMntBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmModal20) Then DictionaryAddIn.frmModal20.TopMost = False
        End Sub
        ''' <summary>
        ''' The ClearTopMostOnModalOpen handlers differ from the handlers above only in naming; the
        ''' check-then-clear body is the same.
        ''' </summary>
        Shared Sub ClearTopMostOnModalOpen21(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmModal21) Then DictionaryAddIn.frmModal21.TopMost = False
        End Sub
        Shared Sub ClearTopMostOnModalOpen22(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmModal22) Then DictionaryAddIn.frmModal22.TopMost = False
        End Sub
        Shared Sub ClearTopMostOnModalOpen23(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.frmModal23) Then DictionaryAddIn.frmModal23.TopMost = False
        End Sub
        Shared Sub OnPmVendorMaintenanceBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.ThirdGridForm) Then DictionaryAddIn.ThirdGridForm.TopMost = False
        End Sub
        Shared Sub OnPmVendorAddressBeforeModalDialog(sender As Object, e As BeforeModalDialogEventArgs)
            If IsFormVisible(DictionaryAddIn.FourthGridForm) Then DictionaryAddIn.FourthGridForm.TopMost = False
        End Sub

        ''' <summary>
        ''' This returns True only when frm is not Nothing and its Visible is True. The nested Ifs
        ''' keep Visible from being read on a Nothing reference, so the handlers can call this
        ''' before their form has ever been created.
        ''' </summary>
        Shared Function IsFormVisible(ByRef frm As daltaDex.frmElastic) As Boolean
            Dim visible As Boolean = False
            If frm IsNot Nothing Then
                If frm.Visible Then
                    visible = True
                End If
            End If
            Return visible
        End Function

        ''' <summary>
        ''' Example: when a call is made with a form name and the add-in is not stopping,
        ''' PendingExtendName ends up holding that name and the timer is enabled with Interval 150.
        ''' When the add-in is stopping, the method returns before anything changes, including
        ''' PendingExtendName.
        ''' </summary>
        Shared Sub ScheduleDelayedExtend(formName As String, ByRef frm As daltaDex.frmElastic)
            ' Any exception from the trace, string or timer calls is caught and dropped. The
            ' caller never sees a failure, and the timer may then be left disabled.
            Try
                If DictionaryAddIn.IsStopping Then
                    Exit Sub
                End If
                ' The name is stored before the timer is enabled, so it is in place before the
                ' timer can first fire. A second call made before then overwrites it, and only the
                ' latest name remains.
                DictionaryAddIn.PendingExtendName = formName
                ' Scheduling goes on whatever WriteTrace returns, so the trace outcome never
                ' blocks the timer.
                Dim written As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(782245), StringTable.ReadString(782280) & DictionaryAddIn.PendingExtendName, StringTable.ReadString(109851))
                ' Interval is set on every call, before Enabled, so the timer runs with this delay
                ' even if other code changed the interval earlier.
                DictionaryAddIn.tmrDelayExtend.Interval = 150
                ' IsStopping is checked again here, because a stop may begin while the name is
                ' being stored and the trace is being written. This keeps the timer from starting
                ' during shutdown.
                If Not DictionaryAddIn.IsStopping Then
                    DictionaryAddIn.tmrDelayExtend.Enabled = True
                End If
            Catch ex As Exception
            End Try
        End Sub

    End Class
End Namespace
