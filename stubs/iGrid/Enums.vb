' Stand-in for the grid control library (TenTec.Windows.iGridLib): the enumerations the add-in names.
Namespace TenTec.Windows.iGridLib

    Public Enum iGActions
        ClearSelection
        DeselectAllRows
    End Enum

    Public Enum iGAutoWidthColMode
        Header = 0
        Cells = 1
        HeaderAndCells = 2
    End Enum

    Public Enum iGBorderStyle
        None = 0
        Standard = 1
        Flat = 2
        StandardFlatThin = 3
    End Enum

    Public Enum iGCellType
        Text = 0
        Check = 1
    End Enum

    Public Enum iGContentAlignment
        NotSet = 0
        TopLeft = 1
        TopCenter = 2
        TopRight = 4
        MiddleLeft = 16
        MiddleCenter = 32
        MiddleRight = 64
        BottomLeft = 256
        BottomCenter = 512
        BottomRight = 1024
    End Enum

    Public Enum iGControlPaintAppearance
        StyleSystem = 0
        StandardFlatThin = 1
        Raised = 2
        Flat = 3
    End Enum

    <Flags>
    Public Enum iGCustomDrawFlags
        None = 0
        Background = 1
        Foreground = 2
    End Enum

    Public Enum iGGridLinesMode
        None = 0
        Horizontal = 1
        Vertical = 2
        Both = 3
    End Enum

    <Flags>
    Public Enum iGLayoutFlags
        None = 0
        ColOrder = 1
        ColWidth = 2
        ColVisibility = 4
        SortInfo = 32
        GroupInfo = 64
        All = 127
    End Enum

    Public Enum iGMatchRule
        Text = 0
        Value = 1
    End Enum

    Public Enum iGRowSelectionInCellModeTypes
        None = 0
        SingleRow = 1
        MultipleRows = 2
    End Enum

    Public Enum iGRowType
        Normal = 0
        AutoGroupRow = 1
        ManualGroupRow = 2
    End Enum

    Public Enum iGScrollBarVisibility
        OnDemand = 0
        Always = 1
        Hide = 2
    End Enum

    Public Enum iGSearchAsTypeMode
        None = 0
        Seek = 1
        Filter = 2
        FromStart = 3
    End Enum

    Public Enum iGSelectionMode
        None = 0
        One = 1
        MultiExtended = 2
        MultiSimple = 3
    End Enum

    Public Enum iGSortOrder
        Ascending = 0
        Descending = 1
    End Enum

    <Flags>
    Public Enum iGStringFormatFlags
        None = 0
        WordWrap = 1
    End Enum

    <Flags>
    Public Enum iGTreeButtonState
        Hidden = 0
        Visible = 1
        Expanded = 2
    End Enum

    Public Enum iGCellFitContentsInViewport
        None = 0
        Horizontally = 1
        Vertically = 2
        Both = 3
    End Enum

End Namespace
