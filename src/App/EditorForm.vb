Namespace App

    ''' <summary>
    ''' The larger editor a rich-text field of an extension window opens in (EditRichText): the
    ''' caller puts the field's text in RichTextBox1, shows the window modally and takes the text back
    ''' when it closes.
    ''' </summary>
    Friend Class EditorForm
        Inherits Form

        Friend WithEvents RichTextBox1 As RichTextBox

        Public Sub New()
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.ClientSize = New Size(640, 480)
            Me.ShowInTaskbar = False
            Me.MinimizeBox = False
            RichTextBox1 = New RichTextBox With {.Dock = DockStyle.Fill, .AcceptsTab = True}
            Me.Controls.Add(RichTextBox1)
        End Sub
    End Class

End Namespace
