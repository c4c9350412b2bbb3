' Holds the form's status flags, a per-form configuration object and two TripleDES providers
' shared by every instance, and releases the component container when the form is disposed.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications.DataEntity
Imports System.Security.Permissions
Imports System.Windows.Forms.Timer
Imports Microsoft.Dexterity.Shell
Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    Private CO_IsSysAdmin As Boolean = False
    Private CO_CheckedVersions As Boolean = False
    Private CO_WaitToSaveOptions As Boolean = False
    Private CO_IsConnectedToInternet As Boolean = False
    Private CO_EnabledLVConfigHandler As Boolean = False
    Private CO_lvConfigEventsOn As Boolean = False
    Private CO_RemoteControlStatus As Boolean = False
    Private CO_RemoteControlDisconnectedStatus As Boolean = False
    Dim CO_fConfig As New CO_advTitaniumGP_TGPConfig

    ''' <summary>
    ''' Being Shared, each provider is created once for the type and reused by all instances of this
    ''' form.
    ''' </summary>
    Private Shared CO_TripleDesPR As New System.Security.Cryptography.TripleDESCryptoServiceProvider
    Private Shared CO_TripleDes3 As New System.Security.Cryptography.TripleDESCryptoServiceProvider

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call and only if the container
            ' exists; the finalizer path skips managed cleanup.
            If disposing AndAlso CO_components IsNot Nothing Then
                CO_components.Dispose()
            End If
        Finally
            ' The Finally block ensures the base form's cleanup still runs if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
