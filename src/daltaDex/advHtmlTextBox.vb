Namespace daltaDex
''' <summary>
''' An editor for formatted text kept as HTML: a tool bar (bold, italic, underline) over a rich
''' text box. BrowserText is the HTML of the text; CleanText empties it.
''' </summary>
Public Class advHtmlTextBox
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly _toolBar As New System.Windows.Forms.ToolStrip()
    Private ReadOnly _editor As New System.Windows.Forms.RichTextBox()

    Public Sub New()
        MyBase.New()
        _editor.Dock = System.Windows.Forms.DockStyle.Fill
        _toolBar.Dock = System.Windows.Forms.DockStyle.Top
        AddStyleButton("B", FontStyle.Bold)
        AddStyleButton("I", FontStyle.Italic)
        AddStyleButton("U", FontStyle.Underline)
        Me.Controls.Add(_editor)
        Me.Controls.Add(_toolBar)
    End Sub

    Private Sub AddStyleButton(ByVal caption As String, ByVal style As FontStyle)
        Dim button As New System.Windows.Forms.ToolStripButton(caption)
        AddHandler button.Click, Sub()
                                     Dim f As Font = If(_editor.SelectionFont, _editor.Font)
                                     _editor.SelectionFont = New Font(f, f.Style Xor style)
                                 End Sub
        _toolBar.Items.Add(button)
    End Sub

    Public Property ToolBarVisible As Boolean
        Get
            Return _toolBar.Visible
        End Get
        Set(ByVal value As Boolean)
            _toolBar.Visible = value
        End Set
    End Property

    Public Overrides Property Text As String
        Get
            Return _editor.Text
        End Get
        Set(ByVal value As String)
            _editor.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The text as HTML: each run of one font style in its tags, special characters escaped,
    ''' line breaks as br; Nothing while the box is empty.
    ''' </summary>
    Public Property BrowserText As String
        Get
            If _editor.TextLength = 0 Then Return Nothing
            Dim sb As New System.Text.StringBuilder()
            Dim current As FontStyle = FontStyle.Regular
            For i As Integer = 0 To _editor.TextLength - 1
                Dim ch As Char = _editor.Text(i)
                _editor.Select(i, 1)
                ' A line break carries no style of its own: it closes the run before it.
                Dim style As FontStyle = If(ch = vbLf OrElse _editor.SelectionFont Is Nothing, FontStyle.Regular, _editor.SelectionFont.Style)
                If style <> current Then
                    sb.Append(CloseTags(current)).Append(OpenTags(style))
                    current = style
                End If
                If ch = vbLf Then
                    sb.Append("<br>")
                Else
                    sb.Append(System.Net.WebUtility.HtmlEncode(ch.ToString()))
                End If
            Next
            sb.Append(CloseTags(current))
            _editor.Select(0, 0)
            Return sb.ToString()
        End Get
        Set(ByVal value As String)
            _editor.Clear()
            If String.IsNullOrEmpty(value) Then Exit Property
            Dim parts() As String = System.Text.RegularExpressions.Regex.Split(value, "(<[^>]+>)")
            Dim style As FontStyle = FontStyle.Regular
            For Each part As String In parts
                Select Case part.ToLowerInvariant()
                    Case "<b>" : style = style Or FontStyle.Bold
                    Case "</b>" : style = style And Not FontStyle.Bold
                    Case "<i>" : style = style Or FontStyle.Italic
                    Case "</i>" : style = style And Not FontStyle.Italic
                    Case "<u>" : style = style Or FontStyle.Underline
                    Case "</u>" : style = style And Not FontStyle.Underline
                    Case "<br>", "<br/>", "<br />", "</p>" : AppendRun(vbLf, style)
                    Case Else
                        If Not part.StartsWith("<") Then AppendRun(System.Net.WebUtility.HtmlDecode(part), style)
                End Select
            Next
        End Set
    End Property

    Private Sub AppendRun(ByVal text As String, ByVal style As FontStyle)
        If text.Length = 0 Then Exit Sub
        _editor.SelectionStart = _editor.TextLength
        _editor.SelectionLength = 0
        _editor.SelectionFont = New Font(_editor.Font, style)
        _editor.AppendText(text)
    End Sub

    Private Shared Function OpenTags(ByVal style As FontStyle) As String
        Return If((style And FontStyle.Bold) <> 0, "<b>", "") & If((style And FontStyle.Italic) <> 0, "<i>", "") & If((style And FontStyle.Underline) <> 0, "<u>", "")
    End Function

    Private Shared Function CloseTags(ByVal style As FontStyle) As String
        Return If((style And FontStyle.Underline) <> 0, "</u>", "") & If((style And FontStyle.Italic) <> 0, "</i>", "") & If((style And FontStyle.Bold) <> 0, "</b>", "")
    End Function

    Public Sub CleanText()
        _editor.Clear()
    End Sub

End Class
End Namespace
