' Stand-in for the ERP host's .NET API: the VelveTiaCollections dictionary's forms, windows and fields, as the add-in's files use them (generated from their calls).
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Applications.VelveTiaCollectionsDictionary
    Partial Public Class CnCustomerNotesForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("CnCustomerNotes")
        End Sub
        Public ReadOnly Property CustomerNotesMain As New CustomerNotesMainWindow(Me)
        Partial Public Class CustomerNotesMainWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "CustomerNotesMain")
            End Sub
            Public ReadOnly Property CustomerNumber As New FieldReadWrite(Of String)(Me, "CustomerNumber")
        End Class
    End Class

End Namespace
