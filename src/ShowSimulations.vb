' Holds the state behind the simulation display. This includes flags for whether the graphs,
' values and colors are done, cached images for each, six series factories from the graph library,
' and print paging and position counters. It also keeps delay arrays and multi-dimensional
' single-precision results for amplitude, frequency and waveform. The constructor only calls
' InitializeComponent.
Partial Public Class ShowSimulations

    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Like FormLoaded, these flags start False.
    ''' </summary>
    Private GraphsDone As Boolean
    Private ValuesDone As Boolean
    Private ColorsDone As Boolean
    Private MyGraphImage(0) As Image
    Private MyValuesImage(0) As Image
    Private MyColorsImage(0) As Image
    ''' <summary>
    ''' WithEvents lets Handles clauses in this class attach to the print document's events.
    ''' </summary>
    Private WithEvents docToPrint As New System.Drawing.Printing.PrintDocument
    Private sfr As New Super2d3dGraphLibrary.SeriesFactory
    Private sfv As New Super2d3dGraphLibrary.SeriesFactory
    Private sft As New Super2d3dGraphLibrary.SeriesFactory
    Private sfrf As New Super2d3dGraphLibrary.SeriesFactory
    Private sfvf As New Super2d3dGraphLibrary.SeriesFactory
    Private sftf As New Super2d3dGraphLibrary.SeriesFactory
    Private ThreeDIndex As Integer
    Private CurrentRowIndex, CurrentColumnIndex As Integer
    Private PageNumber As Integer
    Private PrintAreaHeight, PrintAreaWidth, Xpoint, Ypoint As Integer
    Private DataPoints, WavePoints As Integer
    ''' <summary>
    ''' With an upper bound of 0 in every dimension, each array starts with exactly one element.
    ''' </summary>
    Private HoleDelays(0), RowDelays(0), DeckDelays(0) As Integer
    Private PeakAmplitude(0, 0) As Single
    Private Amplitude(0, 0, 0) As Single
    Private VS(0, 0) As Single
    Private FFTHz(0, 0, 0) As Single
    Private VSHz(0, 0) As Single
    Private FFTAmplitude(0, 0) As Single
    Private HL(0, 0, 0) As Single
    Private VSHL(0, 0) As Single
    Private Waveform(0, 0, 0, 0) As Single
    Private Frequency(0, 0, 0, 0) As Single
    Private WaveformMaximum(0) As Single
    Private MaxHL(0) As Single
    Private FilterString As String = ""
    Private simImage(0, 0, 0) As Image
    Private hotspots(0) As ArrayList
    Private Show3DLarge As Boolean
    Private Which3D As String

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
