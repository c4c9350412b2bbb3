Imports System.Security.Cryptography

Namespace App
Partial Friend Class LookupHandlers

    ''' <summary>
    ''' A key of the given length in bytes for the TripleDES callers: the SHA-1 hash of the text,
    ''' cut to that length or padded with zero bytes.
    ''' </summary>
    Friend Shared Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()
        Using sha As New SHA1CryptoServiceProvider()
            Dim hash() As Byte = sha.ComputeHash(System.Text.Encoding.Unicode.GetBytes(key))
            ReDim Preserve hash(length - 1)
            Return hash
        End Using
    End Function

    ''' <summary>
    ''' A value the add-in keeps encrypted in its settings (the scripts and options read through
    ''' LookupValue2): Base64 text of TripleDES over the Unicode text, with the same key and IV as
    ''' SendEncryptedMessage. Text that does not decrypt gives an empty string.
    ''' </summary>
    Friend Shared Function DecodeValue(ByVal text As String) As String
        Try
            Using tripleDes As New TripleDESCryptoServiceProvider()
                tripleDes.Key = TruncateHash(StringTable.ReadString(89248), tripleDes.KeySize \ 8)
                tripleDes.IV = TruncateHash("", tripleDes.BlockSize \ 8)
                Dim bytes() As Byte = Convert.FromBase64String(text)
                Using decryptor As ICryptoTransform = tripleDes.CreateDecryptor()
                    Return System.Text.Encoding.Unicode.GetString(decryptor.TransformFinalBlock(bytes, 0, bytes.Length))
                End Using
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>The host company of the session, as ResetConnections reads it into DictionaryAddIn.CompanyId.</summary>
    Friend Shared Function GetCompanyId() As String
        Return DictionaryAddIn.CompanyId.ToString()
    End Function

    ''' <summary>
    ''' The other direction of DecodeValue: Base64 text of TripleDES over the Unicode text, with the
    ''' same key and IV (the settings and security values the add-in keeps encrypted).
    ''' </summary>
    Friend Shared Function EncodeValue(ByVal text As String) As String
        Using tripleDes As New TripleDESCryptoServiceProvider()
            tripleDes.Key = TruncateHash(StringTable.ReadString(89248), tripleDes.KeySize \ 8)
            tripleDes.IV = TruncateHash("", tripleDes.BlockSize \ 8)
            Dim bytes() As Byte = System.Text.Encoding.Unicode.GetBytes(text)
            Using encryptor As ICryptoTransform = tripleDes.CreateEncryptor()
                Return Convert.ToBase64String(encryptor.TransformFinalBlock(bytes, 0, bytes.Length))
            End Using
        End Using
    End Function

    ''' <summary>A validation file's text, kept encrypted as the settings are (DecodeValue).</summary>
    Friend Shared Function DecryptString(ByVal text As String) As String
        Return DecodeValue(text)
    End Function

    ''' <summary>A stored execute-permission (security) value, read back as DecodeValue reads it.</summary>
    Friend Shared Function GetChainValue(ByVal text As String) As String
        Return DecodeValue(text)
    End Function

    ''' <summary>An execute-permission (security) value to store, encrypted as EncodeValue does.</summary>
    Friend Shared Function BuildSecurityValue(ByVal text As String) As String
        Return EncodeValue(text)
    End Function

    ''' <summary>
    ''' A licence row's text. The licence format and its key are not in the project, so no licence
    ''' text is decoded: the result is always Nothing and IsLicensed grants nothing from a row.
    ''' </summary>
    Friend Shared Function DecryptLicense(ByVal text As String) As String
        Return Nothing
    End Function

    ' The instruction a call to the vendor's services carries: the add-in's instruction document
    ' (its type, a number and a text), encrypted, as A builds it for the same services. The
    ' update, e-mail, password-reset and registration windows call it under these names.
    Friend Shared Function GetVersion(ByVal instruction As String, ByVal number As String, ByVal text As String) As Object
        Return A.CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction(instruction, number, text)
    End Function

    Friend Shared Function GetEntryFromAnyTable(ByVal instruction As String, ByVal number As String, ByVal text As String) As Object
        Return A.CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction(instruction, number, text)
    End Function

    Friend Shared Function GetSettingValueGlobal(ByVal instruction As String, ByVal number As String, ByVal text As String) As Object
        Return A.CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction(instruction, number, text)
    End Function

    Friend Shared Function CBAsymetricEncryptMessage(ByVal instruction As String, ByVal number As String, ByVal text As String) As Object
        Return A.CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction(instruction, number, text)
    End Function

    Friend Shared Function EncryptString(ByVal instruction As String, ByVal number As String, ByVal text As String) As Object
        Return A.CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction(instruction, number, text)
    End Function

    Friend Shared Function GetRegistryValue(ByVal instruction As String, ByVal number As String, ByVal text As String) As Object
        Return A.CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction(instruction, number, text)
    End Function

    ''' <summary>A reply of the vendor's services, decrypted as A decrypts the same replies.</summary>
    Friend Shared Function DecryptText(ByVal reply As String) As String
        Return A.CO_advTitaniumGP_tgpFunctions.CO_DecDataTGPInstruction(reply)
    End Function

    ''' <summary>Whether the vendor's server answers (A's internet connection check).</summary>
    Friend Shared Function IsServiceAvailable() As Boolean
        Return A.CO_advTitaniumGP_tgpFunctions.CO_CheckForInternetConnection()
    End Function

    ''' <summary>Whether the add-in's company connection is open.</summary>
    Friend Shared Function IsConnectionReady() As Boolean
        Return DictionaryAddIn.Connection IsNot Nothing AndAlso DictionaryAddIn.Connection.State = ConnectionState.Open
    End Function

    ''' <summary>
    ''' Whether the company has a subscription: only when its licence, read through the licence
    ''' object, has no status that stops its use (IsSubscriptionActive).
    ''' </summary>
    Friend Shared Function HasSubscription() As Boolean
        Return Not IsSubscriptionActive(DictionaryAddIn.CreateDefaultSettings())
    End Function

    ''' <summary>Whether the host's configuration keeps its connection strings encrypted (a protected section).</summary>
    Friend Shared Function IsEncrypted() As Boolean
        Return Configuration.ConfigurationManager.OpenExeConfiguration(Configuration.ConfigurationUserLevel.None).ConnectionStrings.SectionInformation.IsProtected
    End Function

    ''' <summary>Writes out what the trace listeners hold (the sign-in check's trace lines).</summary>
    Friend Shared Sub FlushPending()
        Trace.Flush()
    End Sub

    ''' <summary>Opens the database and dictionary explorer on the add-in's tables (the administrator's search code).</summary>
    Friend Shared Sub OpenAdminTables()
        Dim explorer As New DbSearchForm()
        explorer.Show()
    End Sub

    ''' <summary>The shutdown command of a remote session: the user is logged off and the host ends.</summary>
    Friend Shared Sub AddTaskShutdown()
        DisplayController.LogOff(True)
    End Sub

    ''' <summary>The default font of the HTML that ToFormattedMarkup writes, as A's RTF conversion uses.</summary>
    Friend Const ctb_constDefault_Font As String = "Arial"

    ''' <summary>The marker a rich-text note holds for a horizontal line; ToFormattedMarkup writes it as an HTML rule.</summary>
    Friend Const constLine As String = "[LINE]"

    ''' <summary>Reads the open and changed state of the host windows again (ReportOpenForms).</summary>
    Friend Shared Sub RefreshWindowStatus()
        ReportOpenForms()
    End Sub

End Class
End Namespace
