' Holds one shared set of controls, timers and grid helpers for the class, so every member works
' on the same instances.
Imports TenTec.Windows
Imports System.Drawing.Drawing2D
Imports Microsoft.Dexterity.Bridge
Imports TenTec.Windows.iGridLib
Namespace App
Partial Friend Class FormEventHandlers

    Friend Shared FileStore As DictionaryAddIn.WindowBounds

    Friend Shared FileList As daltaDex.advListView
    Friend Shared Preview As PictureBox

    Friend Shared Attachments As daltaDex.advFiles

    ''' <summary>
    ''' Because these are WithEvents, Handles clauses follow whichever object is currently assigned,
    ''' and reassigning a field detaches the previous object's handlers.
    ''' </summary>
    Private Shared WithEvents cCheckBox As daltaDex.advCheckBox
    Private Shared WithEvents nCheckBox As daltaDex.advCheckBox
    ''' <summary>
    ''' Both names on this line are typed Timer and stay Nothing until assigned.
    ''' </summary>
    Private Shared _refreshTimer, _statusTimer As Timer

#Region "Grid Common Properties"

    ''' <summary>
    ''' These New initializers run once, when the class is first used, so the helpers exist before
    ''' any control is assigned.
    ''' </summary>
    Private Shared WithEvents fColumnChooser As New ColumnChooser
    Private Shared WithEvents FGridFilter As New TenTec.Windows.iGridLib.Filtering.iGAutoFilterManager
    Private Shared _columnLayout As New RowNumberingHandler

    Private Shared _clipboardHelper As ClipboardHelper

    Private Shared WithEvents tsRememberView As ToolStrip
    Private Shared WithEvents tsBtnRefresh As ToolStripButton
    Private Shared WithEvents tsBtnExport As ToolStripButton
    Private Shared WithEvents tsBtnFilter As ToolStripButton
    Private Shared WithEvents tsProgressBar As ToolStripProgressBar

    Private Shared WithEvents IGCellStyleDesign2 As New TenTec.Windows.iGridLib.iGCellStyleDesign

    ''' <summary>
    ''' This is a separate instance from FGridFilter, so its filter state is not shared with it, and
    ''' because it is not WithEvents, Handles clauses cannot bind to it.
    ''' </summary>
    Private Shared _cellFilterManager As New TenTec.Windows.iGridLib.Filtering.iGAutoFilterManager

#End Region


End Class
End Namespace
