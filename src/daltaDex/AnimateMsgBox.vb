' Pairs a form size with an advMsgBox animation style, set together by the constructor.
Namespace daltaDex
Friend Class AnimateMsgBox
    Public FormSize As Size
    Public Style As advMsgBox.AnimateStyle

    Sub New(ByVal formSize As Size, ByVal style As advMsgBox.AnimateStyle)
        Me.FormSize = formSize
        Me.Style = style
    End Sub
End Class
End Namespace
