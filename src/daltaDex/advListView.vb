Namespace daltaDex
''' <summary>
''' A ListView of files: FileIcons is the image list that holds each file's icon, shown as its
''' large and small image.
''' </summary>
Public Class advListView
    Inherits System.Windows.Forms.ListView

    Private ReadOnly _fileIcons As New System.Windows.Forms.ImageList()

    Public Sub New()
        MyBase.New()
        _fileIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.LargeImageList = _fileIcons
        Me.SmallImageList = _fileIcons
    End Sub

    Public ReadOnly Property FileIcons As System.Windows.Forms.ImageList
        Get
            Return _fileIcons
        End Get
    End Property

End Class
End Namespace
