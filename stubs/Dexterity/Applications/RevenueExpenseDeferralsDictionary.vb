' Stand-in for the ERP host's .NET API: the RevenueExpenseDeferrals dictionary's forms, windows and fields, as the add-in's files use them (generated from their calls).
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Applications.RevenueExpenseDeferralsDictionary
    Partial Public Class PpGlPrePaymentEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("PpGlPrePaymentEntry")
        End Sub
        Public ReadOnly Property PpGlPrePaymentEntry As New PpGlPrePaymentEntryWindow(Me)
        Partial Public Class PpGlPrePaymentEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "PpGlPrePaymentEntry")
            End Sub
            Public ReadOnly Property PpDocumentNumber As New FieldReadWrite(Of String)(Me, "PpDocumentNumber")
        End Class
    End Class

End Namespace
