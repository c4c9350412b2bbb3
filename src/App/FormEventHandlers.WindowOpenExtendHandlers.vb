' Reacts to the opening of sixteen host windows exposed through Microsoft.Dexterity.Bridge, with
' one shared handler per window. Most handlers first store the opened window's parent
' DictionaryForm in a static DictionaryAddIn field reserved for that window. Each handler then
' passes a fixed string table entry, a per-window key and DictionaryAddIn.ClientName to
' LookupValue2. If the result equals a second string table entry and the window's paired
' ElasticForm field is not visible, the handler calls ScheduleDelayedExtend with that same key and
' form. The handlers share no state except DictionaryAddIn's static fields.
Namespace App

    Partial Friend Class FormEventHandlers

        ''' <summary>
        ''' Each handler in this class follows one order: it records the parent form first and runs
        ''' the extend check second. Because of that order, the parent field is already updated when
        ''' ScheduleDelayedExtend is called, even on the first open.
        ''' </summary>
        Public Shared Sub OnPopRequisitionInquiryZoomOpenExtend(ByVal sender As Object, ByVal e As System.EventArgs)
            ' TryCast gives Nothing when sender is not a Window, and reading .Parent then throws a
            ' NullReferenceException. CType throws an InvalidCastException when the parent is not
            ' a DictionaryForm. The empty Catch absorbs both, so ParentForm01 keeps its previous
            ' value and the extend check below still runs.
            Try
                DictionaryAddIn.ParentForm01 = 
                        CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
            End Try
            ' VB's And does not short-circuit, so LookupValue2 and IsFormVisible are both called
            ' on every open, whatever the lookup returns. The two string table entries are the
            ' same in every handler in this class. Only the key and the ElasticForm field change
            ' from one window to the next.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.ScreenTitleSkipAt, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm01) Then
                ' The key passed here is the one used in the lookup, so the check and the
                ' scheduled call always refer to the same window setting.
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAt, DictionaryAddIn.ElasticForm01)
            End If
        End Sub
        ''' <summary>
        ''' Pairs with ElasticForm02 and MessageKey32, and follows the same record-then-check order.
        ''' </summary>
        Public Shared Sub OnPopPoEntryOpenExtend(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                ' A failed cast or a non-Window sender leaves ParentForm02 unchanged, as in
                ' OnPopRequisitionInquiryZoomOpenExtend.
                DictionaryAddIn.ParentForm02 = 
                        CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
            End Try
            ' The visibility test stops a reopen of PO entry from scheduling ElasticForm02 again
            ' while IsFormVisible reports it showing.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey32, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm02) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey32, DictionaryAddIn.ElasticForm02)
            End If
        End Sub
        Public Shared Sub OnPopInquiryPoEntryOpenExtend(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

            Catch ex As Exception
            End Try
            ' Uses MessageKey34 and ElasticForm03. The check runs whatever the Try block above
            ' does.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey34, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm03) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey34, DictionaryAddIn.ElasticForm03)
            End If
        End Sub
        ''' <summary>
        ''' Records the prospect maintenance parent in ParentForm04 and pairs it with MessageKey40
        ''' and ElasticForm04.
        ''' </summary>
        Public Shared Sub OnSopProspectMaintenanceOpenExtend(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                DictionaryAddIn.ParentForm04 = 
                        CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
            End Try
            ' Both conditions must hold. A lookup match while ElasticForm04 is visible leads to no
            ' call.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey40, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm04) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey40, DictionaryAddIn.ElasticForm04)
            End If
        End Sub
        ''' <summary>
        ''' Receivings entry uses ParentForm05, MessageKey35 and ElasticForm05. The numeric suffixes
        ''' of the parent and elastic fields match, but the key suffix does not follow them.
        ''' </summary>
        Public Shared Sub OnPopReceivingsEntryOpenExtend(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                DictionaryAddIn.ParentForm05 = 
                        CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
            End Try
            ' Swapping the key or the form alone would make the check and the scheduled call
            ' disagree, so change them together.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey35, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm05) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey35, DictionaryAddIn.ElasticForm05)
            End If
        End Sub
        ''' <summary>
        ''' Same pattern for the receivings inquiry window, using slot 06 with MessageKey52.
        ''' </summary>
        Public Shared Sub OnPopInquiryReceivingsEntryOpenExtend(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                DictionaryAddIn.ParentForm06 = 
                        CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
            End Try
            ' The comparison is a plain string equality, so any difference in LookupValue2's
            ' returned text means no extend is scheduled.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey52, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm06) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey52, DictionaryAddIn.ElasticForm06)
            End If
        End Sub
        ''' <summary>
        ''' Returns entry records ParentForm07 and checks MessageKey36 against ElasticForm07.
        ''' </summary>
        Public Shared Sub OnPorReturnsEntryOpenExtend(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                DictionaryAddIn.ParentForm07 = 
                        CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
            End Try
            ' ElasticForm07 is evaluated here even when the lookup does not match, because And
            ' evaluates both sides.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey36, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm07) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey36, DictionaryAddIn.ElasticForm07)
            End If
        End Sub
        ''' <summary>
        ''' Serial entry uses ParentForm08 with the key Choice45, a name outside the MessageKey and
        ''' ScreenTitleSkip groups.
        ''' </summary>
        Public Shared Sub OnPopSerialEntryOpenExtend(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                DictionaryAddIn.ParentForm08 = 
                        CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
            End Try
            ' Choice45 is passed both to the lookup and to ScheduleDelayedExtend for
            ' ElasticForm08.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.Choice45, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm08) Then
                ScheduleDelayedExtend(DictionaryAddIn.Choice45, DictionaryAddIn.ElasticForm08)
            End If
        End Sub
        ''' <summary>
        ''' Lot entry uses slot 09 with ScreenTitleSkipBe.
        ''' </summary>
        Public Shared Sub OnPopLotEntryOpenExtend(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                DictionaryAddIn.ParentForm09 = 
                        CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
            End Try
            ' The two-condition test is the same as in the other handlers, here on ElasticForm09.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.ScreenTitleSkipBe, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm09) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipBe, DictionaryAddIn.ElasticForm09)
            End If
        End Sub
        ''' <summary>
        ''' Only the extend check runs here, and no parent form field is assigned for ElasticForm10.
        ''' </summary>
        Public Shared Sub OnPopInquirySerialLotOpenExtend(ByVal sender As Object, ByVal e As System.EventArgs)
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.ScreenTitleSkipBf, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm10) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipBf, DictionaryAddIn.ElasticForm10)
            End If
        End Sub
        ''' <summary>
        ''' This handler is named by number rather than window, but it follows the slot 11 pattern
        ''' with ScreenTitleSkipAp.
        ''' </summary>
        Public Shared Sub HandleFormEvent11(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                DictionaryAddIn.ParentForm11 = 
                        CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
            End Try
            ' The outcome depends on LookupValue2 for ScreenTitleSkipAp and on whether
            ' ElasticForm11 is visible.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.ScreenTitleSkipAp, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm11) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAp, DictionaryAddIn.ElasticForm11)
            End If
        End Sub
        ''' <summary>
        ''' Invoice entry stores its parent in a named field rather than a numbered one, while still
        ''' pairing with ElasticForm12.
        ''' </summary>
        Public Shared Sub OnPaPopInvoiceEntryOpenExtend(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                DictionaryAddIn.PaPopInvoiceEntryParentForm = 
                        CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
            End Try
            ' Uses ScreenTitleSkipAq for both the lookup and the scheduled call on ElasticForm12.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.ScreenTitleSkipAq, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm12) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAq, DictionaryAddIn.ElasticForm12)
            End If
        End Sub
        ''' <summary>
        ''' Invoice inquiry returns to a numbered field, ParentForm13, paired with
        ''' ScreenTitleSkipAr.
        ''' </summary>
        Public Shared Sub OnPaPopInquiryInvoiceEntryOpenExtend(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                DictionaryAddIn.ParentForm13 = 
                        CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
            End Try
            ' Same equality-and-not-visible test, here on ElasticForm13.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.ScreenTitleSkipAr, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm13) Then
                ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAr, DictionaryAddIn.ElasticForm13)
            End If
        End Sub
        ''' <summary>
        ''' Salesperson maintenance uses the named field RmSalespersonParentForm with slot 14.
        ''' </summary>
        Public Shared Sub OnRmSalespersonOpenExtend(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                DictionaryAddIn.RmSalespersonParentForm = 
                        CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
            End Try
            ' MessageKey39 decides whether ElasticForm14 is scheduled.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey39, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm14) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey39, DictionaryAddIn.ElasticForm14)
            End If
        End Sub
        ''' <summary>
        ''' Location setup records IvLocationSetupParentForm and pairs with ElasticForm15.
        ''' </summary>
        Public Shared Sub OnIvLocationSetupOpenExtend(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                DictionaryAddIn.IvLocationSetupParentForm = 
                        CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
            End Try
            ' MessageKey44 is checked for ElasticForm15, following the same rule as the other
            ' handlers.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey44, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm15) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey44, DictionaryAddIn.ElasticForm15)
            End If
        End Sub
        ''' <summary>
        ''' Bill maintenance uses ParentForm16 and ElasticForm16 with MessageKey29.
        ''' </summary>
        Public Shared Sub OnBmBillMaintenanceOpenExtend(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                DictionaryAddIn.ParentForm16 = 
                        CType(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)

            Catch ex As Exception
            End Try
            ' This is the last handler. When the lookup matches and IsFormVisible reports
            ' ElasticForm16 not visible, ScheduleDelayedExtend gets MessageKey29 and
            ' ElasticForm16.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.MessageKey29, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ElasticForm16) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey29, DictionaryAddIn.ElasticForm16)
            End If
        End Sub
    End Class

End Namespace
