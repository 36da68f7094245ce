' Replaces SeriesFactory of the outside chart library Super2d3dGraphLibrary: it collects the values,
' points, tooltips or surface grid that a Super2d3dGraph then draws.
Namespace Super2d3dGraphLibrary

    ''' <summary>Height of a surface at hole delay x and row delay z.</summary>
    Public Delegate Function SurfaceFunction(ByVal x As Integer, ByVal z As Integer) As Single

    Public Class SeriesFactory
        Friend Values As New List(Of Single)        ' AddValue: y per index
        Friend Xs As New List(Of Single)            ' AddPoint: x and y
        Friend Ys As New List(Of Single)
        Friend ToolTips As New List(Of String)      ' AddToolTip: one per value, in order
        Friend GridX As New List(Of Integer)        ' AddPoints: X and Z steps and heights Grid(ix, iz)
        Friend GridZ As New List(Of Integer)
        Friend Grid As Single(,)

        Public Sub AddValue(ByVal value As Single)
            Values.Add(value)
        End Sub

        Public Sub AddPoint(ByVal x As Single, ByVal y As Single)
            Xs.Add(x)
            Ys.Add(y)
        End Sub

        Public Sub AddToolTip(ByVal text As String)
            ToolTips.Add(text)
        End Sub

        ''' <summary>Fills the surface grid y = f(x, z) for x = x0..x1 step xStep, z = z0..z1 step zStep.</summary>
        Public Sub AddPoints(ByVal x0 As Integer, ByVal x1 As Integer, ByVal xStep As Integer, ByVal z0 As Integer, ByVal z1 As Integer, ByVal zStep As Integer, ByVal f As SurfaceFunction)
            GridX.Clear()
            GridZ.Clear()
            For x As Integer = x0 To x1 Step xStep
                GridX.Add(x)
            Next
            For z As Integer = z0 To z1 Step zStep
                GridZ.Add(z)
            Next
            ReDim Grid(GridX.Count - 1, GridZ.Count - 1)
            For ix As Integer = 0 To GridX.Count - 1
                For iz As Integer = 0 To GridZ.Count - 1
                    Grid(ix, iz) = f(GridX(ix), GridZ(iz))
                Next
            Next
        End Sub

        ''' <summary>The collected data, as given to Super2d3dGraph.Series.</summary>
        Public ReadOnly Property Series As SeriesFactory
            Get
                Return Me
            End Get
        End Property

        ''' <summary>Hands the data to the graph and has it redrawn.</summary>
        Public Sub ApplyTo(ByVal graph As Super2d3dGraph)
            graph.Series = Me
            graph.Invalidate()
        End Sub
    End Class

End Namespace
