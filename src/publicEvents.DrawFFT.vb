' Draws one channel's FFT spectrum into a given rectangle on a Graphics surface, for use in report
' graphs. DrawFFT writes the channel name and a peak-frequency caption above the box, draws a
' logarithmic frequency axis under it, and then plots the spectrum as a connected line of
' segments. Indexes 0 to 3 read the FFTAnalysis, Hzmax and Hzamp arrays, and indexes from 4 up
' read the X-prefixed arrays at index minus 4. The thread-static scale and duration fields must be
' set on the calling thread before drawing, because each thread starts with its own zeroed copy.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.ComponentModel
Imports Microsoft.Office.Interop

Partial Module publicEvents
    'Render Types
    '0 - Standard
    '1 - FFT
    '2 - PPV
    '3 - Combine
    '4 - SetPPVScale
    '5 - ErrCount
    '6 - ProgramStarted
    '10 - Exported Bridge
    '11 - Exported Conversation
    '12 - Exported Combined
    '13 - Quara Exported Conversation
    '14 - Complete
    '20 - Exported Combined Event Values
    '13 - Exported FFT
    '50 - Exported Frequency Charts 
    '51 - Exported Intensity Bar Values from Long-term Graphs
    '52 - Exported Statistical Analysis 
    '53 - Exported DarkLight Cooridnates 
    '54 - Exported ROI Location Data
    '55 - Exported Area Ratio 
    '56 - Exported OSCZ Data
    '57 - Exported 3 Line Data
    '60 - Exported RMSAlarm Data 
    '61 - Exported FFT Data
    '62 - Exported Event Values
    '100 - Quarry Exported Event Values
    '101 - Project Drive Qty 7 Exported Combined
    '201 - Quarry Exported Conversation Only
    <ThreadStatic()> Public Process_Type As Integer
    ''' <summary>
    ''' Because of ThreadStatic, a value set on one thread is not visible on another; a thread that
    ''' never sets it reads zero.
    ''' </summary>
    <ThreadStatic()> Public FFTduration As Integer   'used to store the current fft duration
    <ThreadStatic()> Public FFTAirScale As Single 'used to store the current scale for air sensor fft graphs
    <ThreadStatic()> Public FFTSeisScale As Single ' as used to store the scale for seismic sensors.
    ''' <summary>
    ''' Unlike the fields above, this one is shared by all threads and is read only for channels
    ''' from index 5 up.
    ''' </summary>
    Public XFFTAnalysisScale As Single

    ''' <summary>
    ''' ArrayIndex picks both the data array and the scale rule; for example, 0 uses the air scale,
    ''' 1 to 3 use the seismic scale, 4 is the first X channel on the air scale, and 5 and up are
    ''' the other X channels. The caller owns g; the brush, font, format and pen made here are
    ''' disposed at the end.
    ''' </summary>
    Public Sub DrawFFT(ByVal ArrayIndex As Integer, ByVal Channel As String, ByVal ChannelColor As Color, ByVal MyRectangle As Rectangle, ByVal g As Graphics)
        Dim STRbrush As New SolidBrush(ChannelColor)
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        ' Fixed 7 point size; only the family and style come from settings.
        Dim PrintFont As New Font(My.Settings.ReportGraphFont.FontFamily, 7, My.Settings.ReportGraphFont.Style)
        ' Channel name sits two text lines above the box, centred on its middle; the caption lines
        ' below sit one line above it.
        g.DrawString(Channel, PrintFont, STRbrush, MyRectangle.Left + (MyRectangle.Width / 2), MyRectangle.Top - (2 * g.MeasureString("I", PrintFont).Height), sf)
        Dim GraphScale As Single
        If ArrayIndex = 0 Then
            ' In power mode both the shown peak amplitude and the scale are squared, so the
            ' plotted ratio stays consistent: an amplitude of 0.5 on a scale of 2 plots at 0.25 of
            ' full height linearly, and at 0.0625 in power mode.
            If My.Settings.FFTPower = True Then
                g.DrawString(Format(Hzmax(0), "0.00 Hz") & Format(Hzamp(0) ^ 2, " (0.00)"), PrintFont, STRbrush, MyRectangle.Left + (MyRectangle.Width / 2), MyRectangle.Top - (g.MeasureString("I", PrintFont).Height), sf)
                GraphScale = FFTAirScale ^ 2
            Else
                g.DrawString(Format(Hzmax(0), "0.00 Hz") & Format(Hzamp(0), " (0.00)"), PrintFont, STRbrush, MyRectangle.Left + (MyRectangle.Width / 2), MyRectangle.Top - (g.MeasureString("I", PrintFont).Height), sf)
                GraphScale = FFTAirScale
            End If
        Else
            If ArrayIndex < 4 Then
                ' A positive FFTScaleValue setting overrides the computed scale and is shown in
                ' the caption instead of the peak amplitude; it is not squared in power mode.
                If My.Settings.FFTScaleValue > 0 Then
                    g.DrawString(Format(Hzmax(ArrayIndex), "0.00 Hz") & Format(My.Settings.FFTScaleValue, " (0.00)"), PrintFont, STRbrush, MyRectangle.Left + (MyRectangle.Width / 2), MyRectangle.Top - (g.MeasureString("I", PrintFont).Height), sf)
                    GraphScale = My.Settings.FFTScaleValue
                ElseIf My.Settings.FFTPower = True Then
                    g.DrawString(Format(Hzmax(ArrayIndex), "0.00 Hz") & Format(Hzamp(ArrayIndex) ^ 2, " (0.00)"), PrintFont, STRbrush, MyRectangle.Left + (MyRectangle.Width / 2), MyRectangle.Top - (g.MeasureString("I", PrintFont).Height), sf)
                    GraphScale = FFTSeisScale ^ 2
                Else
                    g.DrawString(Format(Hzmax(ArrayIndex), "0.00 Hz") & Format(Hzamp(ArrayIndex), " (0.00)"), PrintFont, STRbrush, MyRectangle.Left + (MyRectangle.Width / 2), MyRectangle.Top - (g.MeasureString("I", PrintFont).Height), sf)
                    GraphScale = FFTSeisScale
                End If
            ElseIf ArrayIndex = 4 Then
                ' X channel captions always show the peak amplitude, squared in power mode, even
                ' when a fixed scale value is set.
                g.DrawString(Format(XHzmax(ArrayIndex - 4), "0.00 Hz") & Format(If(My.Settings.FFTPower, XHzamp(ArrayIndex - 4) ^ 2, XHzamp(ArrayIndex - 4)), " (0.00)"), PrintFont, STRbrush, MyRectangle.Left + (MyRectangle.Width / 2), MyRectangle.Top - (g.MeasureString("I", PrintFont).Height), sf)
                If My.Settings.FFTPower = True Then
                    GraphScale = FFTAirScale ^ 2
                Else
                    GraphScale = FFTAirScale
                End If
            Else
                g.DrawString(Format(XHzmax(ArrayIndex - 4), "0.00 Hz") & Format(If(My.Settings.FFTPower, XHzamp(ArrayIndex - 4) ^ 2, XHzamp(ArrayIndex - 4)), " (0.00)"), PrintFont, STRbrush, MyRectangle.Left + (MyRectangle.Width / 2), MyRectangle.Top - (g.MeasureString("I", PrintFont).Height), sf)
                If My.Settings.FFTScaleValue > 0 Then
                    GraphScale = My.Settings.FFTScaleValue
                ElseIf Process_Type = 61 Then
                    If My.Settings.FFTPower = True Then
                        GraphScale = FFTSeisScale ^ 2
                    Else
                        GraphScale = FFTSeisScale
                    End If
                Else
                    If My.Settings.FFTPower = True Then
                        GraphScale = XFFTAnalysisScale ^ 2
                    Else
                        GraphScale = XFFTAnalysisScale
                    End If
                End If
            End If
        End If
        ' A zero scale, such as an unset thread-static field, becomes 1 so that the divisions
        ' below stay finite.
        If GraphScale = 0 Then
            GraphScale = 1
        End If
        ' Width of the axis in decades; for example, 1 to 1000 Hz gives 3, so 10 Hz lands one
        ' third of the way across.
        Dim FFTHzRange = Math.Log10(My.Settings.EndFFTHz) - Math.Log10(My.Settings.StartFFTHz)
        Dim StartPosition As Single = 0
        ' Start and end frequencies are centred under the left and right edges.
        g.DrawString(Format(My.Settings.StartFFTHz, "0"), PrintFont, Brushes.Black, MyRectangle.Left, MyRectangle.Bottom, sf)
        g.DrawString(Format(My.Settings.EndFFTHz, "0"), PrintFont, Brushes.Black, MyRectangle.Left + MyRectangle.Width, MyRectangle.Bottom, sf)
        ' Decades 1, 10, 100 and 1000 get a label and an 8 pixel tick when they fall in the range
        ' from StartFFTHz up to, but not including, EndFFTHz.
        For I As Long = 0 To 3
            If (10 ^ I) >= My.Settings.StartFFTHz And (10 ^ I) < My.Settings.EndFFTHz Then
                StartPosition = (I - Math.Log10(My.Settings.StartFFTHz)) / FFTHzRange
                If (10 ^ I) <> My.Settings.StartFFTHz Or (10 ^ I) <> My.Settings.EndFFTHz Then
                    g.DrawString(Format((10 ^ I), "0"), PrintFont, Brushes.Black, MyRectangle.Left + StartPosition * MyRectangle.Width, MyRectangle.Bottom, sf)
                End If
                g.DrawLine(Pens.Black, MyRectangle.Left + StartPosition * MyRectangle.Width, MyRectangle.Bottom, MyRectangle.Left + StartPosition * MyRectangle.Width, MyRectangle.Bottom - 8) 'use to print start line
            End If
            For J As Integer = 1 To 8
                If (10 ^ I) + ((10 ^ I) * (J)) < My.Settings.EndFFTHz And (10 ^ I) + ((10 ^ I) * (J)) >= My.Settings.StartFFTHz Then
                    StartPosition = (Math.Log10((10 ^ I) + ((10 ^ I) * (J))) - Math.Log10(My.Settings.StartFFTHz)) / FFTHzRange  'use to print recorded values.
                    g.DrawLine(Pens.Black, MyRectangle.Left + StartPosition * MyRectangle.Width, MyRectangle.Bottom, MyRectangle.Left + StartPosition * MyRectangle.Width, MyRectangle.Bottom - 3)
                End If
            Next
        Next
        Dim myPen As New Pen(ChannelColor)
        ' Point stores integers, so every computed position is rounded to whole pixels.
        Dim p1, p2 As New Point(0, 0)
        p1.X = MyRectangle.Left
        If ArrayIndex < 4 Then
            ' The first point is the bin at StartFFTHz, placed at the left edge. Values above the
            ' scale are clipped to the top of the box.
            If If(My.Settings.FFTPower, FFTAnalysis(ArrayIndex, (My.Settings.StartFFTHz * FFTduration) / SampleRate) ^ 2, FFTAnalysis(ArrayIndex, (My.Settings.StartFFTHz * FFTduration) / SampleRate)) / GraphScale > 1 Then
                p1.Y = MyRectangle.Top
            Else
                p1.Y = MyRectangle.Bottom - ((If(My.Settings.FFTPower, FFTAnalysis(ArrayIndex, (My.Settings.StartFFTHz * FFTduration) / SampleRate) ^ 2, FFTAnalysis(ArrayIndex, (My.Settings.StartFFTHz * FFTduration) / SampleRate)) / GraphScale) * MyRectangle.Height)
            End If
            ' Frequency is converted to a bin index as Hz times FFTduration divided by SampleRate,
            ' rounded to a whole bin. For example, 2 Hz with a duration of 1024 and a rate of 1024
            ' gives bin 2. The loop then walks every bin up to EndFFTHz.
            For I As Long = (My.Settings.StartFFTHz * FFTduration) / SampleRate To (My.Settings.EndFFTHz * FFTduration) / SampleRate
                p2.X = MyRectangle.Left + ((Math.Log10((I * SampleRate) / FFTduration) - Math.Log10(My.Settings.StartFFTHz)) / FFTHzRange) * MyRectangle.Width
                If My.Settings.FFTPower = True Then
                    If ((FFTAnalysis(ArrayIndex, I)) ^ 2 / GraphScale > 1) = True Then
                        p2.Y = MyRectangle.Top
                    Else
                        p2.Y = MyRectangle.Bottom - ((FFTAnalysis(ArrayIndex, I)) ^ 2 / GraphScale) * MyRectangle.Height
                    End If
                Else
                    If (FFTAnalysis(ArrayIndex, I) / GraphScale) > 1 Then
                        p2.Y = MyRectangle.Top
                    Else
                        p2.Y = MyRectangle.Bottom - ((FFTAnalysis(ArrayIndex, I) / GraphScale) * MyRectangle.Height)
                    End If
                End If
                ' Each segment joins the previous point to this one, and the end point is then
                ' carried forward as the next start.
                g.DrawLine(myPen, p1.X, p1.Y, p2.X, p2.Y)
                p1.X = p2.X
                p1.Y = p2.Y
            Next I
        Else
            'for quarry usuage
            If If(My.Settings.FFTPower, XFFTAnalysis(ArrayIndex - 4, (My.Settings.StartFFTHz * FFTduration) / SampleRate) ^ 2, XFFTAnalysis(ArrayIndex - 4, (My.Settings.StartFFTHz * FFTduration) / SampleRate)) / GraphScale > 1 Then
                p1.Y = MyRectangle.Top
            Else
                p1.Y = MyRectangle.Bottom - ((If(My.Settings.FFTPower, XFFTAnalysis(ArrayIndex - 4, (My.Settings.StartFFTHz * FFTduration) / SampleRate) ^ 2, XFFTAnalysis(ArrayIndex - 4, (My.Settings.StartFFTHz * FFTduration) / SampleRate)) / GraphScale) * MyRectangle.Height)
            End If
            ' This is the same bin walk as above, over the X arrays at index minus 4.
            For I As Long = (My.Settings.StartFFTHz * FFTduration) / SampleRate To (My.Settings.EndFFTHz * FFTduration) / SampleRate
                p2.X = MyRectangle.Left + ((Math.Log10((I * SampleRate) / FFTduration) - Math.Log10(My.Settings.StartFFTHz)) / FFTHzRange) * MyRectangle.Width
                If My.Settings.FFTPower = True Then
                    If ((XFFTAnalysis(ArrayIndex - 4, I)) ^ 2 / GraphScale > 1) = True Then
                        p2.Y = MyRectangle.Top
                    Else
                        p2.Y = MyRectangle.Bottom - ((XFFTAnalysis(ArrayIndex - 4, I)) ^ 2 / GraphScale) * MyRectangle.Height
                    End If
                Else
                    If (XFFTAnalysis(ArrayIndex - 4, I) / GraphScale) > 1 Then
                        p2.Y = MyRectangle.Top
                    Else
                        p2.Y = MyRectangle.Bottom - ((XFFTAnalysis(ArrayIndex - 4, I) / GraphScale) * MyRectangle.Height)
                    End If
                End If
                ' Both ends are clamped again to the top edge before drawing.
                If p1.Y < MyRectangle.Top Then
                    p1.Y = MyRectangle.Top
                End If
                If p2.Y < MyRectangle.Top Then
                    p2.Y = MyRectangle.Top
                End If
                g.DrawLine(myPen, p1.X, p1.Y, p2.X, p2.Y)
                p1.X = p2.X
                p1.Y = p2.Y
            Next I
        End If
        ' Releases the GDI objects created at the top of the method.
        myPen.Dispose()
        PrintFont.Dispose()
        sf.Dispose()
        STRbrush.Dispose()
    End Sub
End Module
