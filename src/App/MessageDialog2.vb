' Shows a message dialog whose caller fills the public fields before display; the Load handler
' turns them into the message body, the header, a status line and a severity icon. OK, Cancel and
' the icon hide the form after clearing its texts, while Escape on any focused control closes it.
Namespace App
Partial Class MessageDialog2
    Public MessageText As String
    ''' <summary>
    ''' Trailing whitespace is trimmed when this is shown as the header; it also leads the clipboard
    ''' text.
    ''' </summary>
    Public Summary As String
    Public Details As String = ""
    ''' <summary>
    ''' Left unset, this stays the default Color, which Load treats as "no severity".
    ''' </summary>
    Public SeverityColor As Color
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Clears both texts and hides the form rather than closing it.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        lMessage.Text = ""
        lHeader.Text = ""
        Me.Visible = False
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        lMessage.Text = ""
        lHeader.Text = ""
        Me.Visible = False
    End Sub

    Private Sub btnCopytoClipboard_Click(sender As Object, e As EventArgs) Handles btnCopytoClipboard.Click
        ' Copies the summary, a stored separator string and the message text; Details is not
        ' included.
        Clipboard.SetData(DataFormats.Text, Summary & StringTable.ReadString(87886) & MessageText)
    End Sub

    Private Sub MessageDialog2_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub MessageDialog2_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Snaps straight back to Normal, so the dialog can be neither maximized nor minimized.
        If WindowState = FormWindowState.Maximized Or WindowState = FormWindowState.Minimized Then
            WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub MessageDialog2_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Any exception here is swallowed, which can leave the dialog only partly filled.
        Try
            lMessage.ReadOnly = False
            ' Missing or very short text is replaced by a stored default, so Substring(0, 5) below
            ' has input to read.
            If MessageText Is Nothing OrElse MessageText.Length < 6 Then
                MessageText = StringTable.ReadString(4066516)
            End If
            ' When the first five characters match a stored marker, the text is loaded as RTF
            ' as-is.
            If MessageText.Substring(0, 5) = StringTable.ReadString(823009) Then
                lMessage.Rtf = MessageText
            Else
                ' Splits on whole CRLF pairs, so no LF is left at the start of the following line.
                Dim lines As Array = MessageText.Split(New String() {vbCrLf}, StringSplitOptions.None)
                ' When Details has content, the body begins with one extra separator.
                If Details.Trim() <> "" Then
                    lMessage.Text = StringTable.ReadString(16995)
                Else
                    lMessage.Text = ""
                End If
                ' Each line is followed by the separator, e.g. "a" CRLF "b" becomes "a" + sep +
                ' "b" + sep.
                For i As Integer = 0 To lines.Length - 1
                    lMessage.Text = lMessage.Text + lines(i) + StringTable.ReadString(16995)
                Next
            End If
            ' Status line: product name, assembly version, database name (Nothing shown as empty),
            ' client name, current date and time, then markers only when debug mode or admin
            ' bypass is on.
            tsslVersionNo.Text = StringTable.ReadString(4066529) & DictionaryAddIn.ProductName & StringTable.ReadString(4066538) & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & StringTable.ReadString(3825183) & If(DictionaryAddIn.DatabaseName, "").Trim() & StringTable.ReadString(12134) & DictionaryAddIn.ClientName & StringTable.ReadString(4066565) & Now.ToShortDateString() & StringTable.ReadString(108849) & Now.ToLongTimeString() & StringTable.ReadString(4066578) & If(DictionaryAddIn.IsDebugMode, StringTable.ReadString(4022566), "") & If(DictionaryAddIn.IsAdminBypass, StringTable.ReadString(4022569), "")
            lHeader.Text = If(Summary, "").TrimEnd()
            ' Editing was allowed only while the body was filled.
            lMessage.ReadOnly = True
            ' Only a set color changes the line and icon; green is the default, red and gold
            ' override it, and any other color keeps green.
            If Not (SeverityColor = Nothing) Then
                picLine.BackColor = SeverityColor
                PictureBox1.Image = ImageResources.Green_64
                If SeverityColor = Color.Red Then
                    PictureBox1.Image = ImageResources.Red_64
                End If
                If SeverityColor = Color.Gold Then
                    PictureBox1.Image = ImageResources.warning_yellow
                End If
            End If
            btnCopytoClipboard.ImageAlign = ContentAlignment.TopCenter
            btnCopytoClipboard.TextAlign = ContentAlignment.BottomCenter
            btnCopytoClipboard.Size = New Size(31, 38)
            btnCopytoClipboard.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
            ' Red messages are also written to the session log.
            If SeverityColor = Color.Red Then
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(4066589), Summary, "", MessageText)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkVelveTia_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkVelveTia.LinkClicked
        Try
            ' The link's data is opened as a process target; failures are ignored.
            Dim target As String = CStr(e.Link.LinkData)
            If target IsNot Nothing Then
                Dim proc As Process = Process.Start(target)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Per-control Escape handlers make Escape close the dialog whichever of these controls has
    ''' focus.
    ''' </summary>
    Private Sub btnOK_KeyDown(sender As Object, e As KeyEventArgs) Handles btnOK.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub btnCancel_KeyDown(sender As Object, e As KeyEventArgs) Handles btnCancel.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        lMessage.Text = ""
        lHeader.Text = ""
        Me.Visible = False
    End Sub

    Private Sub lMessage_KeyDown(sender As Object, e As KeyEventArgs) Handles lMessage.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub lHeader_Click(sender As Object, e As EventArgs) Handles lHeader.Click
    End Sub

    Private Sub lHeader_KeyDown(sender As Object, e As KeyEventArgs) Handles lHeader.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

End Class
End Namespace
