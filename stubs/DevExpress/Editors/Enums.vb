' Stand-in for the enums of DevExpress.XtraEditors and DevExpress.XtraEditors.Mask (DevExpress WinForms),
' with the mask settings of a text editor.

Namespace DevExpress.XtraEditors

    Public Enum ImageLocation
        [Default]
        TopCenter
        TopLeft
        TopRight
        MiddleCenter
        MiddleLeft
        MiddleRight
        BottomCenter
        BottomLeft
        BottomRight
        BeforeText
        AfterText
        AboveText
        BelowText
    End Enum

    Public Enum ImageAlignToText
        None
        LeftTop
        LeftCenter
        LeftBottom
        RightTop
        RightCenter
        RightBottom
        TopLeft
        TopCenter
        TopRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Enum LabelLineOrientation
        [Default]
        Horizontal
        Vertical
    End Enum

    Public Enum LineLocation
        [Default]
        Left
        Right
        Top
        Bottom
        Center
    End Enum

    Public Enum PopupFilterMode
        [Default]
        StartsWith
        Contains
    End Enum

    Public Enum HighlightStyle
        [Default]
        Standard
        Skinned
    End Enum

    Public Enum SplitFixedPanel
        None
        Panel1
        Panel2
    End Enum

    Public Enum SplitCollapsePanel
        None
        Panel1
        Panel2
    End Enum

End Namespace

Namespace DevExpress.XtraEditors.Mask

    Public Enum MaskType
        None
        DateTime
        DateTimeAdvancingCaret
        Numeric
        RegEx
        Regular
        Simple
        Custom
    End Enum

    Public Enum AutoCompleteType
        [Default]
        None
        Strong
        Optimistic
    End Enum

    ''' <summary>The input mask of a text editor, kept as a setting; a date mask is the format of the date shown.</summary>
    Partial Public Class MaskProperties
        ''' <summary>
        ''' Only five mask settings are kept here; the DevExpress MaskProperties also has others,
        ''' such as PlaceHolder, SaveLiteral, ShowPlaceHolders and IgnoreMaskBlank.
        ''' </summary>
        Public Property MaskType As MaskType = MaskType.None
        Public Property EditMask As String = ""
        Public Property AutoComplete As AutoCompleteType = AutoCompleteType.Default
        Public Property BeepOnError As Boolean
        Public Property UseMaskAsDisplayFormat As Boolean
    End Class

End Namespace
