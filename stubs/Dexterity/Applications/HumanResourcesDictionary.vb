' Stand-in for the ERP host's .NET API: the HumanResources dictionary's forms, windows and fields, as the add-in's files use them (generated from their calls).
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Applications.HumanResourcesDictionary
    Partial Public Class HrApplicantForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("HrApplicant")
        End Sub
        Public ReadOnly Property HrApplicantTracking As New HrApplicantTrackingWindow(Me)
        Partial Public Class HrApplicantTrackingWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "HrApplicantTracking")
            End Sub
            Public ReadOnly Property ApplicantNumber As New FieldReadWrite(Of String)(Me, "ApplicantNumber")
        End Class
    End Class

    Partial Public Class HrApplicantCostsForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("HrApplicantCosts")
        End Sub
    End Class

    Partial Public Class HrApplicantEducationForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("HrApplicantEducation")
        End Sub
    End Class

    Partial Public Class HrApplicantHireForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("HrApplicantHire")
        End Sub
    End Class

    Partial Public Class HrApplicantInterviewAreasForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("HrApplicantInterviewAreas")
        End Sub
    End Class

    Partial Public Class HrApplicantOfferForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("HrApplicantOffer")
        End Sub
    End Class

    Partial Public Class HrDisciplineV2Form
        Inherits FormProxy
        Public Sub New()
            MyBase.New("HrDisciplineV2")
        End Sub
        Public ReadOnly Property HrDiscipline As New HrDisciplineWindow(Me)
        Partial Public Class HrDisciplineWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "HrDiscipline")
            End Sub
            Public ReadOnly Property EmpId As New FieldReadWrite(Of String)(Me, "EmpId")
            Public ReadOnly Property EntryNumber As New FieldReadWrite(Of String)(Me, "EntryNumber")
        End Class
    End Class

    Partial Public Class TaEmployeeMntPayTypeForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("TaEmployeeMntPayType")
        End Sub
        Public ReadOnly Property TaEmployeeMntPayType As New TaEmployeeMntPayTypeWindow(Me)
        Partial Public Class TaEmployeeMntPayTypeWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "TaEmployeeMntPayType")
            End Sub
        End Class
    End Class

    Partial Public Class TaTransactionEntryForm
        Inherits FormProxy
        Public Sub New()
            MyBase.New("TaTransactionEntry")
        End Sub
        Public ReadOnly Property TaTransactionEntry As New TaTransactionEntryWindow(Me)
        Partial Public Class TaTransactionEntryWindow
            Inherits WindowProxy
            Public Sub New(form As DictionaryForm)
                MyBase.New(form, "TaTransactionEntry")
            End Sub
        End Class
    End Class

End Namespace
