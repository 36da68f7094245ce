Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.IO
Imports System.Math
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.Compatibility
Imports System.ComponentModel
Imports Microsoft.Office

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Holds a GDI+ object that owns unmanaged resources, so each Graphics assigned here needs
    ''' disposing once drawing with it is finished.
    ''' </summary>
    Private g As Graphics 'for the windows form drawing area
    ''' <summary>
    ''' A new image assigned here does not free the old one, so an earlier image has to be disposed
    ''' before it is replaced.
    ''' </summary>
    Private WaveImage As Image 'for picture box
    ''' <summary>
    ''' Starts False and is public, so code outside the form can tell whether loading has finished
    ''' before it reacts to control events.
    ''' </summary>
    Public FormLoaded As Boolean = False
    Private GroupBoxOffSet As Point 'canvas [window] moves when tabs in mylibrary are used
    Private WaveformReSized As Boolean 'when the waveform or analysis is resized then select help redraws the waveform
    ''' <summary>
    ''' Starts at 0, so without any other assignment the first record is the one displayed.
    ''' </summary>
    Private RecordCounter As Integer 'if there is more than one record in the waveform then the current one to display in analysis
    ''' <summary>
    ''' Created with the form itself, so its print events are wired as soon as the instance exists,
    ''' before InitializeComponent runs.
    ''' </summary>
    Private WithEvents docToPrint As New Printing.PrintDocument
    ''' <summary>
    ''' Both animation flags start False, so nothing is animating or waiting to stop when the form
    ''' opens.
    ''' </summary>
    Private Animate As Boolean
    Private StopAnimate As Boolean
    ''' <summary>
    ''' Nothing until assigned. VB string concatenation treats Nothing as an empty string, so
    ''' appending to it before the first assignment does not throw.
    ''' </summary>
    Private BarInformation As String 'holds bar graph information for printing
    ''' <summary>
    ''' Nothing until a save folder has been chosen, so its members cannot be read before then.
    ''' </summary>
    Private finf As FileInfo 'holds the information about the save folder

    ''' <summary>
    ''' InitializeComponent must run before any other code in the constructor. Until it does, every
    ''' WithEvents control field is Nothing, and any Handles method would have no control attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form always releases its window handle and child
        ' controls, even if disposing one of the designer components throws.
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects such
            ' as components may already have been finalized, so they are only touched on an
            ' explicit Dispose. The field stays Nothing when the designer added no non-visual
            ' components, hence the check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This must stay last, because the base class tears down the handle and controls that
            ' components may still refer to while they dispose.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
