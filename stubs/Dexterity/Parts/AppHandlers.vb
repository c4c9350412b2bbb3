' Part of the host API stand-in (see Dexterity.vbproj): the members App's registrations of its tools on
' the core windows (DictionaryAddIn.CoreTools.vb) and the handlers they register use that the common
' part lacks (the Select buttons of the lookup windows A uses too are in Parts/ACore.vb): the Select buttons of
' the purchasing and sales document lookups, and the fields
' the paste and copy handlers read on the bank transaction, manual payment and quick journal windows.
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Applications.DynamicsDictionary
    Partial Public Class CmTransactionEntryForm
        Partial Public Class CmTransactionEntryWindow
            Public ReadOnly Property LocalOption As New FieldReadWrite(Of Integer)(Me, "LocalOption")
            Public ReadOnly Property LocalType As New FieldReadWrite(Of Integer)(Me, "LocalType")
            Public ReadOnly Property TrxDate As New FieldReadWrite(Of DateTime)(Me, "TrxDate")
            Public ReadOnly Property PostingDate As New FieldReadWrite(Of DateTime)(Me, "PostingDate")
            Public ReadOnly Property CurrencyId As New FieldReadWrite(Of String)(Me, "CurrencyId")
            Public ReadOnly Property CardName As New FieldReadWrite(Of String)(Me, "CardName")
            Public ReadOnly Property PaidTo As New FieldReadWrite(Of String)(Me, "PaidTo")
            Public ReadOnly Property Description As New FieldReadWrite(Of String)(Me, "Description")
            Public ReadOnly Property LocalTrxAmount As New FieldReadWrite(Of Decimal)(Me, "LocalTrxAmount")
            Public ReadOnly Property ExchangeRate As New FieldReadWrite(Of Decimal)(Me, "ExchangeRate")
            Public ReadOnly Property RateTypeId As New FieldReadWrite(Of String)(Me, "RateTypeId")
            Public ReadOnly Property ExpirationDate As New FieldReadWrite(Of DateTime)(Me, "ExpirationDate")
            Public ReadOnly Property ExchangeDate As New FieldReadWrite(Of DateTime)(Me, "ExchangeDate")
            Public ReadOnly Property ExchangeTableId As New FieldReadWrite(Of String)(Me, "ExchangeTableId")
            Public ReadOnly Property ClearButton As New ButtonField(Me, "ClearButton")
        End Class
    End Class
    Partial Public Class PmManualPaymentsForm
        Partial Public Class PmManualPaymentsWindow
            Public ReadOnly Property PaymentNumber As New FieldReadWrite(Of String)(Me, "PaymentNumber")
        End Class
    End Class
    Partial Public Class GlBusinessFormEntryForm
        Partial Public Class GlBusinessFormEntryWindow
            Public ReadOnly Property BusinessFormId As New FieldReadWrite(Of String)(Me, "BusinessFormId")
        End Class
    End Class
    Partial Public Class PopDocumentLookupForm
        Partial Public Class PopDocumentLookupWindow
            Public ReadOnly Property SelectButton As New ButtonField(Me, "SelectButton")
        End Class
    End Class
    Partial Public Class SopDocumentLookupForm
        Partial Public Class SopDocumentLookupWindow
            Public ReadOnly Property SelectButton As New ButtonField(Me, "SelectButton")
        End Class
    End Class
End Namespace
