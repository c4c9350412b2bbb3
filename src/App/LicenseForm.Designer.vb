Namespace App
Partial Class LicenseForm
    Inherits System.Windows.Forms.Form

    Public ActiveTab As String = StringTable.ReadString(4115787)

    Public DatabaseName As String = ""

    Private License As AddInSettings = DictionaryAddIn.CreateDefaultSettings()

    Private IsLicensed As Boolean = True

    Private IsRegistered As Boolean = False

    Private IsInstalling As Boolean = False

    Private EncryptionProvider As New Security.Cryptography.TripleDESCryptoServiceProvider

    Private DecryptionProvider As New Security.Cryptography.TripleDESCryptoServiceProvider

    Private IsPurchaseValid As Boolean = False

    Private _iconApplied As Boolean = False

    Private IsLoading As Boolean = False

    Private IsClosing As Boolean = False

    Private IsSubscribed As Boolean = False

    Private IsInitialized As Boolean = False

    Private CompaniesTable As New DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
