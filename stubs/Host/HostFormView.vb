' Part of the host start stand-in: shows one host form while it is open, one tab per window with the window's
' fields. Editing a value sets the field (its Change event fires); "Run" runs the field (a button's Click events
' fire). Opening and closing the view opens and closes the host form, and each window can be opened and closed.
Imports System.Globalization
Imports Microsoft.Dexterity.Bridge

Namespace Host

    Public Class HostFormView
        Inherits Form

        Private ReadOnly hostForm As DictionaryForm
        Private ReadOnly grids As New List(Of DataGridView)
        Private ReadOnly stateShown As New List(Of Action)
        Private refreshing As Boolean

        Public Sub New(ByVal hostForm As DictionaryForm)
            Me.hostForm = hostForm
            Text = "Host form " & hostForm.Name
            Size = New Size(700, 500)
            Dim tabs As New TabControl() With {.Dock = DockStyle.Fill}
            For Each w As Window In hostForm.Windows
                tabs.TabPages.Add(WindowPage(w))
            Next
            Controls.Add(tabs)
        End Sub

        Private Function WindowPage(ByVal w As Window) As TabPage
            Dim page As New TabPage(w.Name)
            Dim grid As New DataGridView() With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                                                 .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
            grid.Columns.Add(New DataGridViewTextBoxColumn() With {.HeaderText = "Field", .ReadOnly = True})
            grid.Columns.Add(New DataGridViewTextBoxColumn() With {.HeaderText = "Value"})
            grid.Columns.Add(New DataGridViewButtonColumn() With {.HeaderText = "", .Text = "Run", .UseColumnTextForButtonValue = True, .FillWeight = 30})
            For Each f As Field In w.Fields
                Dim i = grid.Rows.Add(f.Name, "")
                grid.Rows(i).Tag = f
            Next
            AddHandler grid.CellValueChanged, AddressOf ValueEdited
            AddHandler grid.CellContentClick, AddressOf RunClicked
            grids.Add(grid)

            Dim bar As New FlowLayoutPanel() With {.Dock = DockStyle.Top, .Height = 34}
            Dim btnOpen As New Button() With {.Text = "Open window", .AutoSize = True}
            Dim btnClose As New Button() With {.Text = "Close window", .AutoSize = True}
            Dim lblState As New Label() With {.AutoSize = True, .Padding = New Padding(0, 6, 0, 0)}
            AddHandler btnOpen.Click, Sub()
                                          w.Open()
                                          ShowValues()
                                      End Sub
            AddHandler btnClose.Click, Sub()
                                           w.Close()
                                           ShowValues()
                                       End Sub
            bar.Controls.AddRange(New Control() {btnOpen, btnClose, lblState})
            stateShown.Add(Sub() lblState.Text = If(w.IsOpen, "open", "closed"))
            page.Controls.Add(grid)
            page.Controls.Add(bar)
            Return page
        End Function

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            If Not hostForm.IsOpen Then hostForm.Open()
            ShowValues()
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            If hostForm.IsOpen Then hostForm.Close()
            MyBase.OnFormClosed(e)
        End Sub

        ''' <summary>Reads every field's value again: an event handler may have changed any of them.</summary>
        Private Sub ShowValues()
            refreshing = True
            Try
                For Each grid In grids
                    For Each row As DataGridViewRow In grid.Rows
                        Dim v As Object
                        Try
                            v = DirectCast(row.Tag, Field).Value
                        Catch ex As Exception
                            v = "(" & ex.Message & ")"
                        End Try
                        row.Cells(1).Value = If(v Is Nothing, "", Convert.ToString(v, CultureInfo.CurrentCulture))
                    Next
                Next
                For Each showState In stateShown
                    showState()
                Next
            Finally
                refreshing = False
            End Try
        End Sub

        Private Sub ValueEdited(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If refreshing OrElse e.RowIndex < 0 OrElse e.ColumnIndex <> 1 Then Return
            Dim grid = DirectCast(sender, DataGridView)
            Dim f = DirectCast(grid.Rows(e.RowIndex).Tag, Field)
            Dim text = Convert.ToString(grid.Rows(e.RowIndex).Cells(1).Value)
            ' The field converts the text to its type; an empty text clears it.
            f.Value = If(text = "", Nothing, text)
            BeginInvoke(New Action(AddressOf ShowValues))
        End Sub

        Private Sub RunClicked(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex <> 2 Then Return
            Dim grid = DirectCast(sender, DataGridView)
            grid.EndEdit()
            DirectCast(grid.Rows(e.RowIndex).Tag, Field).RunValidate()
            ShowValues()
        End Sub

    End Class

End Namespace
