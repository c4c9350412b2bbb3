' Defines the designer half of a Dexterity shell form holding a DataGridView, labels, text boxes
' and buttons, plus public fields for grid type, currency code, grid size and two string keys. The
' constructor runs CO_InitializeComponent, and Dispose releases the component container before the
' base form.
Imports System.Data.SqlClient


Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CO_advTitaniumGP_frmGrid
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' Runs before the constructor returns, so callers only get the form after this setup has
        ' finished.
        CO_InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container may be Nothing, and when disposing is False (finalization) the managed
            ' container is left alone.
            If disposing AndAlso CO_components IsNot Nothing Then
                CO_components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    Friend WithEvents CO_dGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CO_lblESC As System.Windows.Forms.Label
    Friend WithEvents CO_Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CO_tghight As System.Windows.Forms.TextBox
    Friend WithEvents CO_tgWidth As System.Windows.Forms.TextBox
    Friend WithEvents CO_tAero As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_tOSVersion As System.Windows.Forms.TextBox
    Friend WithEvents CO_twWidth As System.Windows.Forms.TextBox
    Friend WithEvents CO_tWHeight As System.Windows.Forms.TextBox
    Friend WithEvents CO_tWLeft As System.Windows.Forms.TextBox
    Friend WithEvents CO_twTop As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_Button1 As System.Windows.Forms.Button
    Friend WithEvents CO_tRight As System.Windows.Forms.TextBox
    Friend WithEvents CO_tLeft As System.Windows.Forms.TextBox
    Friend WithEvents CO_tBottom As System.Windows.Forms.TextBox
    Friend WithEvents CO_tTop As System.Windows.Forms.TextBox
    Friend WithEvents CO_tGrid As System.Windows.Forms.Button
    Friend WithEvents CO_btnClose As System.Windows.Forms.Button

    Public CO_GridType As String
    Public CO_CurrencyCode As Integer
    Public CO_GridHeight As Integer, CO_GridWidth As Integer
    ''' <summary>
    ''' In VB both keys are String, since the As clause covers every name before it, and both start
    ''' as Nothing.
    ''' </summary>
    Public CO_Key1, CO_Key2 As String

    Private CO_tStartTime As Date
    Private CO_sLog As String

End Class
End Namespace
