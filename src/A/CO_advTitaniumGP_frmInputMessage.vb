' Shows a message dialog with a header and a body that is either raw RTF or plain text split into
' lines, and turns its three buttons into a DialogResult. Callers set the public fields before the
' form loads. The Load handler reads them once to fill the body, status strip, colour strip and
' button captions. Every button click picks its result from its caption, so the captions chosen at
' load decide what the caller gets back. A non-blank password shows an input box, and leaving that
' box switches the third button against the expected value.
Namespace A
Public Class CO_advTitaniumGP_frmInputMessage
    ''' <summary>
    ''' The body is loaded as RTF when it starts with the RTF prefix, otherwise as plain text. The
    ''' clipboard button also copies it unchanged, so RTF markup is included.
    ''' </summary>
    Public CO_Message As String
    Public CO_Header As String
    Public CO_mImgMessage As String = ""
    ''' <summary>
    ''' Load uses this to choose the button layout and handles values 0 to 5. Any other value leaves
    ''' the designer's captions in place.
    ''' </summary>
    Public CO_mMessageButtonType As Integer = 4

    ''' <summary>
    ''' Load shows the password controls only when this is non-blank after trimming. The Leave
    ''' handler compares the typed text with it exactly, untrimmed.
    ''' </summary>
    Public CO_mPassword As String
    ''' <summary>
    ''' Applied to the colour strip only when it differs from an empty Color.
    ''' </summary>
    Public CO_StatusColor As Color

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    ''' <summary>
    ''' All three buttons share this handler. The result follows the caption, not the button, so in
    ''' layout 5 the third button, captioned "Abort", returns Abort.
    ''' </summary>
    Private Sub CO_btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnYes.Click, CO_btnNo.Click, CO_btnCancel.Click
        Select Case sender.Text
            Case "Cancel"
                DialogResult = Windows.Forms.DialogResult.Cancel
            Case "Cancel"
                DialogResult = Windows.Forms.DialogResult.Cancel
            Case "No"
                DialogResult = Windows.Forms.DialogResult.No
            Case "Retry"
                DialogResult = Windows.Forms.DialogResult.Retry
            Case "OK"
                DialogResult = Windows.Forms.DialogResult.OK
            Case "Yes"
                DialogResult = Windows.Forms.DialogResult.Yes
            Case "Abort"
                DialogResult = Windows.Forms.DialogResult.Abort
        End Select
    End Sub

    Private Sub CO_frmInputMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            CO_lMessage.ReadOnly = False

            ' CO_Message must be set and at least 8 characters long. Otherwise Substring throws,
            ' the Catch shows the error, and the rest of the setup is skipped.
            If CO_Message.Substring(0, 8) = "{\rtf1{\" Then
                CO_lMessage.Rtf = CO_Message
            Else
                Dim lines As Array
                ' A CRLF pair counts as one CR, so it gives no blank line. This then splits on CR
                ' only, and each piece gets its own vbCrLf.
                lines = CO_Message.Replace(vbCrLf, vbCr).Split(Chr(13))
                ' With a non-blank image message the text starts with one empty line. For "A" &
                ' vbCrLf & "B" that gives vbCrLf, then "A" and "B", each followed by vbCrLf.
                If CO_mImgMessage.Trim <> "" Then
                    CO_lMessage.Text = vbCrLf   'implicit picture control
                Else
                    CO_lMessage.Text = ""
                End If
                Dim i As Integer
                For i = 0 To lines.Length - 1
                    ' Each line gets its own CRLF, so the finished text always ends with a line
                    ' break.
                    CO_lMessage.Text = CO_lMessage.Text + lines(i) + vbCrLf
                Next
            End If
            ' Joins the Dynamics GP version, assembly version, intercompany id and user id, then
            ' adds "PowerUser" if that flag is set and " - sa" for a system administrator.
            CO_tsslVersionNo.Text = "Version: " + CO_advTitaniumGP_TitaniumGP.CO_DynamicsGPVersion + " - " + System.Reflection.Assembly.GetExecutingAssembly.GetName().Version.ToString + " - " + Microsoft.Dexterity.Applications.Dynamics.Globals.IntercompanyId.Value.Trim + " - " + Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.Trim + " - " + If(Microsoft.Dexterity.Applications.Dynamics.Globals.PowerUser.Value, "PowerUser", "") + If(CO_advTitaniumGP_TitaniumGP.CO_IsSysAdmin, " - sa", "")

            CO_lHeader.Text = CO_Header.TrimEnd()
            ' Read-only is set again only here, so an exception raised earlier leaves the box
            ' editable.
            CO_lMessage.ReadOnly = True
            If CO_StatusColor <> Nothing Then CO_picLine.BackColor = CO_StatusColor
            CO_btnCopytoClipboard.Image = CO_advTitaniumGP_My_Resources_Resources.AboutBox
            CO_btnCopytoClipboard.ImageAlign = ContentAlignment.MiddleLeft
            CO_btnCopytoClipboard.TextImageRelation = TextImageRelation.ImageBeforeText
            CO_btnCopytoClipboard.TextAlign = ContentAlignment.MiddleLeft
            CO_btnCopytoClipboard.Size = New Size(133, 23)
            CO_btnCopytoClipboard.Anchor = AnchorStyles.Left Or AnchorStyles.Bottom
            ' 4 and 3 give Yes/No plus a third button, 1 gives OK/Cancel, 5 gives OK/Abort, 0
            ' gives OK alone, and 2 gives Retry with No hidden.
            Select Case CO_mMessageButtonType
                Case 4
                    CO_btnYes.Text = "Yes"
                    CO_btnNo.Text = "No" : CO_btnNo.Visible = True : CO_btnCancel.Visible = True
                Case 3
                    CO_btnYes.Text = "Yes"
                    CO_btnNo.Text = "No" : CO_btnNo.Visible = True
                    CO_btnCancel.Text = "Cancel" : CO_btnCancel.Enabled = True
                Case 1 'OKCancel
                    CO_btnYes.Text = "OK"
                    CO_btnNo.Visible = False
                    CO_btnCancel.Text = "Cancel" : CO_btnCancel.Visible = True : CO_btnCancel.Enabled = True
                Case 5
                    CO_btnYes.Text = "OK"
                    CO_btnNo.Visible = False
                    CO_btnCancel.Text = "Abort" : CO_btnCancel.Visible = True
                Case 0
                    CO_btnYes.Text = "OK"
                    CO_btnNo.Visible = False : CO_btnCancel.Text = "" : CO_btnCancel.Visible = False
                Case 2
                    CO_btnYes.Text = "Retry"
                    CO_btnNo.Visible = "False" : CO_btnNo.Visible = False
                    CO_btnCancel.Text = "Cancel"
            End Select
            CO_btnYes.Size = New System.Drawing.Size(84, 23)
            CO_btnNo.Size = New System.Drawing.Size(84, 23)
            CO_btnCancel.Size = New System.Drawing.Size(84, 23)
            ' Turns Nothing into an empty string so the Trim calls below cannot throw.
            If CO_mPassword Is Nothing Then CO_mPassword = ""
            If CO_mPassword.Trim <> "" Then
                CO_Label1.Visible = True
                CO_lblOverMsg.Visible = True
                CO_txtPassword.Visible = True : CO_txtPassword.Enabled = True
            End If
            If CO_mPassword.Trim <> "" And CO_mMessageButtonType = 4 Then
                CO_Label1.Visible = True
                CO_lblOverMsg.Visible = True
                CO_txtPassword.Visible = True : CO_txtPassword.Enabled = True
            End If
            ' The box is emptied on every load, so the user must always type the password.
            CO_txtPassword.Text = ""
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub CO_LinkVelveTia_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles CO_LinkVelveTia.LinkClicked
        ' The URL comes from the clicked link's LinkData. If none is set, nothing is opened.
        Dim url As String = CStr(e.Link.LinkData)
        If url IsNot Nothing Then
            System.Diagnostics.Process.Start(url)
        End If
    End Sub

    Private Sub CO_txtPassword_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_txtPassword.Leave
        ' Runs only when focus leaves the box. An exact match with the expected password disables
        ' the third button, and any other text enables it.
        If CO_txtPassword.Text <> CO_mPassword Then CO_btnCancel.Enabled = True Else CO_btnCancel.Enabled = False
    End Sub

    Private Sub CO_btnCopytoClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnCopytoClipboard.Click
        Clipboard.SetData(DataFormats.Text, CO_Header + "  " + CO_Message)
    End Sub

    Private Sub CO_frmInputMessage_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Re-centres the button panel on each resize. The division gives a Double, which is
        ' rounded to Integer for Left.
        CO_pnlButtons.Left = (Me.Width - CO_pnlButtons.Width) / 2
    End Sub
End Class
End Namespace
