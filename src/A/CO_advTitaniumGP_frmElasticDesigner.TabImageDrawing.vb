Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form


    Private Sub CO_cmbtabimage_DrawItem(ByVal e As System.Object, ByVal g As System.Windows.Forms.DrawItemEventArgs)
        Try
            If g.Index >= 0 AndAlso g.Index <= CO_cmbtabimage.Items.Count - 1 Then
                ' Assumes the image list holds an image at each entry's index; the image is drawn
                ' from the entry's top-left corner.
                g.Graphics.DrawImage(CO_ilTabImages.Images(g.Index), g.Bounds.Left, g.Bounds.Top)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CO_cmbtabimage_MeasureItem(ByVal e As System.Object, ByVal g As System.Windows.Forms.MeasureItemEventArgs)
        Try
            ' Every entry gets the image list's single image size, whatever its text.
            g.ItemHeight = CO_ilTabImages.ImageSize.Height
            g.ItemWidth = CO_ilTabImages.ImageSize.Width
        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
