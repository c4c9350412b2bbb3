' Lets the user show or hide the columns of an iGrid, either from a context menu opened by
' right-clicking its header or from an "All Columns" dialog. The dialog is built once in the
' constructor. SetTargetGrid must then be called before the menu or dialog can work, and it fills
' the dialog list. Both the menu and the list raise ColumnFiltering once per target column, so a
' handler can drop columns (Include) or push them behind "More..." (IsLocked = False). Menu clicks
' change visibility at once, while dialog checkboxes are applied to the target grid only when OK
' is pressed.
Imports System.ComponentModel
Imports TenTec.Windows.iGridLib

Namespace App
''' <summary>
''' Dialog to show all columns in a grid
''' </summary>
Friend Class ColumnChooser

#Region "Private Types"

    'Private Structures
    '********************************************************************************************************************
    '* Private Structures
    '********************************************************************************************************************

    ''' <summary>
    ''' Structure holding list of additional columns
    ''' </summary>
    Private Structure MenuItemInfo
        ''' <summary>
        ''' Target column index, later stored in the menu item's Tag so the click handler can find
        ''' the column.
        ''' </summary>
        Dim Index As Integer
        Dim Text As String
    End Structure

#End Region

#Region "Constants"

    '********************************************************************************************************************
    '* Constants
    '********************************************************************************************************************

    ''' <summary>
    ''' Name of the menu item
    ''' </summary>
    Private Const ciMore As String = "More..."

    ''' <summary>
    ''' Index of the 'more' menu item
    ''' </summary>
    Private Const ciItemMore As Integer = -1

    ''' <summary>
    ''' Text of the 'all columns' dialog window
    ''' </summary>
    Private Const ciAllColumns As String = "All Columns"

    ''' <summary>
    ''' Offset x/y for components on the dialog
    ''' </summary>
    Private Const ciDialogOffsetPixels As Integer = 12

    ''' <summary>
    ''' Column index of checkbox
    ''' </summary>
    Private Const ciColumnCheckbox As Integer = 0

    ''' <summary>
    ''' Column index of the column name
    ''' </summary>
    Private Const ciColumnName As Integer = 1

    Private Const ciButtonOkText As String = "OK"
    Private Const ciButtonCancelText As String = "Cancel"

#End Region

#Region "Member Variables"

    '********************************************************************************************************************
    '* Member Variables
    '********************************************************************************************************************

    Private WithEvents fTargetGrid As iGrid
    ''' <summary>
    ''' Created with the class and reused; CreateContextMenu clears and refills it on every header
    ''' right-click.
    ''' </summary>
    Private WithEvents fContextMenuStrip As New ContextMenuStrip
    Private WithEvents fFormAllColumns As Form
    Private WithEvents fGridColList As iGrid

    ''' <summary>
    ''' Raised once per target column each time the menu or dialog list is rebuilt. With no
    ''' subscriber every column stays included and locked, so the menu lists them all and no
    ''' "More..." entry appears.
    ''' </summary>
    Public Event ColumnFiltering As ColumnFilterEventHandler

#End Region

#Region "Public Methods"

    '********************************************************************************************************************
    '* Public Methods
    '********************************************************************************************************************

    Public Sub New()
        ' Built here so fGridColList exists before SetTargetGrid fills it.
        CreateDialog()
    End Sub

    ''' <summary>
    ''' Raise the column filtering event
    ''' </summary>
    Protected Overridable Sub OnColumnFiltering(e As ColumnFilterEventArgs)
        RaiseEvent ColumnFiltering(Me, e)
    End Sub

    ''' <summary>
    ''' Set the grid and populate the column list
    ''' </summary>
    Public Sub SetTargetGrid(piGrid As iGrid)
        ' Setting the WithEvents field also hooks the new grid's header and column-set events
        ' handled below.
        fTargetGrid = piGrid
        PopulateGridColList()
    End Sub

    ''' <summary>
    ''' Show the dialog
    ''' </summary>
    Friend Function ShowAllColumnsDialog() As DialogResult

        ' Without a target grid there are no visibility values to load into the checkboxes.
        If IsNothing(fTargetGrid) Then
            Throw New InvalidOperationException(StringTable.ReadString(865274))
        End If

        ' Checkboxes are reloaded from the live visibility on every show, so ticks left by a
        ' cancelled session are discarded. Tag holds the target column index set in
        ' PopulateGridColList.
        For Each lGridRow As iGRow In fGridColList.Rows
            lGridRow.Cells(ciColumnCheckbox).Value = fTargetGrid.Cols(CInt(lGridRow.Tag)).Visible
        Next

        ' Guarded because SetCurRow(0) has no row to select when every column was filtered out.
        If fGridColList.Rows.Count > 0 Then
            fGridColList.SetCurRow(0)
        End If

        ' The OK button's DialogResult closes the form after ButtonOK_Clicked has applied the
        ' changes, so callers need not act on the result.
        Return fFormAllColumns.ShowDialog
    End Function

#End Region

#Region "Private Methods"

    '********************************************************************************************************************
    '* Private Methods
    '********************************************************************************************************************

    ''' <summary>
    ''' Populate context menu with grid columns
    ''' </summary>
    Private Sub CreateContextMenu()

        'Reset the menu
        fContextMenuStrip.Items.Clear()
        ' Set for any included, unlocked column, even a hidden one, so "More..." appears even when
        ' no unlocked column is visible.
        Dim lAdditionalColFlag As Boolean = False
        Dim lAdditionColList As New List(Of MenuItemInfo)

        'Populate items in the menu using data grid columns
        For Each lColumn As iGCol In fTargetGrid.Cols
            Dim lEventArgs As New ColumnFilterEventArgs(lColumn.Index)

            OnColumnFiltering(lEventArgs)

            ' Locked columns are added at once in grid order with their current visibility.
            ' Unlocked ones are queued and listed only if visible, so the only way to show a
            ' hidden unlocked column is the dialog.
            If lEventArgs.Include Then
                Select Case True
                    Case lEventArgs.IsLocked
                        With CType(fContextMenuStrip.Items.Add(lColumn.Text), ToolStripMenuItem)
                            ' Checked is set before the handler is attached, so building the menu
                            ' does not fire ColumnSelection_Clicked.
                            .Checked = lColumn.Visible
                            .CheckOnClick = True
                            .Tag = lColumn.Index
                            AddHandler .CheckedChanged, AddressOf Me.ColumnSelection_Clicked
                        End With
                    Case Else
                        lAdditionalColFlag = True
                        If lColumn.Visible Then
                            lAdditionColList.Add(New MenuItemInfo With {.Index = lColumn.Index, .Text = CStr(lColumn.Text)})
                        End If
                End Select
            End If
        Next

        ' Visible unlocked columns follow all locked ones, always checked because only visible
        ' ones were queued.
        For Each lColumn As MenuItemInfo In lAdditionColList
            With CType(fContextMenuStrip.Items.Add(lColumn.Text), ToolStripMenuItem)
                .Checked = True
                .CheckOnClick = True
                .Tag = lColumn.Index
                AddHandler .CheckedChanged, AddressOf Me.ColumnSelection_Clicked
            End With
        Next

        If lAdditionalColFlag Then
            fContextMenuStrip.Items.Add(New ToolStripSeparator)
            Dim LMoreColumnMenu As ToolStripMenuItem = fContextMenuStrip.Items.Add(ciMore)
            ' A Tag of -1 cannot clash with a column index, which lets Item_Clicked tell this
            ' entry apart from column entries.
            LMoreColumnMenu.Tag = ciItemMore

        End If

    End Sub

    ''' <summary>
    ''' Repopulate cols list
    ''' </summary>
    Private Sub PopulateGridColList()

        ' Fully rebuilt, so list rows match the current target columns and the filter's current
        ' answers.
        fGridColList.Rows.Clear()

        For Each lCol As iGCol In fTargetGrid.Cols

            Dim lEventArgs As New ColumnFilterEventArgs(lCol.Index)
            OnColumnFiltering(lEventArgs)
            If lEventArgs.Include Then

                Dim LRow = fGridColList.Rows.Add

                ' Only the name is filled here; the checkbox values are loaded in
                ' ShowAllColumnsDialog.
                LRow.Tag = lCol.Index
                LRow.Cells(ciColumnName).Value = lCol.Text

            End If
        Next

    End Sub

    ''' <summary>
    ''' Create dialog window for the all columns menu
    ''' </summary>
    Private Sub CreateDialog()

        fFormAllColumns = New Form
        fFormAllColumns.StartPosition = FormStartPosition.CenterScreen
        fFormAllColumns.Text = ciAllColumns
        fFormAllColumns.Size = New Drawing.Size(300, 400)
        fFormAllColumns.ShowInTaskbar = False
        fGridColList = New iGrid

        With fGridColList
            .BeginUpdate()
            ' The grid is read-only, so checkboxes change only through ToggleCheck (mouse on the
            ' checkbox column or Space).
            .ReadOnly = True
            .RowMode = True
            .FocusRect = False
            .ProcessTab = False
            .ProcessEnter = False
            .Header.Visible = False
            .GridLines.Mode = iGGridLinesMode.Vertical
            .Cols.Count = 2
            .Cols(ciColumnCheckbox).CellStyle.Type = iGCellType.Check
            .Cols(ciColumnCheckbox).CellStyle.ContentIndent = New iGIndent(3, 2, 0, 2)

            Dim lProxyRow As iGRow
            ' A temporary row gives AutoWidth a check cell to size the checkbox column by; it is
            ' then removed.
            lProxyRow = .Rows.Add
            .Cols(ciColumnCheckbox).AutoWidth()
            .Rows.Clear()
            .Cols(ciColumnCheckbox).AllowSizing = False
            .AutoResizeCols = True

            With .SearchAsType
                .Mode = iGSearchAsTypeMode.FromStart
                .MatchRule = iGMatchRule.Text
                ' Typing jumps to the first row whose name starts with the typed text.
                .SearchCol = fGridColList.Cols(ciColumnName)
            End With

            .EndUpdate()
        End With

        Dim lButtonOK As New Button
        With lButtonOK
            .Text = ciButtonOkText
            .AutoSize = True
            .DialogResult = DialogResult.OK
            AddHandler .Click, AddressOf Me.ButtonOK_Clicked
        End With

        Dim lButtonCancel As New Button
        With lButtonCancel
            .Text = ciButtonCancelText
            .AutoSize = True
            .DialogResult = DialogResult.Cancel
            ' Cancel sits in the bottom-right corner with a 12-pixel margin, and OK sits 12 pixels
            ' to its left using Cancel's width. For example, with a client width of 284 and
            ' buttons 75 wide, Cancel.Left = 284 - 12 - 75 = 197 and OK.Left = 197 - 12 - 75 =
            ' 110.
            .Location = New Drawing.Point(fFormAllColumns.ClientSize.Width - ciDialogOffsetPixels - .Width, fFormAllColumns.ClientSize.Height - ciDialogOffsetPixels - .Height)
            lButtonOK.Location = New Drawing.Point(.Left - ciDialogOffsetPixels - .Width, .Top)

            lButtonOK.Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
            .Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
        End With

        With fGridColList
            .Location = New Drawing.Point(ciDialogOffsetPixels, ciDialogOffsetPixels)
            ' The height leaves three margins (top, above the buttons, bottom) plus one button
            ' height, so the grid ends 12 pixels above the buttons.
            .Size = New Drawing.Size(fFormAllColumns.ClientSize.Width - ciDialogOffsetPixels * 2, fFormAllColumns.ClientSize.Height - ciDialogOffsetPixels * 3 - lButtonCancel.Height)
            .Anchor = AnchorStyles.Right Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Top
        End With

        fFormAllColumns.Controls.Add(fGridColList)
        fFormAllColumns.Controls.Add(lButtonOK)
        fFormAllColumns.Controls.Add(lButtonCancel)

        fFormAllColumns.AcceptButton = lButtonOK
        fFormAllColumns.CancelButton = lButtonCancel

    End Sub

    ''' <summary>
    ''' Grid header mouse click event - great place to bring up menu
    ''' </summary>
    Private Sub Grid_ColHdrMouseDown(sender As Object, e As iGColHdrMouseDownEventArgs) Handles fTargetGrid.ColHdrMouseDown

        Select Case e.Button

            Case Windows.Forms.MouseButtons.Right
                CreateContextMenu()

                Dim menuPos As Drawing.Point = e.MousePos
                ' X follows the mouse, while Y is fixed just below the header, so the menu opens
                ' under the header row wherever it was clicked.
                menuPos.Y = fTargetGrid.Header.Height + 3

                fContextMenuStrip.Show(fTargetGrid, menuPos)

        End Select

    End Sub

    ''' <summary>
    ''' Keep the menu open when an item is clicked
    ''' </summary>
    Private Sub ContextMenu_Closing(sender As Object, e As ToolStripDropDownClosingEventArgs) Handles fContextMenuStrip.Closing
        ' Keeping the menu open after a click lets several columns be toggled in one visit.
        If e.CloseReason = ToolStripDropDownCloseReason.ItemClicked Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Column checklist click
    ''' </summary>
    Private Sub ColumnSelection_Clicked(sender As Object, e As EventArgs)
        ' Only column entries get this handler, so Tag is always an Integer column index here.
        Dim LSelectedItem As ToolStripMenuItem = sender
        Dim LColumnIndex As Integer = CType(LSelectedItem.Tag, Integer)

        ' CheckOnClick has already flipped Checked, so visibility follows the new check state at
        ' once.
        fTargetGrid.Cols(LColumnIndex).Visible = LSelectedItem.Checked
    End Sub

    ''' <summary>
    ''' Popup menu item clicked
    ''' </summary>
    Private Sub Item_Clicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles fContextMenuStrip.ItemClicked

        ' The separator has no Tag. Column entries have their index and are handled by
        ' ColumnSelection_Clicked, so only the -1 Tag leads on.
        If IsNothing(e.ClickedItem.Tag) Then Exit Sub

        If DirectCast(e.ClickedItem.Tag, Integer) = ciItemMore Then
            ' Close() is a called close rather than an item click, so ContextMenu_Closing does not
            ' cancel it and the menu closes before the modal dialog opens.
            CType(sender, ContextMenuStrip).Close()
            ShowAllColumnsDialog()
        End If

    End Sub

    ''' <summary>
    ''' Column list shown - focus on column list
    ''' </summary>
    Private Sub ColList_Shown(sender As Object, e As EventArgs) Handles fFormAllColumns.Shown

        fGridColList.Focus()

    End Sub

    ''' <summary>
    ''' Columns OK'd in the window
    ''' </summary>
    Private Sub ButtonOK_Clicked(sender As Object, e As EventArgs)

        ' Batching the updates lets the target grid redraw once after all visibility changes.
        fTargetGrid.BeginUpdate()

        For Each LGridRow As iGRow In fGridColList.Rows
            ' Only listed rows are applied; columns the filter excluded keep their visibility.
            fTargetGrid.Cols(CInt(LGridRow.Tag)).Visible = LGridRow.Cells(ciColumnCheckbox).Value
        Next

        fTargetGrid.EndUpdate()

    End Sub

    ''' <summary>
    ''' Column list grid cell clicked
    ''' </summary>
    Private Sub fGridColList_CellClick(sender As Object, e As iGCellClickEventArgs) Handles fGridColList.CellClick

        ' Clicks on the name column just select the row and leave the checkbox unchanged.
        If e.ColIndex <> ciColumnCheckbox Then
            Exit Sub
        End If

        ToggleCheck(e.RowIndex)

    End Sub

    ''' <summary>
    ''' Column list keypress for toggling checkbox/selecting
    ''' </summary>
    Private Sub ColList_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fGridColList.KeyPress

        Select Case True
            ' Space toggles the current row's checkbox; Handled stops the key from being processed
            ' further.
            Case e.KeyChar = Chr(Keys.Space)

                If IsNothing(fGridColList.CurRow) Then
                    Exit Select
                End If

                ToggleCheck(fGridColList.CurRow.Index)
                e.Handled = True

        End Select

    End Sub

    ''' <summary>
    ''' Toggle checkbox - helper method
    ''' </summary>
    Private Sub ToggleCheck(piRowIndex As Integer)

        ' An empty cell converts to False, so its first toggle sets it to True.
        fGridColList.Cells(piRowIndex, ciColumnCheckbox).Value = Not CType(fGridColList.Cells(piRowIndex, ciColumnCheckbox).Value, Boolean)

    End Sub

    ''' <summary>
    ''' Target grid col list changed
    ''' </summary>
    Private Sub TargetGrid_ColAdded(sender As Object, e As iGColSetChangeEventArgs) Handles fTargetGrid.ColsAdded
        ' Keeps the dialog list in step when columns are added to the target grid.
        PopulateGridColList()
    End Sub

    ''' <summary>
    ''' Target grid col list changed
    ''' </summary>
    Private Sub TargetGrid_ColRemoved(sender As Object, e As iGColSetChangeEventArgs) Handles fTargetGrid.ColsRemoved
        ' Rebuilding also drops rows whose Tag would point at a removed or shifted column index.
        PopulateGridColList()
    End Sub

#End Region

End Class
''' <summary>
''' Handler of ColumnChooser.ColumnFiltering.
''' </summary>
Friend Delegate Sub ColumnFilterEventHandler(sender As Object, e As ColumnFilterEventArgs)

''' <summary>
''' Class for is column additional 
''' </summary>
Friend Class ColumnFilterEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' Target column index being asked about; handlers cannot change it.
    ''' </summary>
    Public ReadOnly Index As Integer
    ''' <summary>
    ''' False drops the column from both the context menu and the dialog list.
    ''' </summary>
    Public Include As Boolean
    ''' <summary>
    ''' False moves the column out of the top of the menu: it is listed below the locked ones only
    ''' while visible, and otherwise reached through "More...".
    ''' </summary>
    Public IsLocked As Boolean

    ''' <summary>
    ''' Defaults of included and locked mean an unhandled event leaves every column listed directly
    ''' in the menu.
    ''' </summary>
    Public Sub New(ByVal piIndex As Integer)
        Index = piIndex
        Include = True
        IsLocked = True
    End Sub


End Class
End Namespace
