'Stand-in for the ActiveX MSFlexGrid control's type library (MSFlexGridLib): the setting enums that EditGrid uses.
Namespace Global.MSFlexGridLib

    Public Enum ScrollBarsSettings
        flexScrollBarNone = 0
        flexScrollBarHorizontal = 1
        flexScrollBarVertical = 2
        flexScrollBarBoth = 3
    End Enum

    Public Enum HighLightSettings
        flexHighlightNever = 0
        flexHighlightAlways = 1
        flexHighlightWithFocus = 2
    End Enum

    Public Enum SelectionModeSettings
        flexSelectionFree = 0
        flexSelectionByRow = 1
        flexSelectionByColumn = 2
    End Enum

    Public Enum AppearanceSettings
        flexFlat = 0
        flex3D = 1
    End Enum

    Public Enum AllowUserResizeSettings
        flexResizeNone = 0
        flexResizeColumns = 1
        flexResizeRows = 2
        flexResizeBoth = 3
    End Enum

    Public Enum MergeCellsSettings
        flexMergeNever = 0
        flexMergeFree = 1
        flexMergeRestrictRows = 2
        flexMergeRestrictColumns = 3
        flexMergeRestrictAll = 4
    End Enum

End Namespace
