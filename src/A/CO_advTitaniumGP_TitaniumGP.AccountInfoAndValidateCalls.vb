' Loads the general ledger account segment layout into shared fields, handles the validate events
' raised by windows and grid lines, and reports whether multiple bins are in use.
' CO_InitAccountInfo fills CO_aFramework, CO_aAcctLength, CO_aMainSegment and CO_aNumSegments from
' a stored procedure over the shared connection CO_sConn. The two validate handlers find the
' owning DictionaryForm through the sender's parents, pass it to a validation routine and cancel
' the event when that routine returns True. Both handlers do nothing while CO_EnabledValidate is
' False. CO_HasMultiBin caches a positive answer in CO_IsMultibin so later calls skip the query.
Imports Microsoft.Dexterity.Bridge
Imports Dynamics
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Namespace A

Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements IDexterityAddIn
#Region "Global Objects"


#End Region
    ''' <summary>
    ''' Rebuilds the segment layout from one row per segment. Any exception is swallowed, so the
    ''' shared fields may be left holding values from a partial read.
    ''' </summary>
    Public Shared Sub CO_InitAccountInfo()
        Dim segmentCount As Integer
        Dim oSqlCommand As SqlCommand
        Dim oSqlDR As SqlDataReader
        Dim ex As Exception
        oSqlCommand = New SqlCommand
        Try
            CO_sConnOpen(False)
            oSqlCommand.Connection = CO_sConn
            oSqlCommand.CommandType = CommandType.StoredProcedure
            oSqlCommand.CommandText = CO_adv_GPGetSegments
            ' A timeout of zero lets the stored procedure run without a time limit.
            oSqlCommand.CommandTimeout = 0
            oSqlDR = oSqlCommand.ExecuteReader()
            ' The totals are reset before reading so that a repeated call rebuilds the layout
            ' instead of adding to the old figures.
            CO_aMainSegment = 0
            CO_aAcctLength = 0
            segmentCount = 0
            While oSqlDR.Read() = True
                segmentCount = segmentCount + 1
                ' The array is one-based and slot 0 stays unused. For example, rows with lengths
                ' 3, 4 and 2 give CO_aFramework(1..3) = 3, 4, 2, CO_aAcctLength = 9 and
                ' CO_aNumSegments = 3.
                ReDim Preserve CO_aFramework(segmentCount)
                CO_aFramework(segmentCount) = oSqlDR.Item(CO_adv_MAINLENGTH)
                CO_aAcctLength = CO_aAcctLength + oSqlDR.Item(CO_adv_MAINLENGTH)
                ' When more than one row has ORMAINACCOUNTSEGMENT = 0, the last one wins. If no
                ' row has it, CO_aMainSegment stays 0.
                If oSqlDR.Item("ORMAINACCOUNTSEGMENT") = 0 Then
                    Select Case 1
                        Case 1
                            CO_aMainSegment = segmentCount
                    End Select
                End If
            End While
            CO_aNumSegments = segmentCount
            oSqlDR.Close()
            oSqlCommand = Nothing
        Catch ex
        End Try
    End Sub
#Region "Validate button code"
    ''' <summary>
    ''' Validate handler for single fields. sender is late-bound, so it must expose ParentForm and
    ''' Name at run time or the call throws into the message box below.
    ''' </summary>
    Public Shared Sub CO_TGPValidateCall(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim dictForm As DictionaryForm
        Dim ex As Exception
        Try
            ' Only an enabled validation reaches the validation branch.
            Select Case CO_EnabledValidate
                Case False
                Case Else
                    ' The grandparent is tried before the parent, so a field on a child window
                    ' validates against the outer form.
                    If TypeOf sender.ParentForm.ParentForm Is DictionaryForm Then
                        dictForm = DirectCast(sender.ParentForm.ParentForm, DictionaryForm)
                    Else
                        If TypeOf sender.ParentForm Is DictionaryForm Then
                            dictForm = DirectCast(sender.ParentForm, DictionaryForm)
                        Else
                            dictForm = Nothing
                        End If
                    End If
                    If dictForm Is Nothing Then
                    Else
                        ' This Select has only a Case Else, so any DictionaryForm found reaches
                        ' the validation call.
                        Select Case dictForm.[GetType]() Is GetType(DictionaryForm)
                            Case Else
                                ' Every text box is identified by the shared CO_adv_TEXTBOX value
                                ' rather than its own name. Any other control passes its Name.
                                Select Case CO_tgpValidateProcessing(dictForm, If(sender.GetType().Name.ToString().Trim() = CO_adv_TEXTBOX, CO_adv_TEXTBOX, sender.Name.ToString()))
                                    Case True
                                        ' The 1 converts to True, so a True result cancels the
                                        ' event and keeps focus on the invalid field.
                                        e.Cancel = 1
                                    Case False
                                        e.Cancel = False
                                End Select
                        End Select
                    End If
            End Select
        Catch ex
            MessageBox.Show(ex.Message, CO_adv_VALIDATEMESSAGE)
        End Try
    End Sub

    ''' <summary>
    ''' Validate handler for grid lines. It needs both a DictionaryForm and a ScrollingWindow before
    ''' it validates anything.
    ''' </summary>
    Public Shared Sub CO_TGPValidateLineCall(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim dictForm As DictionaryForm
        Dim scroller As ScrollingWindow
        Dim ex As Exception
        Try
            Select Case CO_EnabledValidate
                Case False
                Case Else
                    If TypeOf sender.ParentForm.ParentForm Is DictionaryForm Then
                        dictForm = DirectCast(sender.ParentForm.ParentForm, DictionaryForm)
                    Else
                        If TypeOf sender.ParentForm Is DictionaryForm Then
                            dictForm = DirectCast(sender.ParentForm, DictionaryForm)
                        Else
                            dictForm = Nothing
                        End If
                    End If
                    ' The grid search looks at the grandparent, then the parent, then the sender
                    ' itself, and the first ScrollingWindow found wins.
                    If TypeOf sender.ParentForm.ParentForm Is ScrollingWindow Then
                        scroller = DirectCast(sender.ParentForm.ParentForm, ScrollingWindow)
                    Else
                        If TypeOf sender.ParentForm Is ScrollingWindow Then
                            scroller = DirectCast(sender.ParentForm, ScrollingWindow)
                        Else
                            If TypeOf sender Is ScrollingWindow Then
                                scroller = DirectCast(sender, ScrollingWindow)
                            Else
                                scroller = Nothing
                            End If
                        End If
                    End If
                    If dictForm Is Nothing Then
                    Else
                        If scroller Is Nothing Then
                        Else
                            ' These are exact type comparisons. Only an instance of a type derived
                            ' from DictionaryForm, together with a scroller derived from
                            ' ScrollingWindow, reaches the line validation.
                            Select Case dictForm.[GetType]() Is GetType(DictionaryForm)
                                Case True
                                Case Else
                                    Select Case scroller.[GetType]() Is GetType(ScrollingWindow)
                                        Case True

                                        Case Else
                                            ' Each check is independent, so a form name containing
                                            ' more than one of these values stores the scroller in
                                            ' each matching field. These fields keep the grid for
                                            ' later use by the window's code.
                                            If dictForm.FullName.ToString().Contains(CO_adv_TGPSALESTRANSACTIONENTRY) Then
                                                CO_TGPSalesTransactionEntry_Scroll_Sender = scroller
                                            End If
                                            If dictForm.FullName.ToString().Contains(CO_adv_TGPTRANSACTIONENTRY) Then
                                                CO_TGPTransactionEntry_Scroll_Sender = scroller
                                            End If
                                            If dictForm.FullName.ToString().Contains(CO_adv_TGPPURCHASEORDERENTRY) Then
                                                CO_TGPPurchaseOrderEntry_Scroll_Sender = scroller
                                            End If
                                            If dictForm.FullName.ToString().Contains(CO_adv_TGPPURCHASEREQUISITIONENTRY) Then
                                                CO_TGPPurchaseRequisitionEntry_Scroll_Sender = scroller
                                            End If
                                            If dictForm.FullName.ToString().Contains(CO_adv_ITMTBLE) Then
                                                CO_TGPItemTransactionEntry_Scroll_Sender = scroller
                                            End If
                                            If dictForm.FullName.ToString().Contains(CO_adv_ITMTBLE2) Then
                                                CO_TGPItemTransferEntry_Scroll_Sender = scroller
                                            End If
                                            If dictForm.FullName.ToString().Contains(CO_adv_TGPRECEIVINGSTRANSACTIONENTRY) Then
                                                CO_TGPReceivingsTransactionEntry_Scroll_Sender = scroller
                                            End If

                                            ' The matching Scroll_Sender fields are set before
                                            ' this call, so the line validation can already read
                                            ' them.
                                            Select Case CO_tgpValidateLine(dictForm, scroller)
                                                Case True
                                                    e.Cancel = 1
                                                Case False
                                                    e.Cancel = False
                                            End Select
                                    End Select
                            End Select

                        End If

                    End If
            End Select
        Catch ex
            Dim dr As DialogResult = MessageBox.Show(ex.Message, CO_adv_VALIDATEMESSAGE)
        End Try
    End Sub
#End Region
#Region "Multibin Validation"
    ''' <summary>
    ''' Returns True only after a query has reported multibin. Once CO_IsMultibin is 1, no further
    ''' queries run.
    ''' </summary>
    Public Shared Function CO_HasMultiBin() As Boolean
        Dim oSqlCommand As SqlCommand
        Dim oSqlDR As SqlDataReader
        Dim ex As Exception
        ' CO_IsMultibin acts as a cache where 1 means confirmed. Any other value forces a fresh
        ' query.
        Select Case CO_IsMultibin
            Case 1
                Select Case 1
                    Case 1
                        CO_HasMultiBin = 1
                End Select
            Case Else
                oSqlCommand = New SqlCommand
                Try
                    CO_sConnOpen(True)
                    oSqlCommand.CommandType = CommandType.Text
                    oSqlCommand.CommandText = CO_adv_GPCHECKMULTIBIN

                    oSqlCommand.Connection = CO_sConn

                    oSqlDR = oSqlCommand.ExecuteReader()

                    If oSqlDR.Read() = True Then
                        ' Only a first-column value of exactly 2 on the first row marks multibin.
                        ' Any other value, or no row at all, leaves the flag unchanged.
                        If oSqlDR.Item(0) = 2 Then
                            CO_IsMultibin = 1
                        End If
                    End If
                    oSqlDR.Close()
                    ' If the query fails or reports no multibin, the function returns its default
                    ' False. The next call then queries again.
                    If CO_IsMultibin = 1 Then
                        CO_HasMultiBin = 1
                    End If
                Catch ex
                End Try
        End Select
    End Function
#End Region
End Class
End Namespace
