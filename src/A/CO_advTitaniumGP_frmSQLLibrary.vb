' Holds the field and lifetime part of a partial Windows Forms form class. It declares the form's
' controls as event-bound fields, plus a SQL connection, a loading flag and a settings object. The
' constructor calls CO_InitializeComponent. Dispose releases the component container before
' handing off to the base form.
Imports System.Data.SqlClient
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics

Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CO_advTitaniumGP_frmSQLLibrary
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these WithEvents lets Handles clauses bind to them, so assigning a different
    ''' control to a field moves its handlers too.
    ''' </summary>
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents Panel1 As Panel
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents txtTGPEDescription As TextBox
    Friend WithEvents txtTGPEScript As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtSQLTitle As TextBox
    Friend WithEvents txtSPSearch As TextBox
    Friend WithEvents btnClear As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents btnReload As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents btnShowScript As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents tabSQLProperties As TabControl
    Friend WithEvents tabProperties As TabPage
    Friend WithEvents tvScripts As TreeView
    Friend WithEvents tabAdd As TabPage
    Friend WithEvents btnActivate As Button
    Friend WithEvents btnDeactivate As Button
    Friend WithEvents lbActiveSPs As ListBox
    Friend WithEvents lblDesccription As Label
    Friend WithEvents lbStoredProcs As ListBox
    Friend WithEvents btnSearch As Button
    Friend WithEvents txtSearch As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents tabSecurity As TabPage
    Friend WithEvents btnUnmark As Button
    Friend WithEvents btnMark As Button
    Friend WithEvents dgvExecSecurity As DataGridView
    Friend WithEvents Label5 As Label
    Friend WithEvents cmbSecurity As ComboBox
    Friend WithEvents PropertyGrid1 As PropertyGrid

    ''' <summary>
    ''' Built with no connection string, so one must be set before Open is called, or it throws.
    ''' </summary>
    Dim sConn As New SqlConnection
    ''' <summary>
    ''' Set to True by the field initializer, before the constructor body runs.
    ''' </summary>
    Dim LoadingData As Boolean = True
    Dim SQLLibAppSet As New CO_advTitaniumGP_tgpAppSettings

    ''' <summary>
    ''' The three field initializers above run before CO_InitializeComponent is called.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        CO_InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs MyBase.Dispose even if disposing the components throws.
        Try
            ' When disposing is False, as on the finalizer path, the component container is left
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
