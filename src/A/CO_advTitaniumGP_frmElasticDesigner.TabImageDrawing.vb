' Owner-draws the tab image combo box, painting each item as the image at the same index in
' CO_ilTabImages and sizing every item to that image list's image size.
Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form


    Private Sub CO_cmbtabimage_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Try
            ' Skips the -1 index passed when there is no item to draw; any exception, such as
            ' having fewer images than items, is swallowed and the item stays blank.
            If e.Index >= 0 AndAlso e.Index <= CO_cmbtabimage.Items.Count - 1 Then
                e.Graphics.DrawImage(CO_ilTabImages.Images(e.Index), e.Bounds.Left, e.Bounds.Top)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CO_cmbtabimage_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        Try
            ' Every item gets one fixed size, so the bounds received in DrawItem fit one image.
            e.ItemHeight = CO_ilTabImages.ImageSize.Height
            e.ItemWidth = CO_ilTabImages.ImageSize.Width
        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
