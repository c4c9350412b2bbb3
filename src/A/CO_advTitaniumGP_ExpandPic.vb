' Shows a picture in a window where the user can cycle its display mode, rotate it, save it to a
' file, or close the window. Each mode change and the load event write the picture box's current
' SizeMode into the status label. The save handler picks the image format from the selected dialog
' filter.
Option Explicit On

Imports System.Drawing

Namespace A
Public Class CO_advTitaniumGP_ExpandPic
    Dim CO_SelectRect As New Rectangle
    Dim CO_ps As New Point
    Dim CO_pe As New Point
    Dim CO_aPanel As New daltaDex.advPanel
    Dim CO_tPanel As daltaDex.advPanel
    Dim CO_fInvoice As String
    Dim CO_jsonText As String
    Dim CO_IsOCRinProgress As Boolean = False
    Dim CO_incWidthSize As Integer = 157
    Dim CO_bRange As Boolean = False
    Dim CO_sTempFile As String = ""
    Dim CO_bDefaultFontSize As Boolean = False
    Dim CO_subscriptionKey As String = ""
    Dim CO_uriBase As String = ""

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        Me.CO_InitializeComponent()

    End Sub

    Private Shared CO_pX As Integer
    Private Shared CO_pY As Integer
    Private Shared CO_pWidth As Integer
    Private Shared CO_pHeight As Integer

    Private Sub CO_btnPicMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnPicMode.Click
        Try

            ' Each click moves one step through a four-state cycle keyed on the button's caption.
            ' From "FitImage" it applies Zoom and relabels to "StretchImage", and the next click
            ' applies AutoSize. Any other caption matches no case, so nothing changes.
            Select Case CO_btnPicMode.Text

                Case "FitImage"
                    CO_GPPicture.SizeMode = PictureBoxSizeMode.Zoom
                    CO_btnPicMode.Text = "StretchImage"
                Case "StretchImage"
                    CO_GPPicture.SizeMode = PictureBoxSizeMode.AutoSize
                    CO_btnPicMode.Text = "AutoSize"
                Case "AutoSize"
                    CO_GPPicture.SizeMode = PictureBoxSizeMode.CenterImage
                    CO_btnPicMode.Text = "CenterImage"
                Case "CenterImage"
                    CO_GPPicture.SizeMode = PictureBoxSizeMode.Normal
                    CO_btnPicMode.Text = "FitImage"
            End Select

            ' Shows the real SizeMode name, which can differ from the button caption.
            CO_ToolStripStatusLabel1.Text = CO_GPPicture.SizeMode.ToString

        Catch ex As Exception

            Throw

        End Try
    End Sub


    Private Sub CO_btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnSave.Click
        Try

            ' Only closes the form; the image reaches disk only through the picture-to-file
            ' handler.
            Me.Close()

        Catch ex As Exception

            Throw

        End Try
    End Sub

    Private Sub CO_btnPicToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnPicToFile.Click
        Try

            Dim CO_SaveFileDialog1 As New SaveFileDialog()

            CO_SaveFileDialog1.InitialDirectory = System.Environment.ExpandEnvironmentVariables("%USERPROFILE%")

            CO_SaveFileDialog1.Filter = "JPeg (*.Jpg)|*.Jpg|Bitmap (*.Bmp)|*.Bmp|Gif (*.Gif)|*.Gif"
            CO_SaveFileDialog1.FilterIndex = 1
            CO_SaveFileDialog1.RestoreDirectory = True

            Try

                If CO_SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    ' FilterIndex is 1-based and follows the order of the Filter pairs, so 2 means
                    ' Bitmap. The format comes from this index, not from the extension typed in
                    ' the file name.
                    Select Case CO_SaveFileDialog1.FilterIndex

                        Case 1
                            CO_GPPicture.Image.Save(CO_SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)

                        Case 2
                            CO_GPPicture.Image.Save(CO_SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Bmp)

                        Case 3
                            CO_GPPicture.Image.Save(CO_SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Gif)

                    End Select

                End If

            Catch ex As Exception
                ' Errors while saving, including a picture box with no image, are reported here
                ' instead of rethrown, so the form stays open.
                MessageBox.Show("An error occurred while attempting to save the file: " + ex.Message, "Save Exception Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        Catch ex As Exception

            Throw

        End Try

    End Sub


    Private Sub CO_ExpandPic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            CO_GPPicture.Focus()
            ' Starts the status label on the initial SizeMode, before any mode click changes it.
            CO_ToolStripStatusLabel1.Text = CO_GPPicture.SizeMode.ToString

        Catch ex As Exception

            Throw

        End Try
    End Sub

    Private Sub CO_btnRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnRotate.Click

        Dim CO_bmp As Bitmap

        Try

            ' Image is implicitly converted to Bitmap, which Option Explicit alone permits.
            CO_bmp = CO_GPPicture.Image

            If CO_bmp Is Nothing = False Then
                ' Rotates the bitmap in place. Assigning it back makes the picture box lay itself
                ' out again, so four clicks restore the original orientation.
                CO_bmp.RotateFlip(RotateFlipType.Rotate90FlipNone)
                CO_GPPicture.Image = CO_bmp
            End If


        Catch ex As Exception

            Throw

        End Try
    End Sub

End Class
End Namespace
