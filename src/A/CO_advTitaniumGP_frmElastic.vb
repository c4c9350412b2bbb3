' Holds the designer-side half of a form hosted by the Dexterity shell: the WinForms controls it
' shows, disposal of its component container, a large block of public state fields, and a Win32
' window-positioning entry point. The window handle, position and size fields are plain integers
' and handles that can be passed to CO_SetWindowPos. The control fields are declared here, and any
' code that uses them needs them to be created first.
Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmElastic
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The bare Throw in the Catch rethrows the original exception unchanged, so a failure
        ' during disposal still reaches the caller.
        Try
            ' Managed components are released only when disposing is True. On the finalizer path
            ' (False) other managed objects must not be touched. The Nothing check covers a form
            ' whose container was never created.
            If disposing AndAlso CO_components IsNot Nothing Then
                CO_components.Dispose()
            End If
            ' The base shell form is disposed whichever branch was taken above, so its own
            ' resources are always released.
            MyBase.Dispose(disposing)
        Catch
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class attach event handlers to
    ''' these controls, including the two timers below.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tmrWindows As System.Windows.Forms.Timer
    Friend WithEvents advTabControl As System.Windows.Forms.TabControl
    Friend WithEvents LinkVelveTia As System.Windows.Forms.LinkLabel
    Friend WithEvents pSettings As System.Windows.Forms.PictureBox
    Friend WithEvents pDisconnect As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents lElasticStatus As System.Windows.Forms.Label
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents elasticMessage As System.Windows.Forms.Label
    Friend WithEvents lblChanged As System.Windows.Forms.Label
    Friend WithEvents btnDetails As System.Windows.Forms.Button
    Friend WithEvents btnGrid As System.Windows.Forms.Button
    Friend WithEvents btnConfig As System.Windows.Forms.Button
    Friend WithEvents lstSpecs As System.Windows.Forms.ListView
    Friend WithEvents colDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents colValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents pValidate As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Native window handle kept as IntPtr so it can be passed straight to CO_SetWindowPos or other
    ''' user32 calls.
    ''' </summary>
    Public CO_ParentHwnd As IntPtr
    Public CO_pCounter As Integer
    Public CO_pScreenTitle As String
    Public CO_GPLinkText As String
    Public CO_ElasticWidth As Integer
    Public CO_ElasticDisconnected As Boolean
    Public CO_WindowOffset As Integer
    Public CO_ilFileIcons As System.Windows.Forms.ImageList
    Public CO_ElasticStatus As String
    Public CO_InDockmode As Boolean
    Public CO_ElasticMenu As System.Windows.Forms.ContextMenuStrip
    Public CO_AmIChanged As Boolean
    Public CO_ElasticName As System.Collections.ArrayList
    Public CO_SQLObjectName As System.Collections.ArrayList
    Public CO_SQLObjectType As System.Collections.ArrayList
    Public CO_SQLObjectKeys As System.Collections.ArrayList
    Public CO_GPTable1 As String
    Public CO_GPTable2 As String
    Public CO_InSystemDB As Boolean
    Public CO_ErrorLoading As Boolean
    Public CO_ActivationMode As Boolean
    Public CO_AutoLoad As Boolean
    Public CO_ElasticErrorMessages As String
    ''' <summary>
    ''' There are eight name slots and, below, two matching sets of eight value slots, stored as
    ''' separate strings rather than arrays.
    ''' </summary>
    Public CO_KeyName1 As String
    Public CO_KeyName2 As String
    Public CO_KeyName3 As String
    Public CO_KeyName4 As String
    Public CO_KeyName5 As String
    Public CO_KeyName6 As String
    Public CO_KeyName7 As String
    Public CO_KeyName8 As String
    Public CO_Key1 As String
    Public CO_Key2 As String
    Public CO_Key3 As String
    Public CO_Key4 As String
    Public CO_Key5 As String
    Public CO_Key6 As String
    Public CO_Key7 As String
    Public CO_Key8 As String
    Public CO_CurrentKey1 As String
    Public CO_CurrentKey2 As String
    Public CO_CurrentKey3 As String
    Public CO_CurrentKey4 As String
    Public CO_CurrentKey5 As String
    Public CO_CurrentKey6 As String
    Public CO_CurrentKey7 As String
    Public CO_CurrentKey8 As String
    ''' <summary>
    ''' The current position fields and the adjustment fields below are plain integer screen
    ''' coordinates and sizes.
    ''' </summary>
    Public CO_CurPosLeft As Integer
    Public CO_CurPosTop As Integer
    Public CO_CurPosWidth As Integer
    Public CO_CurPosHeight As Integer
    Public CO_AdjLeft As Integer
    Public CO_AdjTop As Integer
    Public CO_AdjWidth As Integer
    Public CO_AdjHeight As Integer
    Private CO_r As CO_advTitaniumGP_TitaniumGP.CO_RECT
    Private CO_rMe As CO_advTitaniumGP_TitaniumGP.CO_RECT
    Private CO_rParent As CO_advTitaniumGP_TitaniumGP.CO_RECT
    Private CO_initLeftAdj As Integer
    Private CO_initTopAdj As Integer

    ''' <summary>
    ''' Declare Ansi binds directly to user32 SetWindowPos. X and Y give the new position, cx and cy
    ''' the new width and height, hWndInsertAfter the z-order placement, and uFlags selects which of
    ''' those are applied.
    ''' </summary>
    Public Declare Ansi Function CO_SetWindowPos Lib "user32.dll" Alias "SetWindowPos" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As UInteger) As Long

End Class
End Namespace
