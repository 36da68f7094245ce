' Replaces the enums of the outside chart library Super2d3dGraphLibrary. Only the members that the
' program's designers and code name are here; the designers spell some ideas two ways, so both
' spellings exist (VB ignores case, so AUTOMATIC/Automatic or LEFT/Left are one member).
Namespace Super2d3dGraphLibrary

    Public Enum STYLE2D3D
        STYLE_2DFLAT_XYZ = 1      ' points at (x, y)
        STYLE_2DAXISVALUES = 2    ' gauge showing the first value
        STYLE_2DBARS = 104        ' one bar per value (GraphMeasurements designer: CType(104, STYLE2D3D))
        SURFACE = 123             ' 3-D surface (ShowSimulations designer: CType(123, STYLE2D3D))
    End Enum

    Public Enum SCALEMODE
        AUTOMATIC
        SCALECALCULATE
        SCALEFIXED
        FIXED
        CUSTOM_RANGE
        DATETIME
    End Enum

    Public Enum SURFACE_GRADIENT_TYPE
        SOLID_COLOR
        RADIAL
        ROW
    End Enum

    Public Enum STYLEBACKGROUND
        BACKGROUND_NONE
        BACKGROUND_NONE_SKY_BLUE
        BITMAP_BOTTOM_LEFT
        GRADIENT
    End Enum

    Public Enum STYLEPOINT
        POINT_SQUARE
        CIRCLE
        RHUMBUSEMPTY
    End Enum

    Public Enum STYLECAPTION
        CAPTION_VALUE
        VALUES = CAPTION_VALUE
        ABSOLUTE
    End Enum

    Public Enum STYLECAPTIONLOCATION
        LOCATION_INSIDECENTER
        ABOVE
        TOP = ABOVE
    End Enum

    Public Enum STYLEWALLS
        WALL_NONE
        NONE = WALL_NONE
        RECTANGLE
    End Enum

    Public Enum STYLEWALLBACKGROUND
        WALLSBACK_NONE
        NONE = WALLSBACK_NONE
        WALLSBACK_WHITE
        RECTANGLE
    End Enum

    Public Enum STYLEYAXISLOCATION
        YAXIS_NORMAL
        LEFT = YAXIS_NORMAL
    End Enum

    Public Enum STYLEALIGNMENT
        ALIGN_CENTER
        FAR
        NEAR
    End Enum

    Public Enum LANGUAGE
        LANGUAGE_ENGLISH
        ENGLISH = LANGUAGE_ENGLISH
        [DEFAULT] = LANGUAGE_ENGLISH
    End Enum

    Public Enum CALCULATION
        CALC_NONE
        NONE = CALC_NONE
        ABSOLUTE_VALUES
    End Enum

    Public Enum DATASOURCE_SCHEME
        DATASOURCE_COLUMNS
        SERIES
        SERIESCOMPACT
    End Enum

End Namespace
