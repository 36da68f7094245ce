' Charts one measurement channel from the shared arrays GraphMeasurementsDates and
' GraphMeasurementsData, and previews or prints that chart on a landscape page. GraphData rebuilds
' the whole series from whichever drop-down item is checked, and it takes the title text, colour
' and font from RichTextBox1. The load, heading, font and channel handlers change that state and
' then call GraphData. Printing goes through docToPrint, whose PrintPage handler works out the
' printable area and draws the graph image scaled into it.
Imports System.Drawing.Printing
Imports Super2d3dGraphLibrary

Public Class GraphMeasurements

#Region "Object"
    ''' <summary>
    ''' The preview and print buttons both use this document, so its page settings and PrintPage
    ''' handler serve both.
    ''' </summary>
    Dim WithEvents docToPrint As New Printing.PrintDocument
    ''' <summary>
    ''' The PrintPage handler writes the print area sizes before PrintGraph reads them.
    ''' </summary>
    Dim PrintAreaHeight, PrintAreaWidth, Xpoint, Ypoint As Integer

#End Region

    Private Sub GraphMeasurements_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        docToPrint.DefaultPageSettings.Landscape = True
        docToPrint.OriginAtMargins = True

        ' PPV starts checked so that GraphData's first branch runs; with no item checked, no
        ' values would be added.
        ToolStripMenuItemPPV.Checked = True

        GraphData()

    End Sub

    Private Sub ButtonHeadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHeadings.Click
        ' On OK, the title text is reloaded from the LastUsedHeading setting.
        If Headings.ShowDialog() = DialogResult.OK Then
            RichTextBox1.Text = My.Settings.LastUsedHeading
            GraphData()
        End If
    End Sub

    Private Sub ButtonFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFont.Click
        With FontDialog1
            ' The dialog is seeded with the current colour and font, so Cancel leaves them
            ' unchanged.
            .Color = RichTextBox1.ForeColor()
            .Font = RichTextBox1.Font()
            .ShowColor = True
            If .ShowDialog() = DialogResult.OK Then
                RichTextBox1.ForeColor = .Color
                RichTextBox1.Font = .Font
                GraphData()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Rows 0 to 4 of GraphMeasurementsData hold PPV, Acoustic, Radial, Vertical and Transverse.
    ''' Max starts at 0, so the fixed axis top is never below 0. For example, PPV values 0.0012,
    ''' 0.0031 and 0.0020 give Max 0.0031 and tooltips such as "date 0.0031".
    ''' </summary>
    Private Sub GraphData()
        Dim i As Integer

        Dim Max As Single

        Dim sf As New SeriesFactory

        ' The bound comes from the dates array, so each data row needs at least that many columns.
        ' An empty dates array skips the loop and leaves Max at 0.
        For i = 0 To GraphMeasurementsDates.GetUpperBound(0)

            Dim d As Date
            d = GraphMeasurementsDates(i)

            With Super2d3dGraph1
                If ToolStripMenuItemPPV.Checked Then
                    Max = System.Math.Max(Max, GraphMeasurementsData(0, i))
                    sf.AddToolTip(d & " " & Format(GraphMeasurementsData(0, i), "0.0000"))
                    sf.AddValue(GraphMeasurementsData(0, i))
                    Super2d3dGraph1.YAxisTitle = "PPV"
                    Super2d3dGraph1.YAxisNumericFormat = "0.0000"
                ElseIf ToolStripMenuItemAcoustic.Checked Then
                    Max = System.Math.Max(Max, GraphMeasurementsData(1, i))
                    ' Tooltip precision follows the air unit: whole numbers for dB and Pa_z, two
                    ' decimals for mbar, four for psi.
                    If My.Settings.AirUnits = enumAir.dB Then
                        sf.AddToolTip(d & " " & Format(GraphMeasurementsData(1, i), "0"))
                    End If
                    If My.Settings.AirUnits = enumAir.mbar Then
                        sf.AddToolTip(d & " " & Format(GraphMeasurementsData(1, i), "0.00"))
                    End If
                    If My.Settings.AirUnits = enumAir.psi Then
                        sf.AddToolTip(d & " " & Format(GraphMeasurementsData(1, i), "0.0000"))
                    End If
                    If My.Settings.AirUnits = enumAir.Pa_z Then
                        sf.AddToolTip(d & " " & Format(GraphMeasurementsData(1, i), "0"))
                    End If
                    sf.AddValue(GraphMeasurementsData(1, i))
                    Super2d3dGraph1.YAxisTitle = "Acoustic"

                    ' Any unit other than dB, mbar or psi falls to the whole-number format, Pa_z
                    ' included.
                    If My.Settings.AirUnits = enumAir.dB Then
                        Super2d3dGraph1.YAxisNumericFormat = "0"
                        Super2d3dGraph1.ValuesFormat = "0"
                    ElseIf My.Settings.AirUnits = enumAir.mbar Then
                        Super2d3dGraph1.YAxisNumericFormat = "0.00"
                        Super2d3dGraph1.ValuesFormat = "0.00"
                    ElseIf My.Settings.AirUnits = enumAir.psi Then
                        Super2d3dGraph1.YAxisNumericFormat = "0.0000"
                        Super2d3dGraph1.ValuesFormat = "0.0000"
                    Else
                        Super2d3dGraph1.YAxisNumericFormat = "0"
                        Super2d3dGraph1.ValuesFormat = "0"
                    End If
                ElseIf ToolStripMenuItemRadial.Checked Then
                    Max = System.Math.Max(Max, GraphMeasurementsData(2, i))
                    sf.AddToolTip(d & " " & Format(GraphMeasurementsData(2, i), "0.0000"))
                    sf.AddValue(GraphMeasurementsData(2, i))
                    Super2d3dGraph1.YAxisTitle = "Radial"
                    Super2d3dGraph1.YAxisNumericFormat = "0.0000"
                ElseIf ToolStripMenuItemVertical.Checked Then
                    Max = System.Math.Max(Max, GraphMeasurementsData(3, i))
                    sf.AddToolTip(d & " " & Format(GraphMeasurementsData(3, i), "0.0000"))
                    sf.AddValue(GraphMeasurementsData(3, i))
                    Super2d3dGraph1.YAxisTitle = "Vertical"
                    Super2d3dGraph1.YAxisNumericFormat = "0.0000"
                ElseIf ToolStripMenuItemTransverse.Checked Then
                    Max = System.Math.Max(Max, GraphMeasurementsData(4, i))
                    sf.AddToolTip(d & " " & Format(GraphMeasurementsData(4, i), "0.0000"))
                    sf.AddValue(GraphMeasurementsData(4, i))
                    Super2d3dGraph1.YAxisTitle = "Transverse"
                    Super2d3dGraph1.YAxisNumericFormat = "0.0000"
                End If
            End With
        Next


        With Super2d3dGraph1
            .Title = RichTextBox1.Text
            .TitleColor = RichTextBox1.ForeColor
            .TitleFont = RichTextBox1.Font
            .Resolution = 300
            ' A fixed scale with this maximum makes the axis top equal the largest plotted value.
            .YAxisScaleMode = SCALEMODE.FIXED
            .YAxisScaleMaximum = Max
            ' This assignment replaces any ValuesFormat set in the acoustic branch above.
            .ValuesFormat = My.Settings.UnitsFormat
            .XAxisTitle = ""
        End With

        ' The series is applied after the graph properties are set, and Refresh then redraws it.
        sf.ApplyTo(Super2d3dGraph1)
        Super2d3dGraph1.Refresh()
    End Sub

    ''' <summary>
    ''' One handler serves all five channel items. Every drop-down entry must be a
    ''' ToolStripMenuItem, or the loop's cast fails.
    ''' </summary>
    Private Sub ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemPPV.Click, ToolStripMenuItemAcoustic.Click, ToolStripMenuItemRadial.Click, ToolStripMenuItemVertical.Click, ToolStripMenuItemTransverse.Click
        Dim item As ToolStripMenuItem
        For Each item In ToolStripDropDownButton1.DropDownItems
            item.Checked = False
        Next

        ' Setting the sender's Checked property late-bound leaves exactly one channel checked.
        sender.checked = True

        GraphData()
    End Sub

#Region "Print Graph"


    Private Sub doctoprint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        ' With the origin at the margins, the rectangle drawn at 0,0 sits inside them.
        docToPrint.OriginAtMargins = True

        With docToPrint.DefaultPageSettings
            .Landscape = True
            ' PaperSize keeps portrait dimensions, so height serves as the landscape width. With
            ' 850 by 1100 paper and margins of 100, the area is 900 wide and 650 high.
            PrintAreaWidth = .PaperSize.Height - .Margins.Left - .Margins.Right
            PrintAreaHeight = .PaperSize.Width - .Margins.Top - .Margins.Bottom
        End With

        PrintGraph(e)

    End Sub


    Private Sub PrintGraph(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' The graph is rebuilt before each page, and the logo is drawn first so the graph image
        ' lands over it.
        GraphData()
        DrawLogo(e, e.Graphics, docToPrint)
        ' The image is stretched to fill the print area, whatever its aspect ratio.
        e.Graphics.DrawImage(Super2d3dGraph1.Image, New System.Drawing.Rectangle(0, 0, PrintAreaWidth, PrintAreaHeight))


    End Sub
#End Region

    Private Sub ToolStripButtonPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonPreview.Click
        ' Any exception from the preview is shown as a critical message instead of propagating.
        GraphData()

        Try
            PrintPreviewDialog1.Document = docToPrint
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub ToolStripButtonPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonPrint.Click
        ' Binding the dialog to docToPrint makes the chosen printer apply to that document's
        ' settings.
        PrintDialog1.Document = docToPrint
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Mono's print and preview dialogs leave their own controllers on the document.
            docToPrint.PrintController = New Printing.StandardPrintController
            docToPrint.Print()
        End If
    End Sub

End Class
