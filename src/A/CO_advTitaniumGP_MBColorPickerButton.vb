Namespace A
''' <summary>
''' The colour button of the picture editor (frmImage): a click opens the colour dialog, and the
''' colour chosen becomes CO_PickedColor, shown in a swatch on the button. The other properties are
''' the look the editor's designer code sets.
''' </summary>
Public Class CO_advTitaniumGP_MBColorPickerButton
    Inherits System.Windows.Forms.Button

    Public Enum CO_ArrowOrientation
        Down
        Right
    End Enum

    Public Enum CO_DrawSplitButton
        None
        Left
        Right
    End Enum

    Private CO_picked As Color = Color.Black

    Public Property CO_Arrow As CO_ArrowOrientation = CO_ArrowOrientation.Down
    Public Property CO_SplitButton As CO_DrawSplitButton = CO_DrawSplitButton.None
    Public Property CO_SplitDistance As Integer
    Public Property CO_ImageSize As Size = New Size(16, 16)
    Public Property CO_MenuListPosition As Point
    Public Property CO_BaseColor As Color
    Public Property CO_BaseStrokeColor As Color
    Public Property CO_OnColor As Color
    Public Property CO_OnStrokeColor As Color
    Public Property CO_PressColor As Color
    Public Property CO_PressStrokeColor As Color

    Public Property CO_PickedColor As Color
        Get
            Return CO_picked
        End Get
        Set(ByVal value As Color)
            CO_picked = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        Using CO_dlg As New ColorDialog With {.Color = CO_picked}
            If CO_dlg.ShowDialog(FindForm()) = DialogResult.OK Then CO_PickedColor = CO_dlg.Color
        End Using
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim CO_swatch As New Rectangle(Width - CO_ImageSize.Width - 4, (Height - 12) \ 2, CO_ImageSize.Width, 12)
        Using CO_brush As New SolidBrush(CO_picked)
            e.Graphics.FillRectangle(CO_brush, CO_swatch)
        End Using
        e.Graphics.DrawRectangle(Pens.Gray, CO_swatch)
    End Sub

End Class
End Namespace
