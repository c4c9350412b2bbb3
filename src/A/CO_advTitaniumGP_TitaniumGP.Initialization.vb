' Initialize is the entry point the Dynamics GP Dexterity host calls to start the add-in, and it
' does all of its setup in one pass. It wires handlers for company switching, unhandled
' exceptions, and the login window's close and OK click, and it adds a TitaniumGP Configuration
' menu entry to the company and about forms. It finds TitaniumGP.dll next to the add-in and, when
' that file exists and other conditions hold, docks the CO_tInitialize strip under the main
' window. The login close handler later closes that strip and clears CO_tnLoginWindow, so both
' pieces of shared state depend on Initialize having run first.
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Security.Cryptography
Imports System.Environment
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports GPConnNet
Imports Microsoft.Office.Interop
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports System.Reflection
Imports System.IO

Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements IDexterityAddIn


#Region "Code Template properties"
#End Region
#Region "TitaniumGP Configuration"
#End Region
#Region "Code Template - menu private forms"
#End Region

    Public Sub New()
    End Sub

    Protected Function CO_IsRunningOnTablet() As Boolean
        ' The result is True whenever the metric is nonzero.
        Return CO_GetSystemMetrics(86) <> 0
    End Function

    'RETAIN next to end of file
    Public Sub Initialize() Implements Microsoft.Dexterity.Bridge.IDexterityAddIn.Initialize
        ' Any exception ends the remaining setup steps and is shown in a message box, so the host
        ' keeps loading without the rest of the add-in's wiring.
        Try
            Dim CO_tDomain As AppDomain
            Dim CO_tAddInDllPath As String
            Dim CO_tAddInDllLength As Long
            Dim CO_tAddInDllInfo As IO.FileInfo

            ' Each entry records seconds since CO_TGPLoadLogTime; with that time set 2.5 s
            ' earlier, the line ends "- 2.5". The matching entry at the end gives the total time
            ' setup took.
            CO_TGPLoadLogSpan = Now - CO_TGPLoadLogTime
            CO_TGPLoadLog = CO_TGPLoadLog & vbNewLine & "TGP Load Log: " & Now.ToLongTimeString & " - " & CO_TGPLoadLogSpan.TotalSeconds.ToString & vbNewLine
            ' Where user32 or its entry point is missing, CO_TGPMe keeps its previous value and
            ' setup continues.
            Try
                CO_TGPMe = CO_GetParent(CO_MSDynamicsGPHwnd).GetType
            Catch CO_exNoUser32 As DllNotFoundException
                ' Where the platform has no user32 the host window has no native parent to read.
            Catch CO_exNoUser32 As EntryPointNotFoundException
            End Try

            ' Only the exact value "NewFeaturesOn" enables the feature; an unset variable yields
            ' False.
            CO_NewFeaturesOn = CBool(IIf(Environment.GetEnvironmentVariable("CO_TGPNew") = "NewFeaturesOn", True, False))
            CO_SetWindowNames()

            ' The crypto class is constructed before any handler that could need it is wired.
            CO_LCryptoLoad()

            ' The handler runs after the host's own Switch Company close logic.
            AddHandler Dynamics.Forms.SwitchCompany.CloseAfterOriginal, AddressOf CO_tn_SwitchCompany_Process

            CO_tDomain = AppDomain.CurrentDomain
            AddHandler CO_tDomain.UnhandledException, AddressOf CO_TGPUnhandledException

            CO_fRegistration = New CO_advTitaniumGP_frmRegistration

            'Company Configuration Form
            CO_tnTitaniumGPConfig_ExtHandler = AddressOf CO_TitaniumGPConfiguration
            ' One delegate serves both menu entries, so both open the same configuration.
            CO_tn_frmCompany.AddMenuHandler(CO_tnTitaniumGPConfig_ExtHandler, "TitaniumGP Configuration", "")
            CO_tn_frmAbout.AddMenuHandler(CO_tnTitaniumGPConfig_ExtHandler, "TitaniumGP Configuration", "")

            AddHandler Dynamics.Forms.Login.CloseAfterOriginal, AddressOf CO_tn_Login_CloseWindow
            ' ClickBeforeOriginal lets this handler run before the host processes the login OK.
            AddHandler CO_tnLoginWindow.OkButton.ClickBeforeOriginal, AddressOf CO_tn_Login_ActivateGP

            CO_tAddInDllPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.CodeBase).Trim
            If String.IsNullOrEmpty(CO_tAddInDllPath) Then CO_tAddInDllPath = "C:\PROGRAMDATA\CUSTOMCODE3RDPARTY\TITANIUMGP"
            CO_tAddInDllPath = CO_tAddInDllPath.Replace("file:\", "")
            CO_tAddInDllPath = CO_advTitaniumGP_tgpFunctions.CO_ReplaceCI(CO_tAddInDllPath, "\bin", "") & "\TitaniumGP.dll"
            ' The length stays 0 when the file is absent, which blocks the strip below.
            CO_tAddInDllLength = 0
            If CO_advTitaniumGP_My_MyProject.CO_Computer.FileSystem.FileExists(CO_tAddInDllPath) Then
                CO_tAddInDllInfo = New IO.FileInfo(CO_tAddInDllPath)
                CO_tAddInDllLength = CO_tAddInDllInfo.Length
            End If

            ' The strip appears only when the flag is on, the DLL is present, the add-in runs in
            ' the web client and the main window's rectangle is read.
            If CO_NewFeaturesOn = True Then
                If CO_tAddInDllLength > 0 Then
                    If CO_InWebClient = True Then
                        Dim CO_tMainWindow As IntPtr
                        CO_tMainWindow = CO_GetWindowHandle("FORM ! Dynamics")
                        If CO_GetWindowRect(CO_tMainWindow, CO_r) Then
                            If CO_tAddInDllLength > 0 Then CO_tInitialize.CO_TGPPasswordEnabled = True
                            CO_tInitialize.Show()
                            CO_tInitialize.Left = CO_r.CO_left
                            ' The strip sits 6 px below the window's bottom edge, so a top of 100
                            ' and a height of 600 give Top 706; it is 12 px narrower and 23 px
                            ' tall.
                            CO_tInitialize.Top = CO_r.CO_top + CO_r.CO_Height + 6
                            CO_tInitialize.Width = CO_r.CO_Width - 12
                            CO_tInitialize.Height = 23
                            ' Pending messages are processed so the strip paints before focus is
                            ' handed back to the main window.
                            Application.DoEvents()
                            CO_SetFocus(CO_tMainWindow)
                        End If
                    End If
                End If
            End If

            CO_GlassIsEnabled = CO_advTitaniumGP_tgpFunctions.CO_IsGlassEnabled()
            CO_TGPSystemDatabase = "TitaniumGPSecurity"

            'Global Variables
            CO_TripleDes.Key = CO_advTitaniumGP_tgpFunctions.CO_TruncateHash("<TRIPLE_DES_KEY>", CO_TripleDes.KeySize \ 8)
            CO_TripleDes.IV = CO_advTitaniumGP_tgpFunctions.CO_TruncateHash("", CO_TripleDes.BlockSize \ 8)

            ' Key and IV lengths come from the cipher's sizes in bytes; a 192-bit key gives 24
            ' bytes and a 64-bit block gives 8.
            CO_TripleDesTGPInstruction.Key = CO_advTitaniumGP_tgpFunctions.CO_TruncateHash("<TRIPLE_DES_INSTRUCTION_KEY>", CO_TripleDesTGPInstruction.KeySize \ 8)
            CO_TripleDesTGPInstruction.IV = CO_advTitaniumGP_tgpFunctions.CO_TruncateHash("", CO_TripleDesTGPInstruction.BlockSize \ 8)

            ' Both timers forward their ticks to the elastic-window routines.
            AddHandler CO_tmrDelayExtend.Tick, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tmrDelayExtend_Tick
            AddHandler CO_tmrDelayDisplayRecord.Tick, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tmrDelayDisplayRecord_Tick

            CO_TGPLoadLogSpan = Now - CO_TGPLoadLogTime
            CO_TGPLoadLog = CO_TGPLoadLog & vbNewLine & "TGP Load Log: " & Now.ToLongTimeString & " - " & CO_TGPLoadLogSpan.TotalSeconds.ToString & vbNewLine

        Catch Ex As System.AccessViolationException
            Dim rslt As DialogResult
            ' This more specific catch must stay ahead of the general one below.
            rslt = MessageBox.Show("AccessViolation exception - for help panic and email text below:" & vbNewLine & vbNewLine & Ex.Message, "TitaniumGPInit")
        Catch Ex As System.Exception
            MessageBox.Show("AccessViolation exception - for help panic and email text below:" & vbNewLine & vbNewLine & Ex.Message, "TitaniumGPInit")
        Finally
            Dim CO_tInitializeEnd As Integer
            CO_tInitializeEnd = 1
        End Try
        Try
        Catch Ex As System.Exception
        End Try

    End Sub

    Private Shared Sub CO_tn_Login_CloseWindow(ByVal sender As Object, ByVal e As EventArgs)
        ' With no strip ever created, the handler returns early and CO_tnLoginWindow stays set.
        If CO_tInitialize Is Nothing = True Then Exit Sub
        ' Close is called only when the form's window handle exists.
        If CO_tInitialize.IsHandleCreated Then
            CO_tInitialize.Close()
        End If
        ' The reference is dropped once the login window has closed.
        CO_tnLoginWindow = Nothing
    End Sub

    Private Shared Sub CO_tn_Login_ActivateGP(ByVal sender As Object, ByVal e As EventArgs)
        Dim CO_tPassword As String
        CO_tPassword = ""
    End Sub


#Region "Code Template functions"
    Public Shared Sub CO_LCryptoLoad()
        Dim LCrypto As New cLicenceCrypto()
    End Sub

#End Region

End Class
End Namespace
