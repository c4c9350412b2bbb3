Namespace App
    ''' <summary>Image positions in ConfigForm's ImageListControlDesk that its trees give their nodes.</summary>
    Friend Enum NodeImages
        _4thLevelMenu = 0
    End Enum
End Namespace
