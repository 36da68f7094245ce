' Replaces the Super2d3dGraph control of the outside chart library Super2d3dGraphLibrary: a WinForms
' control that draws with GDI+ what its callers hand it (gauge, two-axis points, one bar per value,
' 3-D surface). Properties the program's designers only set once are kept as plain values.
Namespace Super2d3dGraphLibrary

    Partial Public Class Super2d3dGraph
        Inherits Control

        Private _image As Bitmap
        Private spots As New List(Of KeyValuePair(Of RectangleF, String))   ' hot spots of the last screen drawing
        Private hotIndex As Integer = -1
        Private tip As New ToolTip

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

#Region "Properties used in drawing"
        Public Property Style As STYLE2D3D = STYLE2D3D.STYLE_2DBARS
        Public Property Series As SeriesFactory
        Public Property SeriesColor As Color()
        Public Property LicenseeIdentifier As String = ""                   ' kept, checks nothing
        Public Property Title As String = ""
        Public Property TitleColor As Color = Color.Black
        Public Property TitleFont As Font = New Font("Arial", 14.0!, FontStyle.Bold)
        Public Property BackStyle As STYLEBACKGROUND = STYLEBACKGROUND.BACKGROUND_NONE
        Public Property BorderStyle As System.Windows.Forms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Public Property BorderColor As Color = Color.Black
        Public Property MarginLeft As Integer = 10
        Public Property MarginRight As Integer = 10
        Public Property MarginTop As Integer = 10
        Public Property MarginBottom As Integer = 10
        Public Property Resolution As Integer = 72                          ' above 96 dpi, Image is drawn larger
        Public Property XAxisTitle As String = ""
        Public Property YAxisTitle As String = ""
        Public Property ZAxisTitle As String = ""
        Public Property XAxisNumericFormat As String = "N"
        Public Property YAxisNumericFormat As String = "N"
        Public Property ZAxisNumericFormat As String = "N"
        Public Property XAxisScaleMode As SCALEMODE = SCALEMODE.AUTOMATIC
        Public Property YAxisScaleMode As SCALEMODE = SCALEMODE.AUTOMATIC
        Public Property ZAxisScaleMode As SCALEMODE = SCALEMODE.AUTOMATIC
        Public Property XAxisScaleMinimum As Single
        Public Property XAxisScaleMaximum As Single
        Public Property YAxisScaleMinimum As Single
        Public Property YAxisScaleMaximum As Single
        Public Property ZAxisScaleMinimum As Single
        Public Property ZAxisScaleMaximum As Single
        Public Property XAxisDividersCount As Long
        Public Property YAxisDividersCount As Long
        Public Property ZAxisDividersCount As Long
        Public Property XAxisColor As Color = Color.Black
        Public Property YAxisColor As Color = Color.Black
        Public Property ZAxisColor As Color = Color.Black
        Public Property XAxisTitleFont As Font = New Font("Arial", 11.0!, FontStyle.Bold)
        Public Property YAxisTitleFont As Font = New Font("Arial", 11.0!, FontStyle.Bold)
        Public Property ZAxisTitleFont As Font = New Font("Arial", 11.0!, FontStyle.Bold)
        Public Property XAxisValuesFont As Font = New Font("Arial", 11.0!)
        Public Property YAxisValuesFont As Font = New Font("Arial", 11.0!)
        Public Property ZAxisValuesFont As Font = New Font("Arial", 11.0!)
        Public Property ShowXAxis As Boolean = True
        Public Property ShowYAxis As Boolean = True
        Public Property XAxisAngle As Single = 0.314!                       ' surface: X axis drops by this angle (rad)
        Public Property YAxisAngle As Single = 0.628!                       ' surface: Z axis rises by this angle (rad)
        Public Property ShowValues As Boolean = True
        Public Property ValuesFormat As String = "N"
        Public Property ValuesFont As Font = New Font("Arial", 11.0!)
        Public Property ValuesColor As Color = Color.Black
        Public Property SeriesGap As Single = 0.25!
        Public Property PointSize As Integer = 8
        Public Property PointStyle As STYLEPOINT = STYLEPOINT.POINT_SQUARE
        Public Property HotSpotTooltips As ArrayList()                      ' surface: (X step)(Z step) texts
        Public Property HotSpotOutlineEnabled As Boolean = True
        Public Property HotSpotColor As Color = Color.Navy
        Public Property HotSpotsHitTestPrecision As Integer = 10
        Public Property GaugeNeedleStyle As Pen()
        Public Property GaugeBorderStyle As Pen()
        Public Property GaugeCentralCircleBorderStyle As Pen()
        Public Property GaugeBigTickStyle As Pen()
        Public Property GaugeSmallTickStyle As Pen()
        Public Property GaugeBackStyle As Brush()
        Public Property GaugeCentralCircleBackStyle As Brush()
        Public Property GaugeCentralCircleRadius As Single()                ' fraction of the dial radius
        Public Property GaugeMarginFactor As Single = 0.05!
#End Region

#Region "Properties the designers set once (kept, not used)"
        Public Property AutoRefresh As Boolean
        Public Property BuiltinDialogAllowed As Boolean
        Public Property CastShadows As Boolean
        Public Property CompositeMode As Boolean
        Public Property HotSpotsEnabled As Boolean = True
        Public Property HotSpotShowCross As Boolean
        Public Property MarkHighest As Boolean
        Public Property MarkLowest As Boolean
        Public Property ShadowColored As Boolean
        Public Property ShadowSmooth As Boolean
        Public Property ShowDataTable As Boolean
        Public Property ShowDividersX As Boolean
        Public Property ShowDividersZ As Boolean
        Public Property ShowFrontLayer As Boolean
        Public Property ShowItemsLegend As Boolean
        Public Property ShowLegend As Boolean
        Public Property ShowLegendInDataTable As Boolean
        Public Property ShowPoints As Boolean = True
        Public Property ShowSolidColors As Boolean
        Public Property ShowSurface As Boolean = True
        Public Property ShowZAxis As Boolean = True
        Public Property SurfaceWireOnly As Boolean
        Public Property XAxisLabelsRotated As Boolean
        Public Property XAxisLabelsRotated90 As Boolean
        Public Property YAxisLabelsRotated As Boolean
        Public Property YAxisShowDividers As Boolean
        Public Property ZAxisLabelsRotated As Boolean
        Public Property ZAxisShowDividers As Boolean
        Public Property BubbleMaxRadius As Integer
        Public Property DataTableLastIndex As Integer
        Public Property DataTableStartIndex As Integer
        Public Property Depth As Integer
        Public Property HoleSize As Integer
        Public Property ShadowOffset As Integer
        Public Property SurfaceBrushMaxBrightness As Integer
        Public Property SurfaceBrushMinBrightness As Integer
        Public Property XAxisHeight As Integer
        Public Property XAxisTickLength As Integer
        Public Property YAxisLeftWidth As Integer
        Public Property YAxisRightWidth As Integer
        Public Property YAxisTickLength As Integer
        Public Property ZAxisTickLength As Integer
        Public Property SlantX As Single
        Public Property SlantY As Single
        Public Property Thickness As Single
        Public Property ZAxisAngle As Single
        Public Property ShowValuesMin As Double
        Public Property ShowValuesMax As Double
        Public Property GridBackgroundImageTransparency As Byte
        Public Property GanttSetToday As Date
        Public Property XAxisScaleMinimumDateTime As Date
        Public Property XAxisScaleMaximumDateTime As Date
        Public Property DataTableText As String
        Public Property GanttSetTodayLabel As String
        Public Property HotSpotDateTimeFormat As String
        Public Property HotSpotNumericFormat As String
        Public Property LegendText As String
        Public Property ValuesCaptions As String()
        Public Property DataTableBackColor As Color
        Public Property DataTableColor As Color
        Public Property FrontLayerColor As Color
        Public Property HotSpotBackColor As Color
        Public Property LegendBackColor As Color
        Public Property LegendColor As Color
        Public Property ValuesBackColor As Color
        Public Property WallsBackColorPrincipal As Color
        Public Property WallsBackColorSecondary As Color
        Public Property DataTableFont As Font
        Public Property GaugeTitlesFont As Font
        Public Property LegendFont As Font
        Public Property ChartInnerRectangle As Rectangle
        Public Property Quality As SmoothingMode
        Public Property ValuesAlignment As StringAlignment
        Public Property BuiltinDialogLanguage As LANGUAGE
        Public Property Calculation As CALCULATION
        Public Property DataSourceMode As DATASOURCE_SCHEME
        Public Property LegendAlignment As STYLEALIGNMENT
        Public Property SurfaceGradientType As SURFACE_GRADIENT_TYPE
        Public Property ValuesLocationStyle As STYLECAPTIONLOCATION
        Public Property ValuesStyle As STYLECAPTION
        Public Property WallsBackStyle As STYLEWALLBACKGROUND
        Public Property WallStyle As STYLEWALLS
        Public Property YAxisLocation As STYLEYAXISLOCATION
        Public Property DataSource As Object
        Public Property DataTableAdditionalRowTitle As Object
        Public Property DataTableAdditionalRowValues As Object
        Public Property GaugeRangeColors As Object
        Public Property GaugesDividersCount As Object
        Public Property GaugesNumericFormat As Object
        Public Property GaugesScaleMaximum As Object
        Public Property GaugesScaleMinimum As Object
        Public Property GaugesScaleMode As Object
        Public Property GaugeTitles As Object
        Public Property GridBackgroundImage As Object
        Public Property ItemColors As Object
        Public Property ItemsHighlight As Object
        Public Property ItemsLegend As Object
        Public Property SeriesBorderStyle As Object
        Public Property SeriesFillStyle As Object
        Public Property SeriesLegend As Object
        Public Property SeriesLineStyle As Object
        Public Property SeriesPictures As Object
        Public Property SeriesPointSize As Object
        Public Property SeriesPointStyle As Object
        Public Property SurfaceGradientHueStart As Object
        Public Property SurfaceGradientHueEnd As Object
        Public Property YAxisIndicators As Object
#End Region

        ''' <summary>The latest drawing of the chart at its current size (larger when Resolution is above 96).</summary>
        Public Property Image As Bitmap
            Get
                Dim s As Single = Math.Max(1.0!, Resolution / 96.0!)
                Dim w As Integer = Math.Max(Width, 1), h As Integer = Math.Max(Height, 1)
                _image = New Bitmap(CInt(w * s), CInt(h * s))
                Using g As Graphics = Graphics.FromImage(_image)
                    g.ScaleTransform(s, s)
                    Draw(g, w, h, New List(Of KeyValuePair(Of RectangleF, String)))
                End Using
                Return _image
            End Get
            Set(ByVal value As Bitmap)
                _image = value
            End Set
        End Property

        ''' <summary>Redraws the chart now from the current series and properties.</summary>
        Public Sub RefreshChart()
            Refresh()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim found As New List(Of KeyValuePair(Of RectangleF, String))
            Draw(e.Graphics, Math.Max(Width, 1), Math.Max(Height, 1), found)
            spots = found
            If HotSpotOutlineEnabled AndAlso hotIndex >= 0 AndAlso hotIndex < spots.Count Then
                Using p As New Pen(HotSpotColor, 2)
                    Dim r As RectangleF = spots(hotIndex).Key
                    e.Graphics.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                End Using
            End If
        End Sub

        ' Shows the tooltip of the hot spot under the mouse.
        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim found As Integer = -1
            For i As Integer = 0 To spots.Count - 1
                If spots(i).Key.Contains(e.X, e.Y) Then found = i
            Next
            If found <> hotIndex Then
                hotIndex = found
                If found >= 0 Then tip.Show(spots(found).Value, Me, e.X + 12, e.Y + 12) Else tip.Hide(Me)
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            hotIndex = -1
            tip.Hide(Me)
            Invalidate()
        End Sub

    End Class

End Namespace
