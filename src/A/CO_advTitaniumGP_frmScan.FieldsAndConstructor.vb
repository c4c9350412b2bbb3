' Holds the state of a Dexterity shell form (selection rectangle and its corner points, panels, an
' OCR-in-progress flag, a temp file path and key/URI strings), builds its controls in the
' constructor and releases the component container on disposal.
Imports Microsoft.Dexterity.Shell

Namespace A
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class CO_advTitaniumGP_frmScan
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    Private CO_mouse_offset2 As Point

    Public CO_CalledFrom As String
    Dim CO_SelectRect As New Rectangle
    ''' <summary>
    ''' Each of the two variables gets its own Point.
    ''' </summary>
    Dim CO_ps, CO_pe As New Point
    Dim CO_aPanel As New daltaDex.advPanel
    Dim CO_tPanel As daltaDex.advPanel

    Dim CO_fInvoice As String
    Dim CO_jsonText As String
    Dim CO_IsOCRinProgress As Boolean = False
    Dim CO_incWidthSize As Integer
    Dim CO_bRange As Boolean
    Dim CO_sTempFile As String = ""
    Dim CO_bDefaultFontSize As Boolean
    Dim CO_subscriptionKey As String = ""
    Dim CO_uriBase As String = ""

    ''' <summary>
    ''' These position fields are Shared, so every instance of the form reads and writes the same
    ''' values.
    ''' </summary>
    Private Shared CO_pX As Integer
    Private Shared CO_pY As Integer
    Private Shared CO_pWidth As Integer
    Private Shared CO_pHeight As Integer

    Public Sub New()
        ' These three checks have empty bodies, so only CO_InitializeComponent changes the form.
        If (DexGlobals.BackgroundProcessesPending > 0) Then
        End If
        If (DexGlobals.IsBackgroundProcessPending) Then
        End If
        If (DexGlobals.InCommonDialog) Then
        End If
        CO_InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
            ' The container is disposed only on an explicit Dispose call, and only if it exists.
            If Not (CO_components Is Nothing) Then
                CO_components.Dispose()
            End If
            End If
        Finally
            ' Being in Finally, the base Dispose still runs if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
