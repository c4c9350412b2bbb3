' Stand-in for the ERP host's .NET API (part of stubs/Dexterity): the members A's core (TitaniumGP and the
' turn-on subs it joins) uses that the rest of the stand-in does not hold.
Namespace Microsoft.Dexterity.Applications.SmartListDictionary
    Partial Public Class AccountLookupForm
        Partial Public Class AccountLookupWindow
            Public ReadOnly Property LocalAccountNumber As New Global.Microsoft.Dexterity.Applications.DynamicsDictionary.AccountNumberComposite(Me, "LocalAccountNumber")
        End Class
    End Class
End Namespace
