Namespace App

    ''' <summary>
    ''' The site a registration is made for, as the licence form takes it from the account number
    ''' that the sign-in check read (DictionaryAddIn.SelectedAccountNumber).
    ''' </summary>
    Friend Structure tSiteEntity
        Public ReadOnly AccountNumber As String

        Public Sub New(ByVal accountNumber As String)
            Me.AccountNumber = accountNumber
        End Sub

        Public Shared Widening Operator CType(ByVal accountNumber As String) As tSiteEntity
            Return New tSiteEntity(accountNumber)
        End Operator
    End Structure

End Namespace
