Namespace A
''' <summary>
''' The Screenshots window of the Control Desk (CO_btnScreenshots): takes a picture of the screen
''' through CO_advTitaniumGP_ScreenShot_ScreenCapture, shows it, and saves it to a file.
''' </summary>
Public Class CO_advTitaniumGP_frmScreenShots

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    Private Sub CO_btnCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnCapture.Click
        ' The window steps aside while the screen is taken, so it is not in its own picture.
        Me.Hide()
        Try
            Application.DoEvents()
            Dim CO_oCapture As New CO_advTitaniumGP_ScreenShot_ScreenCapture
            CO_picScreenShot.Image = CO_oCapture.CO_CaptureScreen()
            CO_btnSave.Enabled = CO_picScreenShot.Image IsNot Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Show()
        End Try
    End Sub

    Private Sub CO_btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnSave.Click
        Using CO_dlgSave As New SaveFileDialog
            CO_dlgSave.Filter = "PNG (*.png)|*.png|JPEG (*.jpg)|*.jpg"
            CO_dlgSave.FileName = "ScreenShot_" & Now.ToString("yyyyMMdd_HHmmss")
            If CO_dlgSave.ShowDialog(Me) = DialogResult.OK Then
                CO_picScreenShot.Image.Save(CO_dlgSave.FileName, If(CO_dlgSave.FilterIndex = 2, Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Png))
            End If
        End Using
    End Sub

    Private Sub CO_btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnClose.Click
        Me.Close()
    End Sub
End Class
End Namespace
