' Stand-in for the ERP host's .NET API (part of stubs/Dexterity): the fields and events of the host's windows that A's
' extension windows (tgpElasticWindows) join to in CO_TurnOnTitanium and the module turn-ons, which the rest of the
' stand-in does not hold: the windows' Save Record field (the host sets it when it saves the window's record), their
' Clear, Delete and Remove buttons, and the line-delete events of a scrolling window.
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Bridge

    Partial Public Class ScrollingWindow
        Public Event LineDeleteBeforeOriginal As CancelEventHandler
        Public Event LineDeleteAfterOriginal As EventHandler

        ''' <summary>The user deletes the current line.</summary>
        Public Sub DeleteLine()
            Dim e As New CancelEventArgs()
            RaiseEvent LineDeleteBeforeOriginal(Me, e)
            If Not e.Cancel Then RaiseEvent LineDeleteAfterOriginal(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace

Namespace Microsoft.Dexterity.Applications.DynamicsDictionary

    Partial Public Class GlJournalEntryInquiryForm
        Partial Public Class GlJournalEntryInquiryWindow
            Public ReadOnly Property ClearButton As New ButtonField(Me, "ClearButton")
        End Class
    End Class

    Partial Public Class GlTransactionEntryForm
        Partial Public Class GlTransactionEntryWindow
            Public ReadOnly Property ClearButton As New ButtonField(Me, "ClearButton")
            Public ReadOnly Property SaveRecord As New FieldReadWrite(Of Boolean)(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class IvItemMaintenanceForm
        Partial Public Class IvItemMaintenanceWindow
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
            Public ReadOnly Property SaveRecord As New FieldReadWrite(Of Boolean)(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class IvItemVendorsForm
        Partial Public Class IvItemVendorsWindow
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
        End Class
    End Class

    Partial Public Class IvSiteBinMntForm
        Partial Public Class IvSiteBinMntWindow
            Public ReadOnly Property SaveRecord As New FieldReadWrite(Of Boolean)(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class IvTransactionEntryForm
        Partial Public Class IvTransactionLotNumbersWindow
            Public ReadOnly Property RemoveButton As New ButtonField(Me, "RemoveButton")
            Public ReadOnly Property RemoveAllButton As New ButtonField(Me, "RemoveAllButton")
        End Class
        Partial Public Class IvTransactionSerialNumbersWindow
            Public ReadOnly Property RemoveButton As New ButtonField(Me, "RemoveButton")
            Public ReadOnly Property RemoveAllButton As New ButtonField(Me, "RemoveAllButton")
        End Class
    End Class

    Partial Public Class IvTransferEntryForm
        Partial Public Class IvTransferLotNumbersWindow
            Public ReadOnly Property RemoveButton As New ButtonField(Me, "RemoveButton")
            Public ReadOnly Property RemoveAllButton As New ButtonField(Me, "RemoveAllButton")
        End Class
        Partial Public Class IvTransferSerialNumbersWindow
            Public ReadOnly Property RemoveButton As New ButtonField(Me, "RemoveButton")
            Public ReadOnly Property RemoveAllButton As New ButtonField(Me, "RemoveAllButton")
        End Class
    End Class

    Partial Public Class PmTransactionEntryForm
        Partial Public Class PmTransactionEntryWindow
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
            Public ReadOnly Property SaveRecord As New FieldReadWrite(Of Boolean)(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class PmTransactionEntryDistributionForm
        Partial Public Class PmTransactionEntryDistributionWindow
            Public ReadOnly Property SaveRecord As New FieldReadWrite(Of Boolean)(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class PmVendorAddressForm
        Partial Public Class PmVendorAddressWindow
            Public ReadOnly Property ClearButton As New ButtonField(Me, "ClearButton")
        End Class
    End Class

    Partial Public Class PmVendorMaintenanceForm
        Partial Public Class PmVendorMaintenanceWindow
            Public ReadOnly Property ClearButton As New ButtonField(Me, "ClearButton")
        End Class
    End Class

    Partial Public Class PopInvoiceEntryForm
        Partial Public Class PopInvoiceEntryWindow
            Public ReadOnly Property SaveRecord As New FieldReadWrite(Of Boolean)(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class PopLotEntryForm
        Partial Public Class PopLotEntryWindow
            Public ReadOnly Property RemoveButton As New ButtonField(Me, "RemoveButton")
            Public ReadOnly Property RemoveAllButton As New ButtonField(Me, "RemoveAllButton")
        End Class
    End Class

    Partial Public Class PopPoEntryForm
        Partial Public Class PopPoEntryWindow
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
            Public ReadOnly Property SaveRecord As New FieldReadWrite(Of Boolean)(Me, "SaveRecord")
        End Class
    End Class

    Partial Public Class PopReceivingsEntryForm
        Partial Public Class PopReceivingsEntryWindow
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
        End Class
    End Class

    Partial Public Class PopSerialEntryForm
        Partial Public Class PopSerialEntryWindow
            Public ReadOnly Property RemoveButton As New ButtonField(Me, "RemoveButton")
            Public ReadOnly Property RemoveAllButton As New ButtonField(Me, "RemoveAllButton")
        End Class
    End Class

    Partial Public Class RmCustomerMaintenanceForm
        Partial Public Class RmCustomerMaintenanceWindow
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
        End Class
    End Class

End Namespace

Namespace Microsoft.Dexterity.Applications.AdvTrexCollectionsDictionary

    Partial Public Class CnCustomerNotesForm
        Partial Public Class CustomerNotesMainWindow
            Public ReadOnly Property SaveRecord As New FieldReadWrite(Of Boolean)(Me, "SaveRecord")
        End Class
    End Class

End Namespace

Namespace Microsoft.Dexterity.Applications.FieldServiceDictionary

    Partial Public Class SvcTransferEntryForm
        Partial Public Class SvcTransferEntryWindow
            Public ReadOnly Property DeleteButton As New ButtonField(Me, "DeleteButton")
        End Class
    End Class

End Namespace
