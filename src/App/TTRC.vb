' Stand-in for the program's resource-string class TTRC, which ConfigForm reads and the first commit
' does not hold. Its texts are not in the project: like StringTable, this stand-in holds no text and
' reads each name back as a marker made from the name alone ("[TTRC." & name & "]"), so distinct
' names stay distinct.
Namespace App
    Friend NotInheritable Class TTRC
        Private Sub New()
        End Sub

        Private Shared Function Read(name As String) As String
            Return "[TTRC." & name & "]"
        End Function

        Friend Shared ReadOnly Property AdvEnableRememberUserID As String
            Get
                Return Read("AdvEnableRememberUserID")
            End Get
        End Property
        Friend Shared ReadOnly Property AdvRememberEnabledFor As String
            Get
                Return Read("AdvRememberEnabledFor")
            End Get
        End Property
        Friend Shared ReadOnly Property AdvTTTXNotaCambio As String
            Get
                Return Read("AdvTTTXNotaCambio")
            End Get
        End Property
        Friend Shared ReadOnly Property TitaniumAdministration As String
            Get
                Return Read("TitaniumAdministration")
            End Get
        End Property
        Friend Shared ReadOnly Property TitaniumMenuEXPRESS As String
            Get
                Return Read("TitaniumMenuEXPRESS")
            End Get
        End Property
        Friend Shared ReadOnly Property advMenuConfigurationModules As String
            Get
                Return Read("advMenuConfigurationModules")
            End Get
        End Property
        Friend Shared ReadOnly Property mnuAdvCompanyFiscal As String
            Get
                Return Read("mnuAdvCompanyFiscal")
            End Get
        End Property
        Friend Shared ReadOnly Property mnuAdvFiscalPreference As String
            Get
                Return Read("mnuAdvFiscalPreference")
            End Get
        End Property
        Friend Shared ReadOnly Property mnuAdvSalesOrdeImport As String
            Get
                Return Read("mnuAdvSalesOrdeImport")
            End Get
        End Property
        Friend Shared ReadOnly Property sSQLCommand3115 As String
            Get
                Return Read("sSQLCommand3115")
            End Get
        End Property
        Friend Shared ReadOnly Property txttrvrwt3q As String
            Get
                Return Read("txttrvrwt3q")
            End Get
        End Property
        Friend Shared ReadOnly Property txttrvrwta7 As String
            Get
                Return Read("txttrvrwta7")
            End Get
        End Property
        Friend Shared ReadOnly Property txttrvrwta8 As String
            Get
                Return Read("txttrvrwta8")
            End Get
        End Property
        Friend Shared ReadOnly Property txttrvrwta9 As String
            Get
                Return Read("txttrvrwta9")
            End Get
        End Property
        Friend Shared ReadOnly Property txttrvrwtah As String
            Get
                Return Read("txttrvrwtah")
            End Get
        End Property
        Friend Shared ReadOnly Property txttrvrwtal As String
            Get
                Return Read("txttrvrwtal")
            End Get
        End Property
        Friend Shared ReadOnly Property txttrvrwtbk As String
            Get
                Return Read("txttrvrwtbk")
            End Get
        End Property
        Friend Shared ReadOnly Property txttrvrwtd0 As String
            Get
                Return Read("txttrvrwtd0")
            End Get
        End Property
        Friend Shared ReadOnly Property winmnuAdvCustomerPreference As String
            Get
                Return Read("winmnuAdvCustomerPreference")
            End Get
        End Property
        Friend Shared ReadOnly Property winmnuAdvDifferentCustomer As String
            Get
                Return Read("winmnuAdvDifferentCustomer")
            End Get
        End Property
        Friend Shared ReadOnly Property winmnuAdvImportISFPArquivo As String
            Get
                Return Read("winmnuAdvImportISFPArquivo")
            End Get
        End Property
        Friend Shared ReadOnly Property winmnuAdvPrefCRM As String
            Get
                Return Read("winmnuAdvPrefCRM")
            End Get
        End Property
        Friend Shared ReadOnly Property wndAdvTTTSiftState As String
            Get
                Return Read("wndAdvTTTSiftState")
            End Get
        End Property
    End Class
End Namespace
