Namespace daltaDex
''' <summary>
''' A RichTextBox for an extension window's comments field. Format names how the field's text is
''' stored: "RTF" keeps the rich text, anything else the plain text.
''' </summary>
Public Class advRichTextBox
    Inherits System.Windows.Forms.RichTextBox

    Public Property Format As String = ""

End Class
End Namespace
