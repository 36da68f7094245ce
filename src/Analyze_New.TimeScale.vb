Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    'Keep in here what needs to be done to control the graph and zooming and stuff

#Region "Time Scale Marker 0.#"

    'Tells what to draw where on the graph
    'Changed 10/26/10 to add ints for the X and Y because floats room into
    ' - problems with the Line Draw and Text String Draw in the Object Draws below
    Private Sub DoTimeScale(ByVal e As Object, GraphBottom As Single, GraphEnd As Single)
        Dim fnt As Object = New Font(My.Settings.ReportGraphFont.FontFamily, My.Settings.ReportGraphFont.Size, _
                                     My.Settings.ReportGraphFont.Style)
        Dim P As New Point
        P.Y = GraphBottom

        Dim SF As New StringFormat
        SF.Alignment = StringAlignment.Near

        ' Step is samples per tick, so SampleRate 1000 and TimeScale 4 give a tick every 250
        ' samples (0.25 s).
        For I As Single = publicEvents.Window_Left To publicEvents.Window_Right Step publicEvents.SampleRate / publicEvents.TimeScale

            'Changed to Window_Left and Window_Right May 22, 2011
            'Changed to Window_Right - Window_Left August 6, 2011
            Dim DivisionPortion As Single = (I - publicEvents.Window_Left) / (publicEvents.Window_Right - publicEvents.Window_Left)

            ' The window fraction times the box width gives the pixel column, starting at 0 on the
            ' left edge.
            P.X = DivisionPortion * Me.PictureBoxWaveform.Width
            e.DrawLine(Pens.Black, P.X, P.Y, P.X, P.Y - 5)


            ' Labels are seconds from the trigger, so samples before PreTrigger show negative.
            e.DrawString(Format((I - publicEvents.PreTrigger) / publicEvents.SampleRate, "0.00"), fnt, Brushes.Black, P.X, P.Y, SF)

        Next

        fnt.Dispose()
        SF.Dispose()

    End Sub

#End Region



End Class
