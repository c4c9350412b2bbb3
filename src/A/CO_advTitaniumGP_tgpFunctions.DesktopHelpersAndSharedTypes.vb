Namespace A
' Members of tgpFunctions that its parts read. The
' CC0... fragments of the configuration query belong to the hidden text (see
' CO_advTitaniumGP_HiddenText.vb) and read back as markers.
Partial Public Class CO_advTitaniumGP_tgpFunctions

    Private Shared ReadOnly CC0007 As String = CO_advTitaniumGP_HiddenText.CO_Marker("CC0007")
    Private Shared ReadOnly CC0015 As String = CO_advTitaniumGP_HiddenText.CO_Marker("CC0015")
    Private Shared ReadOnly CC0016 As String = CO_advTitaniumGP_HiddenText.CO_Marker("CC0016")
    Private Shared ReadOnly CC0017 As String = CO_advTitaniumGP_HiddenText.CO_Marker("CC0017")
    Private Shared ReadOnly CC0018 As String = CO_advTitaniumGP_HiddenText.CO_Marker("CC0018")
    Private Shared ReadOnly CC0019 As String = CO_advTitaniumGP_HiddenText.CO_Marker("CC0019")
    Private Shared ReadOnly CC0024 As String = CO_advTitaniumGP_HiddenText.CO_Marker("CC0024")
    Private Shared ReadOnly CC0025 As String = CO_advTitaniumGP_HiddenText.CO_Marker("CC0025")

    ' CO_sConnOpen's argument: report a failure to open the connection.
    Private Const CO_Reopen As Boolean = True

    ' GetWindowLong index of the extended window style, and the raised-edge style bit.
    Private Const GWL_EXSTYLE As Integer = -20
    Private Const WS_EX_WINDOWEDGE As Integer = &H100

    Private Const CO_ERR_ClickLookup As String = "Lookup error: "
    Private Const CO_msgBlank As String = ""

    ' The vendor's web addresses are not in the project; with none set, the connection check and the
    ' licence download fail, which leaves the licence refused.
    Public Shared CO_TitaniumGPserver As String = ""
    Public Shared CO_TitaniumGPUrl As String = ""

    ''' <summary>
    ''' True while desktop composition (glass) is on; False where it is off or cannot be asked.
    ''' </summary>
    Public Shared Function CO_IsGlassEnabled() As Boolean
        Try
            Dim CO_lEnabled As Long = 0
            If Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Environment.OSVersion.Version.Major >= 6 Then
                If CO_advTitaniumGP_TitaniumGP.CO_DwmIsCompositionEnabled(CO_lEnabled) = 0 Then Return CO_lEnabled <> 0
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

    ' The names under which the extension windows report a caught exception.
    Public Shared Sub CO_ErrorMessage(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
        ExceptionHandling.HandleException(CO_ex, CO_context)
    End Sub

    Public Shared Sub CO_ErrorMessageFORM(ByVal CO_ex As Exception, ByVal ParamArray CO_context() As Object)
        ExceptionHandling.HandleException(CO_ex, CO_context)
    End Sub

    ''' <summary>
    ''' Hands a macro that a paste built to the host: the text goes to the macro file
    ''' TitaniumGP.mac in the temporary folder, which the host plays, and the run is logged.
    ''' </summary>
    Public Shared Sub CO_RunMacroFile(ByVal CO_sMacro As String)
        Dim CO_sFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "TitaniumGP.mac")
        IO.File.WriteAllText(CO_sFile, CO_sMacro)
        CO_advTitaniumGP_TitaniumGP.CO_advLogging("Macro", CO_sFile, "", CO_sMacro.Length.ToString & " characters")
    End Sub

    ''' <summary>
    ''' Closes the host on a remote CloseGP command: the add-in turns off, the host's windows close
    ''' and the application ends.
    ''' </summary>
    Public Shared Sub CO_CloseGP()
        CO_advTitaniumGP_TitaniumGP.CO_TurnOffTitanium()
        CO_advTitaniumGP_TitaniumGP.CO_tn_frmCommandSystem.Commands.CloseAllWindows.Run()
        Application.Exit()
    End Sub

End Class

' The parameters of a SQL procedure run (CO_sSQLParams); nothing reads the shared instance.
Public Class sSQLParams
End Class

Public Enum CO_SOPType
    CO_Document = 0
    CO_CashReceipt = 1
    CO_CustomerPayments = 9
    CO_RMCashSaleType = 9
End Enum

Public NotInheritable Class CO_Constants
    Public Const CO_vbCrLf As String = vbCrLf
    Public Const CO_vbNewLine As String = vbLf
End Class

Public NotInheritable Class CO_advTitaniumGP_Constant
    Public Shared CO_DebugMode As Boolean = False
    Public Shared CO_URLToClientWebservice As String = ""
    Public Shared ReadOnly CO_TGPLicense As String = CO_advTitaniumGP_HiddenText.CO_Marker("CO_TGPLicense")
End Class

Public NotInheritable Class CO_advConstants
    Public Const CC0003 As Integer = 0
    Public Shared ReadOnly CO_TGPtblDefaultValue As String = CO_advTitaniumGP_HiddenText.CO_Marker("CO_TGPtblDefaultValue")
    Public Shared ReadOnly CO_show_False As String = CO_advTitaniumGP_HiddenText.CO_Marker("CO_show_False")
    Public Shared ReadOnly CO_InvalidAccount As String = CO_advTitaniumGP_HiddenText.CO_Marker("CO_InvalidAccount")
End Class

Friend Module Module1
    ' Today's date, as the configuration stores it (CO_DATESAVED).
    Friend ReadOnly Property CO_tgpToday As String
        Get
            Return Today.ToShortDateString
        End Get
    End Property
End Module

' My.Computer under the name CO_advTitaniumGP_TitaniumGP.Initialization.vb reads it by.
Friend Module CO_advTitaniumGP_My_MyProject
    Friend ReadOnly Property CO_Computer As Microsoft.VisualBasic.Devices.Computer
        Get
            Return My.Computer
        End Get
    End Property
End Module

End Namespace
