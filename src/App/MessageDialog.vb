' A modal message box whose buttons, labels and optional password gate are configured from public
' fields before it is shown. The Load handler fills the message box and version strip, relabels
' and repositions the three buttons according to ButtonMode, and shows the password panel only for
' mode 5 with a non-blank Password. Every button shares one click handler that turns the button's
' caption into the DialogResult. So any caption set in Load must match one of the handler's cases,
' or that button closes nothing.
Namespace App
Friend Class MessageDialog
    Public MessageContent As String
    Public HeaderText As String
    Public ExtraNote As String = ""
    Public ButtonMode As Integer = 0
    Public Password As String
    Public AccentColor As Color
    Public CopyHeading As String = ""
    Public CopyFooter As String = ""
    Public OverMessage As String = ""
    Friend _isCancelRequested As Boolean = False
    Friend _isFormReady As Boolean = False


    ''' <summary>
    ''' The caption, not the control, picks the result. In mode 5, btnCancel reads "Retry" and only
    ''' sets Retry once the typed text equals Password exactly. A caption outside the listed cases,
    ''' such as the blank btnCancel in mode 0, leaves DialogResult unset.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click,
        btnNo.Click,
        btnCancel.Click
        If sender.Text <> "Retry" OrElse txtPassword.Text = Password Then
            Select Case sender.Text
                Case "Cancel"
                    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Case "Ignore"
                    Me.DialogResult = System.Windows.Forms.DialogResult.Ignore
                Case "No"
                    Me.DialogResult = System.Windows.Forms.DialogResult.No
                Case "Abort"
                    Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                Case "OK"
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Case "Yes"
                    Me.DialogResult = System.Windows.Forms.DialogResult.Yes
                Case "Retry"
                    Me.DialogResult = System.Windows.Forms.DialogResult.Retry
            End Select
        End If
    End Sub


    Private Sub MessageDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The box is unlocked while text is written and locked again once the header is set.
            ' An exception before that point skips the re-lock along with all later setup.
            lMessage.ReadOnly = False
            lblOverMsg.Text = OverMessage

            ' Text that starts with an RTF header is loaded as rich text. Anything else is split
            ' on CRLF and rebuilt with a CRLF after each piece, so "A" & vbCrLf & "B" becomes "A",
            ' CRLF, "B", CRLF. A non-blank ExtraNote only adds a leading blank line; its own text
            ' is not shown here.
            If MessageContent.StartsWith("{\rtf", StringComparison.Ordinal) Then
                lMessage.Rtf = MessageContent
            Else
                Dim lines As Array = MessageContent.Split(New String() {vbCrLf}, StringSplitOptions.None)
                If ExtraNote.Trim <> "" Then
                    lMessage.Text = vbCrLf
                Else
                    lMessage.Text = ""
                End If
                For x As Integer = 0 To lines.Length - 1
                    lMessage.Text = lMessage.Text + lines(x) + vbCrLf
                Next
            End If

            tsslVersionNo.Text = "Build No. " & DictionaryAddIn.ProductName & " " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & " Dvx:" &
                  DictionaryAddIn.DatabaseName.Trim & " Co:" & DictionaryAddIn.ClientName & " -" & If(DictionaryAddIn.IsDebugMode, " - Unicode Server", "") & If(DictionaryAddIn.IsAdminBypass, " Native Mode", "")

            lHeader.Text = HeaderText.TrimEnd

            lMessage.ReadOnly = True

            ' An unassigned Color compares equal to Nothing, so the accent line keeps its designer
            ' color unless a color was given.
            If AccentColor <> Nothing Then
                picLine.BackColor = AccentColor
            End If

            btnCopytoClipboard.Image = ImageResources.AboutBox
            btnCopytoClipboard.ImageAlign = ContentAlignment.TopCenter
            btnCopytoClipboard.TextImageRelation = TextImageRelation.ImageAboveText
            btnCopytoClipboard.TextAlign = ContentAlignment.BottomCenter
            btnCopytoClipboard.Size = New System.Drawing.Size(31, 38)
            btnCopytoClipboard.Anchor = (AnchorStyles.Left Or AnchorStyles.Bottom)
            btnCancel.Image = ImageResources.BTNThunder

            ' ButtonMode values set captions: 4 is Yes/No, 3 is Yes/No/Cancel, 1 is OK/Cancel, 2
            ' is Abort/No/Ignore and 5 is Cancel/Retry. Mode 0 depends on the accent: red shows
            ' only Cancel, anything else shows only OK. Values not listed keep the designer
            ' captions.
            Select Case ButtonMode
                Case 4
                    btnYes.Text = "Yes"
                    btnNo.Text = "No"
                    btnNo.Visible = True
                    btnCancel.Visible = False
                Case 3
                    btnYes.Text = "Yes"
                    btnNo.Text = "No"
                    btnNo.Visible = True
                    btnCancel.Text = "Cancel"
                    btnCancel.Enabled = True
                Case 1
                    btnYes.Text = "OK"
                    btnNo.Visible = False
                    btnCancel.Text = "Cancel"
                    btnCancel.Visible = True
                    btnCancel.Enabled = True
                Case 0
                    If AccentColor = Color.Red Then
                        btnYes.Visible = False
                        btnNo.Visible = False
                        btnCancel.Text = "Cancel"
                        btnCancel.Visible = True
                        btnCancel.Enabled = True
                        btnCancel.Image = ImageResources.BTNCancel
                    Else
                        btnYes.Text = "OK"
                        btnNo.Visible = False
                        btnCancel.Text = ""
                        btnCancel.Visible = False
                    End If
                Case 5
                    btnYes.Visible = False
                    btnNo.Text = "Cancel"
                    btnNo.Visible = True
                    btnCancel.Text = "Retry"
                    btnCancel.Visible = True
                    ' Mode 5 uses btnNo as the plain Cancel and btnCancel as Retry, and puts the
                    ' focus in the password box.
                    txtPassword.Select()
                Case 2
                    btnYes.Text = "Abort"
                    btnNo.Visible = "True"
                    btnNo.Visible = True
                    btnCancel.Text = "Ignore"
            End Select

            ' Layout follows which buttons ended up visible, not the mode itself. Mode 4 (Yes and
            ' No) lands at 180 and 290, while a red mode 0 centres the lone Cancel at 238. A
            ' combination with no matching block keeps the designer positions.
            If btnYes.Visible = True And btnNo.Visible = False And btnCancel.Visible = False Then
                btnYes.Location = New Point(238, 239)
            End If

            If btnYes.Visible = True And btnNo.Visible = True And btnCancel.Visible = False Then
                btnYes.Location = New Point(180, 239)
                btnNo.Location = New Point(290, 239)
            End If

            If btnYes.Visible = False And btnNo.Visible = False And btnCancel.Visible = True Then
                btnCancel.Location = New Point(238, 239)
            End If

            ' Only mode 5 yields this combination: Retry sits at 228, Cancel at 355, and both are
            ' enlarged.
            If btnYes.Visible = False And btnNo.Visible = True And btnCancel.Visible = True Then
                btnNo.Location = New Point(355, 239)
                btnCancel.Location = New Point(228, 239)
                btnNo.Size = New Point(115, 61)
                btnCancel.Size = New Point(115, 61)
            End If

            'This is the code for password
            If Password Is Nothing Then
                Password = ""
            End If
            If Password.Trim = "" Then
                Panel1.Visible = False
                Label1.Visible = False
                txtPassword.Visible = False
                txtPassword.Enabled = False
            End If
            ' Only mode 5 with a real password shows the entry panel. Other modes with a password
            ' leave the panel as the designer set it.
            If Password.Trim <> "" And ButtonMode = 5 Then
                Panel1.Visible = True
                Label1.Visible = True
                txtPassword.Visible = True
                txtPassword.Enabled = True
            End If
            ' The box is emptied so the user must type the password.
            txtPassword.Text = ""
        Catch ex As Exception
            ' Any setup failure is reported in a box captioned "Investigate" and the dialog still
            ' opens, partly configured.
            MessageBox.Show(ex.Message, "Investigate")
        End Try
    End Sub

    Private Sub LinkVelveTia_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkVelveTia.LinkClicked
        ' The link's LinkData is passed to Process.Start as given. A link with no LinkData does
        ' nothing.
        Dim target As String = CStr(e.Link.LinkData)
        If target IsNot Nothing Then
            Dim start As Process = Process.Start(target)
        End If
    End Sub

    Private Sub txtPassword_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.Leave
        ' Once the typed text matches, focus moves to the Retry button so Enter can confirm.
        If txtPassword.Text = Password Then
            btnCancel.Select()
        End If
    End Sub

    Private Sub btnCopytoClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopytoClipboard.Click
        Try
            Dim copiedText As String = MessageContent
            ' Headers containing "Investigate" get the header and CopyHeading placed before the
            ' message in the copied text.
            If HeaderText.Contains("Investigate") Then
                copiedText = HeaderText & vbCrLf & CopyHeading & ": " & MessageContent
            End If

            ' The copied text is the message followed by a diagnostic block drawn from
            ' DictionaryAddIn, the current user, the assembly version and the current date and
            ' time.
            Clipboard.SetData(DataFormats.Text, copiedText & vbCrLf & vbCrLf & "Thunder Message" & vbCrLf & vbCrLf &
        " App No: " & DictionaryAddIn.ClientName & "(" & DictionaryAddIn.ClientName.ToString.Trim & ") " & vbCrLf &
        " Action Group No: " & DictionaryAddIn.DatabaseName & vbCrLf &
        " Alert No: " & DictionaryAddIn.CompanyName & vbCrLf &
        " Date: " & DictionaryAddIn.UserDate.ToShortDateString.Trim & vbCrLf &
        " User: " & My.User.Name.Trim & vbCrLf &
        " Action By: " & DictionaryAddIn.ServerName & vbCrLf &
        " Step No: " & DictionaryAddIn.StepNumber & vbCrLf &
        " ActionTitle: " & DictionaryAddIn.ProductName & vbCrLf &
        " Version: " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString.Trim & vbCrLf &
        " ActionDesc: " & CopyFooter & vbCrLf &
        " Note: " & Now.ToShortDateString & " : " & Now.ToShortTimeString)

        Catch ex As Exception
            MessageBox.Show("Unable to copy text to clipboard." & vbCrLf &
                    ex.Message, "Information")
        End Try
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
    End Sub

    Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        ' The Retry button is enabled when the box already has text or the key is printable and
        ' not whitespace. Nothing here disables it again.
        If txtPassword.Text.Trim <> "" OrElse Not (Char.IsWhiteSpace(e.KeyChar) OrElse Char.IsControl(e.KeyChar)) Then
            btnCancel.Enabled = True
        End If
    End Sub

End Class
End Namespace
