Namespace daltaDex
''' <summary>
''' A ComboBox whose items (advMultiColumnComboBoxItem) carry up to four columns: the drop-down
''' shows ColumnNum of them side by side, ColumnWidth pixels each (a comma list); the box shows the
''' first. The list comes from SQLScript, ListTable or SourceDataString as the caller fills it.
''' </summary>
Public Class advMultiColumnComboBox
    Inherits System.Windows.Forms.ComboBox

    Public Enum CaricamentoCombo
        ComboBoxItem
        DataTable
    End Enum

    Public Enum CustomDropDownStyle
        DropDown = System.Windows.Forms.ComboBoxStyle.DropDown
        DropDownList = System.Windows.Forms.ComboBoxStyle.DropDownList
    End Enum

    Public Sub New()
        MyBase.New()
        Me.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
    End Sub

    Public Property ColumnNum As Integer = 1
    Public Property ColumnWidth As String = ""
    Public Property SQLScript As String = ""
    Public Property AutoCompleteScript As String = ""
    Public Property DefaultValue As String = ""
    Public Property DefaultValueSQLScript As String = ""
    Public Property ListTable As String = ""
    Public Property KeyField As String = ""
    Public Property SourceDataString As String()
    Public Property LoadingType As CaricamentoCombo = CaricamentoCombo.ComboBoxItem
    Public Property HasLabel As Boolean

    Public ReadOnly Property cComboBox As System.Windows.Forms.ComboBox
        Get
            Return Me
        End Get
    End Property

    Private Function ColumnWidths() As Integer()
        Dim widths(3) As Integer
        Dim parts() As String = If(ColumnWidth, "").Split(","c, ";"c)
        For i As Integer = 0 To 3
            Dim w As Integer = 0
            If i < parts.Length Then Integer.TryParse(parts(i).Trim, w)
            widths(i) = If(w > 0, w, Me.Width \ Math.Max(1, ColumnNum))
        Next
        Return widths
    End Function

    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        e.DrawBackground()
        If e.Index >= 0 AndAlso e.Index < Items.Count Then
            Dim item As Object = Items(e.Index)
            Dim cols() As String
            If TypeOf item Is advMultiColumnComboBoxItem Then
                Dim it As advMultiColumnComboBoxItem = DirectCast(item, advMultiColumnComboBoxItem)
                cols = New String() {it.Text, it.Col2, it.Col3, it.Col4}
            Else
                cols = New String() {Convert.ToString(item)}
            End If
            Dim isEdit As Boolean = (e.State And System.Windows.Forms.DrawItemState.ComboBoxEdit) <> 0
            Dim shown As Integer = If(isEdit, 1, Math.Max(1, Math.Min(ColumnNum, cols.Length)))
            Dim widths() As Integer = ColumnWidths()
            Dim x As Integer = e.Bounds.X
            Using b As New SolidBrush(e.ForeColor)
                For i As Integer = 0 To shown - 1
                    Dim w As Integer = If(isEdit, e.Bounds.Width, widths(i))
                    e.Graphics.DrawString(If(cols(i), ""), e.Font, b, New RectangleF(x, e.Bounds.Y, w, e.Bounds.Height))
                    x += w
                Next
            End Using
        End If
        e.DrawFocusRectangle()
        MyBase.OnDrawItem(e)
    End Sub

    Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
        Dim total As Integer = 0
        Dim widths() As Integer = ColumnWidths()
        For i As Integer = 0 To Math.Max(1, Math.Min(ColumnNum, 4)) - 1
            total += widths(i)
        Next
        Me.DropDownWidth = Math.Max(Me.Width, total)
        MyBase.OnDropDown(e)
    End Sub

End Class

''' <summary>
''' One item of advMultiColumnComboBox: up to four column texts; the first is the item's text.
''' </summary>
Public Class advMultiColumnComboBoxItem
    Public Property Text As String
    Public Property Col2 As String
    Public Property Col3 As String
    Public Property Col4 As String

    Public Sub New(ByVal col1 As String, ByVal col2 As String, ByVal col3 As String, ByVal col4 As String)
        Me.Text = col1
        Me.Col2 = col2
        Me.Col3 = col3
        Me.Col4 = col4
    End Sub

    Public Overrides Function ToString() As String
        Return Me.Text
    End Function
End Class
End Namespace
