Imports System.Data.SqlClient

Namespace App
''' <summary>
''' The records of an extension window's table in a grid: the rows of GPTable1 whose first column
''' is MainKeyValue (all rows when no key is given). InSystemDB tells that GPTable1 is already
''' qualified with the system database.
''' </summary>
Friend Class GridLauncher
    Inherits System.Windows.Forms.Form

    Public GPTable1 As String = ""
    Public InSystemDB As Boolean
    Public MainKeyValue As String = ""

    Private ReadOnly _grid As New System.Windows.Forms.DataGridView()

    Public Sub New()
        Me.Text = "Records"
        Me.Size = New Size(800, 450)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        _grid.Dock = System.Windows.Forms.DockStyle.Fill
        _grid.ReadOnly = True
        _grid.AllowUserToAddRows = False
        Me.Controls.Add(_grid)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Me.Text = GPTable1
        Try
            Dim table As New DataTable()
            DictionaryAddIn.EnsureConnected(False)
            Using command As New SqlCommand("SELECT * FROM " & QuoteName(GPTable1), DictionaryAddIn.Connection)
                Using adapter As New SqlDataAdapter(command)
                    adapter.Fill(table)
                End Using
            End Using
            If Not String.IsNullOrEmpty(MainKeyValue) AndAlso table.Columns.Count > 0 Then
                For Each row As DataRow In table.Select()
                    If Convert.ToString(row(0)).Trim() <> MainKeyValue.Trim() Then row.Delete()
                Next
                table.AcceptChanges()
            End If
            _grid.DataSource = table
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, GPTable1)
        End Try
    End Sub

    ''' <summary>
    ''' Each part of a (database.owner.)table name in brackets, so the name can't carry SQL.
    ''' </summary>
    Private Shared Function QuoteName(ByVal name As String) As String
        Return String.Join(".", name.Split("."c).Select(Function(part) If(part = "", "", "[" & part.Trim().Trim("["c, "]"c).Replace("]", "]]") & "]")))
    End Function

End Class
End Namespace
