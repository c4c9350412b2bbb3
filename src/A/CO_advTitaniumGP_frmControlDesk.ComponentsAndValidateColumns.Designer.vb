Option Strict Off
Option Explicit On
Imports System.Windows.Forms

Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    Friend WithEvents CO_Label53 As System.Windows.Forms.Label
    Friend WithEvents CO_btn_Val_Save As System.Windows.Forms.Button
    Friend WithEvents CO_btnResources As System.Windows.Forms.Button
    Friend WithEvents CO_btnTGPSafe As System.Windows.Forms.Button
    ''' <summary>
    ''' The column order in this block matches the declarations, but display order follows each
    ''' column's DisplayIndex. Code that reads cells should use column names rather than positions.
    ''' </summary>
    Friend WithEvents CO_dSeries As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_dForm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_dTarget As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Check box cells commit their new value only when the cell leaves edit mode or CommitEdit is
    ''' called. CellValueChanged can therefore lag one click behind what the user sees ticked.
    ''' </summary>
    Friend WithEvents CO_dEnabled As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CO_dAllWindows As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CO_dNotify As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CO_dStoredProc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_dPassword As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Clicks in a DataGridViewButtonColumn never raise a Click event of their own. They arrive
    ''' through the grid's CellClick or CellContentClick events, so handlers must check the column
    ''' index.
    ''' </summary>
    Friend WithEvents CO_btnTGPValSPCreate As System.Windows.Forms.DataGridViewButtonColumn

    ''' <summary>
    ''' This field has no WithEvents, so no method can use a Handles clause on it. Any handlers must
    ''' be attached with AddHandler, and they stay on the old instance if the field is later given a
    ''' new tree.
    ''' </summary>
    Private CO_tvRememberTables As daltaDex.advTSTreeView

    ''' <summary>
    ''' Class-level Dim fields are Private. This one holds Nothing until code assigns a Ping.
    ''' </summary>
    Dim CO_pPing As Net.NetworkInformation.Ping

    Dim CO_r As CO_advTitaniumGP_TitaniumGP.CO_RECT
End Class
End Namespace
