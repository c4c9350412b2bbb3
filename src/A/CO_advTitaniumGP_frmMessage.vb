' A message dialog that shows the caller's text when the form loads and lets the user dismiss it
' or copy it. Load reads the public fields, so they must be set before the form is first loaded.
' Load shows the message as rich text or as split plain lines, fills the status strip with version
' and user details, picks a green or red icon from the status colour, and logs red messages. OK
' and Cancel clear the labels and hide the form, while Escape closes it.
Imports System.ServiceModel
Imports System.Reflection
Imports System.ComponentModel
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_frmMessage

    ''' <summary>
    ''' Must not be Nothing when Load runs, because Load calls Length on it.
    ''' </summary>
    Public CO_Message As String
    Public CO_Header As String
    ''' <summary>
    ''' Any non-blank value only makes Load start the plain text with an extra line break.
    ''' </summary>
    Public CO_mImgMessage As String = ""
    ''' <summary>
    ''' Nothing (Color.Empty) keeps the default line and image. Any other colour shows the green
    ''' icon, except exactly Color.Red, which shows the red icon and triggers logging.
    ''' </summary>
    Public CO_StatusColor As Color

    Public Sub New()
        CO_InitializeComponent()
    End Sub

#Region " Done in Dexterity "

#Region " Events "

    Private Sub CO_btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnOK.Click
        Try
            'do what you need to do OK'ing the screen here
            CO_lMessage.Text = ""
            CO_lHeader.Text = ""
            ' Hiding rather than closing keeps this form instance alive, so Load does not run
            ' again if it is shown again.
            Me.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CO_btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnCancel.Click
        Try
            'do what you need to do with Cancel
            CO_lMessage.Text = ""
            CO_lHeader.Text = ""
            Me.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CO_btnCopytoClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnCopytoClipboard.Click
        'copy current message text to clipboard
        System.Windows.Forms.Clipboard.SetData(System.Windows.Forms.DataFormats.Text, CO_Header & vbTab & CO_Message)
    End Sub

    Private Sub CO_frmMessage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub CO_frmMessage_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Turns any minimize or maximize back into the normal window state.
        If Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Maximized Then Me.WindowState = FormWindowState.Normal
    End Sub


    Private Sub CO_frmMessage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim CO_strArr As Array
            Dim CO_i As Integer
            ' Editing is allowed only while the box is filled, and is turned off again after the
            ' header is set.
            CO_lMessage.ReadOnly = False
            ' An empty message becomes CRLF, which splits into two empty strings, so the box shows
            ' two bare line breaks.
            If CO_Message.Length < 1 Then CO_Message = ChrW(13) & ChrW(10)
            If CO_Message.StartsWith("{\rtf1\ansi") Then
                CO_lMessage.Rtf = CO_Message
            Else
                ' CRLF is first reduced to LF so each line splits once. For example, "a" CRLF "b"
                ' gives {"a","b"}, which is shown as "a" CR "b" CR.
                CO_strArr = CO_Message.Replace(ChrW(13) & ChrW(10), ChrW(10)).Split(ChrW(10))
                If CO_mImgMessage.Trim <> "" Then
                    CO_lMessage.Text = ChrW(13) & ChrW(10)
                Else
                    CO_lMessage.Text = ""
                End If

                For CO_i = 0 To CO_strArr.Length - 1
                    CO_lMessage.Text += CO_strArr(CO_i) & ChrW(13)
                Next
            End If

            CO_tsslVersionNo.Text = "Version " & CO_advTitaniumGP_TitaniumGP.CO_DynamicsGPVersion & _
                " Build " & Assembly.GetExecutingAssembly().GetName().Version.ToString() & _
                " Intercompany ID:" & Dynamics.Globals.IntercompanyId.Value.Trim & " UserId: " & Dynamics.Globals.UserId.Value.Trim & _
                " " & If(Dynamics.Globals.PowerUser.Value, "Power User", "") & _
                If(CO_advTitaniumGP_TitaniumGP.CO_IsSysAdmin, "System Administrator", "")

            ' Removes trailing null characters so they do not show in the header.
            CO_lHeader.Text = CO_Header.TrimEnd(ChrW(0))
            CO_lMessage.ReadOnly = True

            If CO_StatusColor <> Nothing Then
                CO_picLine.BackColor = CO_StatusColor
                CO_PictureBox1.Image = CO_advTitaniumGP_My_Resources_Resources.Green_64
                If CO_StatusColor = Color.Red Then
                    CO_PictureBox1.Image = CO_advTitaniumGP_My_Resources_Resources.Red_64
                End If
            End If
            CO_btnCopytoClipboard.ImageAlign = ContentAlignment.MiddleLeft
            CO_btnCopytoClipboard.TextAlign = ContentAlignment.MiddleRight
            CO_btnCopytoClipboard.Size = New System.Drawing.Size(249, 32)
            CO_btnCopytoClipboard.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
            ' Only red messages are logged, with the header and the full unformatted message.
            If CO_StatusColor = Color.Red Then
                ' log errors
                CO_advTitaniumGP_TitaniumGP.CO_advLogging("Message", CO_Header, "", CO_Message)

            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub CO_LinkVelveTia_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles CO_LinkVelveTia.LinkClicked
        Try
            ' A link with no data gives Nothing and is skipped; otherwise the target is opened by
            ' the system's default handler.
            Dim CO_Target As String = CStr(e.Link.LinkData)
            If CO_Target IsNot Nothing Then
                System.Diagnostics.Process.Start(CO_Target)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Escape on a focused button closes the form, the same as the form-level handler.
    ''' </summary>
    Private Sub CO_btnOK_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CO_btnOK.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub CO_btnCancel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CO_btnCancel.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

#End Region

#End Region

End Class
End Namespace
