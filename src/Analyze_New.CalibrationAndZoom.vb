' Draws the calibration-pulse traces for the acoustic and seismic channels with an OK/LO/HI
' verdict, and handles mouse work in the waveform view: rubber-band zooming, resetting and
' refreshing the view, and dragging the locator-data group box. Both calibration routines read a
' fixed stretch of the shared Wave array that ends 10 samples before Samples, and measure its
' peak-to-peak span. Zooming turns a dragged pixel range into new Window_Left/Window_Right sample
' bounds and redraws. The dashed drag rectangle is drawn on the box's Image, which sits above the
' WaveImage background. Files with a .bar or .mbr extension are redrawn through DrawBarRecord
' instead of DrawRecord.
Imports Telerik.WinControls.UI
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Diagnostics
Imports System.Math

Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    Dim g As Graphics
    ''' <summary>
    ''' Rendered waveform shown as the picture box's BackgroundImage, so the zoom rectangle on the
    ''' Image layer can be replaced without redrawing it.
    ''' </summary>
    Dim WaveImage As System.Drawing.Image
    Private GroupBoxOffSet As System.Drawing.Point

#Region "Procedures"

#Region "Calibration Signals"

    ''' <summary>
    ''' Draws 40 segments of channel 0 from samples Samples-50 to Samples-10, scaled so a swing of
    ''' CalMult spans ChannelSpacing pixels, then prints the peak-to-peak value centred one
    ''' ChannelSpacing above TraceZero.
    ''' </summary>
    Private Sub AcousticCalibration(ByVal gfx As Graphics, ByVal TraceColor As Color, ByVal ChannelSpacing As Single, ByVal TraceZero As Single)
        Dim Max As Single, Min As Single, Cal As Single, Index As Single
        Dim Font As New System.Drawing.Font(My.Settings.ReportGraphFont.FontFamily, 8, My.Settings.ReportGraphFont.Style)
        Dim TraceBrush As Brush = New SolidBrush(TraceColor)
        Dim TracePen As New Pen(TraceColor, 1)
        Dim Point1 As Point

        Dim StringFormat As New System.Drawing.StringFormat()

        StringFormat.Alignment = StringAlignment.Center


        ' Max and Min start at zero, so the span always includes the zero line even if the pulse
        ' stays on one side of it.
        Max = 0
        Min = 0

        Point1 = New Point(0, CInt(TraceZero))

        For Index = 0 To 40
            Point1.X = CInt(Index / 40 * PictureBoxCals.Width)
            ' Each segment runs from the previous point to the next X slot, so the trace is drawn
            ' as a connected polyline.
            gfx.DrawLine(TracePen, Point1.X, Point1.Y, ((Index + 1) / 40 * PictureBoxCals.Width), TraceZero + Wave(0, CInt(Samples - 50 + Index)) / CalMult * ChannelSpacing)
            Point1.Y = CInt(TraceZero + Wave(0, CInt(Samples - 50 + Index)) / CalMult * ChannelSpacing)
            If Wave(0, CInt(Samples - 50 + Index)) > Max Then Max = Wave(0, CInt(Samples - 50 + Index))
            If Wave(0, CInt(Samples - 50 + Index)) < Min Then Min = Wave(0, CInt(Samples - 50 + Index))
        Next

        Cal = Max - Min

        Point1.X = CInt(PictureBoxCals.Width / 2)
        Point1.Y = CInt(TraceZero - ChannelSpacing)

        ' Passes within ±6% of CalMult; for example, with CalMult 1 a span of 0.90 prints "Cal
        ' 0.90 LO" and 1.03 prints "Cal 1.03 OK".
        If Cal >= 0.94 * CalMult And Cal <= 1.06 * CalMult Then
            gfx.DrawString("Cal " & Format(Cal, "0.00 OK"), Font, TraceBrush, Point1.X, Point1.Y, StringFormat)
        Else
            If Cal < 0.94 * CalMult Then
                gfx.DrawString("Cal " & Format(Cal, "0.00 LO"), Font, TraceBrush, Point1.X, Point1.Y, StringFormat)
            Else
                gfx.DrawString("Cal " & Format(Cal, "0.00 HI"), Font, TraceBrush, Point1.X, Point1.Y, StringFormat)
            End If
        End If

        ' The font, brush, pen and format are created on every call, so they are released here.
        Font.Dispose()
        TraceBrush.Dispose()
        TracePen.Dispose()
        StringFormat.Dispose()

    End Sub

    ''' <summary>
    ''' Draws 40 segments of the given Trace from samples Samples-49 to Samples-10 and labels the
    ''' peak-to-peak value against a 0.5-inch target, converted when the units are metric.
    ''' </summary>
    Public Sub SeismicCalibration(ByVal gfx As Graphics, ByVal Trace As Integer, ByVal TraceColor As Color, ByVal ChannelSpacing As Single, ByVal TraceZero As Single)
        Dim Index As Single, Cal As Single, Max As Single, Min As Single, Range As Single
        Dim Font As New System.Drawing.Font(My.Settings.ReportGraphFont.FontFamily, 8, My.Settings.ReportGraphFont.Style)
        Dim TraceBrush As Brush = New SolidBrush(TraceColor)
        Dim TracePen As New Pen(TraceColor, 1)
        Dim Point1, Point2 As Point

        Dim StringFormat As New System.Drawing.StringFormat()

        StringFormat.Alignment = StringAlignment.Center

        Max = 0
        Min = 0

        ' 12.7 is 0.5 × 25.4, so the full-scale reference is the same half inch in either unit
        ' system.
        If My.Settings.Units = Unit.English Then
            Range = 0.5
        Else
            Range = 12.7
        End If

        'Trace drawing

        Point1 = New Point(0, CInt(TraceZero))

        For Index = 1 To 40
            ' X uses Index+1, so the first segment runs from x=0 to the 2/40 slot.
            Point2.X = CInt((Index + 1) / 40 * PictureBoxCals.Width)
            ' Samples within ±Range are scaled to ±ChannelSpacing; larger ones are clamped to that
            ' limit so the trace stays inside its band.
            If Abs(Wave(Trace, CInt(Samples - 50 + Index))) / Range < 1 Then
                Point2.Y = CInt(TraceZero + Wave(Trace, CInt(Samples - 50 + Index)) / Range * ChannelSpacing)
            Else
                If Wave(Trace, CInt(Samples - 50 + Index)) < 0 Then
                    Point2.Y = CInt(TraceZero - ChannelSpacing)
                Else
                    Point2.Y = CInt(TraceZero + ChannelSpacing)
                End If
            End If

            gfx.DrawLine(TracePen, Point1.X, Point1.Y, Point2.X, Point2.Y)
            ' The end of this segment becomes the start of the next one.
            Point1 = Point2
            If Wave(Trace, CInt(Samples - 50 + Index)) > Max Then Max = Wave(Trace, CInt(Samples - 50 + Index))
            If Wave(Trace, CInt(Samples - 50 + Index)) < Min Then Min = Wave(Trace, CInt(Samples - 50 + Index))
        Next

        Cal = Max - Min

        Point1.X = CInt(PictureBoxCals.Width / 2)
        Point1.Y = CInt(TraceZero - ChannelSpacing)

        ' Dividing by 25.4 compares metric spans in inches; for example, a 12.7 span gives 0.5
        ' (OK), and 11.5 gives about 0.453 (LO).
        Dim CalUnits As Single = 1

        If My.Settings.Units = Unit.Metric Then CalUnits = 25.4

        ' The window is 0.47 to 0.53, which is ±6% of 0.5.
        If Cal / CalUnits >= 0.47 And Cal / CalUnits <= 0.53 Then
            gfx.DrawString("Cal " & Format(Cal, My.Settings.UnitsFormat & " OK"), Font, TraceBrush, Point1.X, Point1.Y, StringFormat)
        Else
            If Cal / CalUnits < 0.47 Then
                gfx.DrawString("Cal " & Format(Cal, My.Settings.UnitsFormat & " LO"), Font, TraceBrush, Point1.X, Point1.Y, StringFormat)
            Else
                gfx.DrawString("Cal " & Format(Cal, My.Settings.UnitsFormat & " HI"), Font, TraceBrush, Point1.X, Point1.Y, StringFormat)
            End If
        End If

        Font.Dispose()
        TraceBrush.Dispose()
        TracePen.Dispose()
        StringFormat.Dispose()

    End Sub

#End Region

#End Region

#Region "Private Variables"


    ''' <summary>
    ''' Pixel where the zoom drag started, taken from the waveform box's MouseDown.
    ''' </summary>
    Dim topLeft As Point
    Dim isDrag As Boolean

    ''' <summary>
    ''' Sample index of the locator, moved back to Window_Left whenever a zoom leaves it outside the
    ''' window.
    ''' </summary>
    Dim locator As Integer

#End Region

#Region "Events"


#Region "Waveform Picture Box"

    ''' <summary>
    ''' Starts a rubber-band zoom; MouseMove draws the rectangle until MouseUp clears isDrag.
    ''' </summary>
    Private Sub PictureBoxWaveform_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxWaveform.MouseDown

        topLeft = e.Location
        isDrag = True

    End Sub

    Private Sub PictureBoxWaveform_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBoxWaveform.MouseMove
        If isDrag Then
            ' A fresh transparent bitmap holds only the dashed rectangle, so the waveform in the
            ' background shows through.
            MyImage = New Bitmap(PictureBoxWaveform.Width, PictureBoxWaveform.Height)
            g = Graphics.FromImage(MyImage)
            Dim penrect As New Pen(Color.Black, 1)
            penrect.DashStyle = Drawing2D.DashStyle.Dash
            g.DrawRectangle(penrect, New Rectangle(topLeft.X, topLeft.Y, e.X - topLeft.X, e.Y - topLeft.Y))
            penrect.Dispose()
            g.Dispose()
            Dim oldImage As Image = PictureBoxWaveform.Image
            PictureBoxWaveform.Image = MyImage
            ' The old overlay is disposed unless it is the background or WaveImage, which must
            ' stay alive while they are displayed.
            If oldImage IsNot Nothing AndAlso oldImage IsNot PictureBoxWaveform.BackgroundImage AndAlso oldImage IsNot WaveImage Then oldImage.Dispose()
            PictureBoxWaveform.Refresh()
        End If
    End Sub

    Private Sub PictureBoxWaveform_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxWaveform.MouseUp
        isDrag = False
        Dim Window_Period(1) As Integer

        ' Both axes must move more than 100 pixels; a smaller drag only redraws, which clears the
        ' rectangle.
        If Math.Abs(e.X - topLeft.X) > 100 And Math.Abs(e.Y - topLeft.Y) > 100 Then

            If e.X > topLeft.X Then
                ' Maps pixel X to a sample index; for example, with Width 800 and a window of
                ' 0–4000, a drag from x=200 to x=600 gives 1000–3000.
                Window_Period(0) = CInt(Window_Left + topLeft.X / PictureBoxWaveform.Width * (Window_Right - Window_Left))
                Window_Period(1) = CInt(Window_Left + e.X / PictureBoxWaveform.Width * (Window_Right - Window_Left))
            Else
                Window_Period(0) = CInt(Window_Left + e.X / PictureBoxWaveform.Width * (Window_Right - Window_Left))
                Window_Period(1) = CInt(Window_Left + topLeft.X / PictureBoxWaveform.Width * (Window_Right - Window_Left))
            End If

            ' A zoom narrower than 100 samples is refused, and the view is redrawn unchanged.
            If Window_Period(1) - Window_Period(0) >= 100 Then
                Window_Left = Window_Period(0)
                Window_Right = Window_Period(1)

                DrawRecord()
                ' The locator is pulled inside the new window before DrawProcess uses it.
                If Window_Left > locator Or Window_Right < locator Then locator = Window_Left
                DrawProcess()

            Else
                DrawRecord()
            End If
        Else
            If LCase(finf.Extension) <> ".bar" And LCase(finf.Extension) <> ".mbr" Then
                DrawRecord()
            Else
                DrawBarRecord()
            End If
        End If

    End Sub

    Private Sub PictureBoxWaveform_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBoxWaveform.Paint

        ' WaveImage is reassigned as the background on each paint, so a newly rendered waveform
        ' appears on the next repaint.
        If WaveImage IsNot Nothing Then
            PictureBoxWaveform.BackgroundImage = WaveImage
        End If

    End Sub

    ''' <summary>
    ''' Restores the full record window and the default scales, then refreshes the scale and window
    ''' text boxes to match.
    ''' </summary>
    Private Sub LabelResetView_Click(sender As System.Object, e As System.EventArgs) Handles LabelResetView.Click

        locator = 0
        Window_Left = 0
        If Duration > 50 Then
            ' Long records show everything up to Samples-50, the start of the calibration stretch;
            ' short ones get a fixed 50-sample window.
            Window_Right = Samples - 50
        Else
            Window_Right = 50
        End If
        GetScales()

        If Not UseAdvancedSensors Then TextBoxSeismicScale.Text = Format(SeisScale, My.Settings.UnitsFormat)
        If My.Settings.AirUnits = enumAir.dB Then
            ' dB is 20·log10 of AirScale over the fixed reference 0.0000002; the other units scale
            ' AirScale linearly.
            TextBoxAcousticScale.Text = Format(20 * Log10(AirScale / 0.0000002), "0")
        ElseIf My.Settings.AirUnits = enumAir.mbar Then
            TextBoxAcousticScale.Text = Format(AirScale, "0.00")
        ElseIf My.Settings.AirUnits = enumAir.psi Then
            TextBoxAcousticScale.Text = Format(0.0145 * AirScale, "0.0000")
        Else
            TextBoxAcousticScale.Text = Format(100 * AirScale, "0")
        End If
        If LCase(finf.Extension) <> ".bar" And LCase(finf.Extension) <> ".mbr" Then

            ' Short records lock the window, locator and scale boxes, because there is nothing to
            ' zoom or scroll.
            If Not (Duration > 50) Then
                TextBoxWindowFrom.Text = "0"
                TextBoxWindowTo.Text = Format(50 / SampleRate, "0.00")
                TextBoxWindowFrom.Enabled = False
                TextBoxWindowTo.Enabled = False
                TextBoxAcousticScale.Enabled = False
                TextBoxLocator.Enabled = False
                TextBoxSeismicScale.Enabled = False
            Else
                ' Window bounds are shown in seconds relative to the trigger; for example, with
                ' PreTrigger 256 and SampleRate 1024, Window_Left 0 shows -0.25.
                TextBoxWindowFrom.Text = Format((Window_Left - PreTrigger) / SampleRate, "0.00")
                TextBoxWindowTo.Text = Format((Window_Right - PreTrigger) / SampleRate, "0.00")
                TextBoxWindowFrom.Enabled = True
                TextBoxWindowTo.Enabled = True
                TextBoxAcousticScale.Enabled = True
                TextBoxLocator.Enabled = True
                TextBoxSeismicScale.Enabled = True

            End If

            DrawRecord()
            DrawLocator()
        Else

            ' Bar-type files disable the window and locator boxes but keep the scale boxes
            ' editable, and this branch does not redraw.
            TextBoxWindowFrom.Enabled = False
            TextBoxWindowTo.Enabled = False
            TextBoxAcousticScale.Enabled = True
            TextBoxLocator.Enabled = False
            TextBoxSeismicScale.Enabled = True
            GetScales()

        End If

    End Sub

    ''' <summary>
    ''' Redraws the current window with the renderer that matches the file type.
    ''' </summary>
    Private Sub LabelRefreshView_Click(sender As System.Object, e As System.EventArgs) Handles LabelRefreshView.Click
        If LCase(finf.Extension) <> ".bar" And LCase(finf.Extension) <> ".mbr" Then
            DrawRecord()
        Else
            DrawBarRecord()
        End If

    End Sub

#End Region

#Region "Cursor Data GroupBox"

    Private Sub GroupBoxLocatorData_MouseHover(sender As Object, e As System.EventArgs) Handles GroupBoxLocatorData.MouseHover
        Me.Cursor = Cursors.Hand

    End Sub

    Private Sub GroupBoxLocatorData_MouseLeave(sender As Object, e As System.EventArgs) Handles GroupBoxLocatorData.MouseLeave
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub GroupBoxLocatorData_MouseDown(sender As Object, e As MouseEventArgs) Handles GroupBoxLocatorData.MouseDown
        ' The grab point is kept so MouseMove/MouseUp move the box without it jumping.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Me.GroupBoxOffSet = e.Location
            Me.GroupBoxLocatorData.BringToFront()
        End If

    End Sub

    Private Sub GroupBoxLocatorData_MouseMove(sender As Object, e As MouseEventArgs) Handles GroupBoxLocatorData.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' e is relative to the group box, so adding e minus the grab offset moves the box by
            ' exactly the distance the mouse moved.
            Me.GroupBoxLocatorData.Location = New System.Drawing.Point(Me.GroupBoxLocatorData.Location.X + e.X - Me.GroupBoxOffSet.X, Me.GroupBoxLocatorData.Location.Y + e.Y - Me.GroupBoxOffSet.Y)
        End If

    End Sub

    Private Sub GroupBoxLocatorData_MouseUp(sender As Object, e As MouseEventArgs) Handles GroupBoxLocatorData.MouseUp

        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' The final offset is applied on release, so the last movement is not lost.
            Me.GroupBoxLocatorData.Location = New System.Drawing.Point(Me.GroupBoxLocatorData.Location.X + e.X - Me.GroupBoxOffSet.X, Me.GroupBoxLocatorData.Location.Y + e.Y - Me.GroupBoxOffSet.Y)
        End If

    End Sub

#End Region

#End Region

End Class
