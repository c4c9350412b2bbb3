Namespace App
    ''' <summary>
    ''' The colour button of AnnotationForm: a flat button whose click lets the user pick the pen
    ''' colour (picker_Color). The colour settings the designer gives it are kept for its look.
    ''' </summary>
    Friend Class ColorPickerButton
        Inherits Button

        Public Enum ButtonStyles
            Standard
        End Enum

        Public Enum ImageLocations
            Top
        End Enum

        Public Property ButtonStyle As ButtonStyles
        Public Property BaseColor As Color
        Public Property BaseStrokeColor As Color
        Public Property OnColor As Color
        Public Property OnStrokeColor As Color
        Public Property PressColor As Color
        Public Property PressStrokeColor As Color
        Public Property imageSize As Size
        Public Property ImageOffset As Point
        Public Property ImageLocation As ImageLocations
        Public Property CornerRadius As Integer

        Private _pickerColor As Color = Color.Black

        Public Property picker_Color As Color
            Get
                Return _pickerColor
            End Get
            Set(value As Color)
                _pickerColor = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            Using dlg As New ColorDialog With {.Color = _pickerColor}
                If dlg.ShowDialog(Me) = DialogResult.OK Then picker_Color = dlg.Color
            End Using
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using b As New SolidBrush(_pickerColor)
                e.Graphics.FillRectangle(b, 4, Height - 7, Width - 8, 4)
            End Using
        End Sub
    End Class
End Namespace
