' Draws the graph's time axis, putting a short tick and a seconds label at regular sample steps
' across the visible window.
Imports System.Data.OleDb
Imports System.Drawing.Text
Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    Private Sub DoTimeScale(ByVal e As Object, ByVal GraphBottom As Single, ByVal GraphEnd As Single)
        Dim MinorTickFont As Object = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, My.Settings.ReportGraphFont.Style)
        Dim MinorTickPoint As Point
        Dim MinorTickStringFormat As New StringFormat
        Dim i As Single
        ' Time Line
        MinorTickPoint.Y = CInt(GraphBottom)
        MinorTickStringFormat.Alignment = StringAlignment.Near
        ' Step is SampleRate / TimeScale samples, e.g. 1000 / 10 gives a tick every 100 samples.
        For i = publicEvents.Window_Left To publicEvents.Window_Right Step publicEvents.SampleRate / publicEvents.TimeScale
            ' Dividing by Window_Right puts the right window edge at GraphEnd, scaled by the
            ' picture box to panel width ratio.
            MinorTickPoint.X = CInt(i / publicEvents.Window_Right * GraphEnd * PictureBoxWaveform.Width / PanelWaveform.Width)
            e.DrawLine(Pens.Black, MinorTickPoint.X, MinorTickPoint.Y, MinorTickPoint.X, MinorTickPoint.Y - 5)
            ' Subtracting PreTrigger makes labels seconds from the trigger, negative before it.
            e.DrawString(Format(((i - publicEvents.PreTrigger) / publicEvents.SampleRate), "0.00"), MinorTickFont, Brushes.Black, MinorTickPoint.X, MinorTickPoint.Y, MinorTickStringFormat)
        Next
        CType(MinorTickFont, Font).Dispose()
        MinorTickStringFormat.Dispose()
    End Sub
End Class
