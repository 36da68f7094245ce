' ParseSummary looks for the first "#" in the shared Buffer string, skips five characters and
' decodes the 48-character records that follow into rows of the shared Summary array.
' OperatingMode picks one of two field layouts. Decoding stops at a zero terminator record or
' after 342 rows. Counter is left on the last kept row and Found reports whether any row was kept.
' DrawLogo loads the configured logo bitmap and places it at a named or manual position, using a
' separate coordinate formula for print preview, for drawing with no PrintPageEventArgs (scaled by
' the DPI setting) and for real printing.
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Partial Module publicEvents

    Public Sub ParseSummary()

        Dim Location, BufferLength, i, j, k, Range As Integer
        Dim tByte() As Byte
        Dim Remains As Integer
        Dim Whole As Integer
        ' Found starts True and is cleared only at the end, when no row survives.
        Found = True
        Location = 1
        BufferLength = Len(Buffer)

        ' If Buffer has no "#", or is empty, k ends at BufferLength + 1, so j starts past the end.
        ' The While loop then never runs, and Counter stays -1 with Found False.
        For k = Location To BufferLength
            If Mid(Buffer, k, 1) = "#" Then
                Exit For
            End If
        Next k
        ' The first record starts five characters after the "#". For example, a "#" at position 10
        ' puts the first record at position 15.
        j = k + 5

        ' Counter is the row being written and i is the ordinal of the record read. They drift
        ' apart once a leading zero record is dropped, which is why column 2 stores i.
        Counter = -1
        i = -1
        ' tByte is reused for every record. When the buffer ends mid-record, the missing positions
        ' keep the previous record's bytes because of the bounds check below.
        ReDim tByte(47)
        ' ReDim discards earlier rows, giving 342 rows (0 to 341) with columns 0 to 23. Column 0
        ' is never written here, and each mode leaves some other columns at their default.
        ReDim Summary(341, 23)

        While j <= Len(Buffer)
            Counter = Counter + 1
            i = i + 1
            ' A 343rd record is not decoded, and Counter is clamped back to the last valid row.
            If Counter > 341 Then
                Counter = 341
                Exit While
            End If
            For k = 0 To 47
                If ((j + k) <= Len(Buffer)) Then
                    tByte(k) = AscW(Mid(Buffer, j + k, 1))
                End If
            Next k
            ' Column 1 is a big-endian 16-bit value from bytes 44 and 45, in both modes. For
            ' example, 1 and 2 give 258.
            Summary(Counter, 1) = tByte(44) * 256 + tByte(45)
            Summary(Counter, 2) = i
            If OperatingMode = "Wave" Then
                Summary(Counter, 3) = tByte(37)
                Summary(Counter, 4) = tByte(38)
                Summary(Counter, 5) = tByte(39)
                ' Column 6 is stored in tenths, so 125 becomes 12.5.
                Summary(Counter, 6) = tByte(36) / 10
                ' Bit 0 of byte 7 selects a 4/100 or a 2/100 scale for bytes 5 and 9. Column 10 is
                ' 20·log10 of the scaled byte 5 over 0.0000002. For example, byte 5 = 50 with the
                ' bit set gives 2 / 0.0000002 = 1e7, log 7, result 140.
                If (tByte(7) And 1) Then
                    Summary(Counter, 10) = 20 * Math.Log10((tByte(5) * 4 / 100) / 0.0000002)  ' [1] = DB
                    Summary(Counter, 11) = tByte(9) * 4 / 100   ' [2] = overswing
                Else
                    Summary(Counter, 10) = 20 * Math.Log10((tByte(5) * 2 / 100) / 0.0000002)
                    Summary(Counter, 11) = tByte(9) * 2 / 100
                End If
                ' Byte 8 selects the divisor Range: 0, 32, 64, 96 and 128 give 1, 2, 4, 8 and 16.
                ' Any other value keeps Range from the previous record, or 0 on the first one.
                If tByte(8) = 0 Then
                    Range = 1
                ElseIf tByte(8) = 32 Then
                    Range = 2
                ElseIf tByte(8) = 64 Then
                    Range = 4
                ElseIf tByte(8) = 96 Then
                    Range = 8
                ElseIf tByte(8) = 128 Then
                    Range = 16
                End If
                Summary(Counter, 9) = tByte(4) / (100 * Range)
                ' Each 16-bit pair is divided by 100·Range. For example, bytes 1 and 244 make 500,
                ' and with Range 2 the result is 2.5.
                Summary(Counter, 12) = ((tByte(10)) * 256 + tByte(11)) / (100 * Range)
                Summary(Counter, 13) = ((tByte(12)) * 256 + tByte(13)) / (100 * Range)
                Summary(Counter, 14) = ((tByte(14)) * 256 + tByte(15)) / (100 * Range)
                ' Byte 17 packs a high nibble (Whole) and a low nibble minus one (the exponent
                ' Remains). For example, byte 16 = 10 and byte 17 = 53 give Whole 3 and Remains 4,
                ' so the value is sqrt(163·16) ≈ 51.07, divided by 100·Range. A low nibble of 0
                ' makes Remains -1, which halves the product.
                If (tByte(17) < 16) Then
                    Whole = 0
                    Remains = tByte(17) - 1
                Else
                    Whole = tByte(17) \ 16
                    Remains = tByte(17) - 16 * Whole - 1
                End If
                Summary(Counter, 15) = Math.Sqrt((tByte(16) * 16 + Whole) * (2 ^ Remains)) / (100 * Range)
                ' Only the length-style columns 9 and 12 to 15 are converted, by a factor of 25.4.
                If My.Settings.Units = Unit.Metric Then
                    Summary(Counter, 9) = Summary(Counter, 9) * 25.4
                    Summary(Counter, 12) = Summary(Counter, 12) * 25.4
                    Summary(Counter, 13) = Summary(Counter, 13) * 25.4
                    Summary(Counter, 14) = Summary(Counter, 14) * 25.4
                    Summary(Counter, 15) = Summary(Counter, 15) * 25.4
                End If
                ' These are four big-endian 16-bit values in tenths.
                Summary(Counter, 16) = (tByte(28) * 256 + tByte(29)) / 10
                Summary(Counter, 17) = (tByte(30) * 256 + tByte(31)) / 10
                Summary(Counter, 18) = (tByte(32) * 256 + tByte(33)) / 10
                Summary(Counter, 19) = (tByte(34) * 256 + tByte(35)) / 10
                ' The high bit of byte 40 is stripped, so 130 is stored as 2.
                If tByte(40) >= 128 Then
                    Summary(Counter, 20) = tByte(40) - 128
                Else
                    Summary(Counter, 20) = tByte(40)
                End If
                Summary(Counter, 21) = tByte(41)
                Summary(Counter, 22) = Range
                Summary(Counter, 23) = (tByte(46) * 256 + tByte(47))
            Else
                ' In the other layout, columns 3 to 5 come straight from bytes 4 to 6, and columns
                ' 6 and 7 are in tenths.
                Summary(Counter, 3) = tByte(4)
                Summary(Counter, 4) = tByte(5)
                Summary(Counter, 5) = tByte(6)
                Summary(Counter, 6) = tByte(11) / 10
                Summary(Counter, 7) = tByte(12) / 10
                ' For example, bytes 1 and 0 give 256·2/100 = 5.12.
                Summary(Counter, 11) = (256 * tByte(17) + tByte(18)) * 2 / 100
                Dim unit As Integer
                ' Bit 0 of byte 35 sets the multiplier to 2. Otherwise bit 1 sets it to 4, else it
                ' is 1. When both bits are set, bit 0 wins.
                If (tByte(35) And 1) Then
                    unit = 2
                ElseIf (tByte(35) And 2) Then
                    unit = 4
                Else
                    unit = 1
                End If
                ' This is the same Range mapping as in Wave mode, read from byte 36, and with the
                ' same carry-over for unlisted values.
                If tByte(36) = 0 Then
                    Range = 1
                ElseIf tByte(36) = 32 Then
                    Range = 2
                ElseIf tByte(36) = 64 Then
                    Range = 4
                ElseIf tByte(36) = 96 Then
                    Range = 8
                ElseIf tByte(36) = 128 Then
                    Range = 16
                End If
                ' For example, multiplier 4, bytes 0 and 250, and Range 2 give 4·250/200 = 5.
                Summary(Counter, 12) = (unit * ((tByte(23)) * 256 + tByte(24))) / (100 * Range)
                Summary(Counter, 13) = (unit * ((tByte(29)) * 256 + tByte(30))) / (100 * Range)
                ' Only columns 12 and 13 are converted in this layout, and only when the Units
                ' setting equals 1.
                If My.Settings.Units = 1 Then
                    Summary(Counter, 12) = Summary(Counter, 12) * 25.4
                    Summary(Counter, 13) = Summary(Counter, 13) * 25.4
                End If
                Summary(Counter, 15) = tByte(41)
                Summary(Counter, 16) = tByte(42)
                Summary(Counter, 17) = tByte(43)
                Summary(Counter, 18) = tByte(9)
                Summary(Counter, 19) = tByte(10)
                Summary(Counter, 20) = tByte(7)
                Summary(Counter, 21) = tByte(8)
                Summary(Counter, 22) = Range

            End If
            ' The read position advances by one record whether or not this row is kept.
            j = j + 48
            ' A record with columns 1 and 6 both zero is a terminator. As the first record it is
            ' skipped and reading goes on, while later it ends the loop. Either way Counter steps
            ' back, so that row is overwritten or lies past Counter.
            If Summary(Counter, 1) = 0 And Summary(Counter, 6) = 0 And i = 0 Then
                Counter = Counter - 1
                Continue While
            ElseIf Summary(Counter, 1) = 0 And Summary(Counter, 6) = 0 And i > 0 Then
                Counter = Counter - 1
                Exit While
            End If
        End While
        ' Found becomes False when no row was kept, and Counter is then -1.
        If Counter < 0 Then
            Found = False
        End If
    End Sub
    ''' <summary>
    ''' Nothing is drawn when UseLogo is off, or when LogoPosition matches none of the seven
    ''' strings. The bitmap is reloaded from LogoPath on every call, and the Bitmap constructor
    ''' throws if the file cannot be read.
    ''' </summary>
    Public Sub DrawLogo(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal g As Graphics, ByVal doctoprint As System.Drawing.Printing.PrintDocument)
        Dim b As Bitmap
        If My.Settings.UseLogo Then
            b = New Bitmap(My.Settings.LogoPath)
            ' The preview formulas subtract the page margins and use twice the hard margin on the
            ' left and top edges. For example, HardMarginX 25 and Margins.Left 100 give x = -50.
            If doctoprint.PrintController.IsPreview Then
                With doctoprint.DefaultPageSettings
                    Select Case My.Settings.LogoPosition
                        Case "Top Left"
                            g.DrawImage(b, 2 * .HardMarginX - .Margins.Left, 2 * .HardMarginY - .Margins.Top, My.Settings.LogoWidth, My.Settings.LogoHeight)
                        Case "Top Center"
                            ' For example, paper width 850, margin 100 and LogoWidth 200 give x =
                            ' 425 - 100 - 100 = 225. CInt rounds a half-pixel result.
                            g.DrawImage(b, CInt(.PaperSize.Width / 2 - .Margins.Left - (My.Settings.LogoWidth) / 2), 2 * .HardMarginY - .Margins.Top, My.Settings.LogoWidth, My.Settings.LogoHeight)
                        Case "Top Right"
                            g.DrawImage(b, .PaperSize.Width - .Margins.Left - My.Settings.LogoWidth, 2 * .HardMarginY - .Margins.Top, My.Settings.LogoWidth, My.Settings.LogoHeight)
                        Case "Bottom Left"
                            g.DrawImage(b, 2 * .HardMarginX - .Margins.Left, .PaperSize.Height - .Margins.Top - My.Settings.LogoHeight, My.Settings.LogoWidth, My.Settings.LogoHeight)
                        Case "Bottom Center"
                            g.DrawImage(b, CInt(.PaperSize.Width / 2 - .Margins.Left - (My.Settings.LogoWidth) / 2), .PaperSize.Height - .Margins.Top - My.Settings.LogoHeight, My.Settings.LogoWidth, My.Settings.LogoHeight)
                        Case "Bottom Right"
                            g.DrawImage(b, .PaperSize.Width - .Margins.Left - My.Settings.LogoWidth, .PaperSize.Height - .Margins.Top - My.Settings.LogoHeight, My.Settings.LogoWidth, My.Settings.LogoHeight)
                        Case "Manual Position"
                            g.DrawImage(b, My.Settings.LogoHorizontal - .Margins.Left + .HardMarginX, My.Settings.LogoVertical - .Margins.Top, My.Settings.LogoWidth, My.Settings.LogoHeight)

                    End Select
                End With
            Else
                ' With no event args, positions in page units are multiplied by the DPI setting.
                ' The drawn size is the bitmap's pixel size times DPI, while LogoWidth and
                ' LogoHeight only shift the anchor. btemp exists just to supply that scaled width
                ' and height.
                If e Is Nothing Then
                    Dim btemp As New Bitmap(CInt(b.Width * My.Settings.DPI), CInt(b.Height * My.Settings.DPI))
                    ' High-quality interpolation smooths the DPI scaling of the source rectangle.
                    g.InterpolationMode = Drawing2D.InterpolationMode.High
                    With doctoprint.DefaultPageSettings
                        Select Case My.Settings.LogoPosition
                            Case "Top Left"
                                g.DrawImage(b, New Rectangle(.HardMarginX * My.Settings.DPI, .HardMarginY * My.Settings.DPI, btemp.Width, btemp.Height), New Rectangle(0, 0, b.Width, b.Height), GraphicsUnit.Pixel)
                            Case "Top Center"
                                ' For example, width 850, LogoWidth 200 and DPI 2 give x = (425 -
                                ' 100)·2 = 650.
                                g.DrawImage(b, New Rectangle(((.PaperSize.Width / 2) - My.Settings.LogoWidth / 2) * My.Settings.DPI, .HardMarginY * My.Settings.DPI, btemp.Width, btemp.Height), New Rectangle(0, 0, b.Width, b.Height), GraphicsUnit.Pixel)
                            Case "Top Right"
                                g.DrawImage(b, New Rectangle(((.PaperSize.Width - .HardMarginX) - My.Settings.LogoWidth) * My.Settings.DPI, .HardMarginY * My.Settings.DPI, btemp.Width, btemp.Height), New Rectangle(0, 0, b.Width, b.Height), GraphicsUnit.Pixel)
                            Case "Bottom Left"
                                g.DrawImage(b, New Rectangle(.HardMarginX * My.Settings.DPI, ((.PaperSize.Height - .HardMarginY) - My.Settings.LogoHeight) * My.Settings.DPI, btemp.Width, btemp.Height), New Rectangle(0, 0, b.Width, b.Height), GraphicsUnit.Pixel)
                            Case "Bottom Center"
                                g.DrawImage(b, New Rectangle(((.PaperSize.Width / 2) - My.Settings.LogoWidth / 2) * My.Settings.DPI, ((.PaperSize.Height - .HardMarginY) - My.Settings.LogoHeight) * My.Settings.DPI, btemp.Width, btemp.Height), New Rectangle(0, 0, b.Width, b.Height), GraphicsUnit.Pixel)
                            Case "Bottom Right"
                                g.DrawImage(b, New Rectangle(((.PaperSize.Width - .HardMarginX) - My.Settings.LogoWidth) * My.Settings.DPI, ((.PaperSize.Height - .HardMarginY) - My.Settings.LogoHeight) * My.Settings.DPI, btemp.Width, btemp.Height), New Rectangle(0, 0, b.Width, b.Height), GraphicsUnit.Pixel)
                            Case "Manual Position"
                                g.DrawImage(b, New Rectangle(CInt(My.Settings.LogoHorizontal * My.Settings.DPI), CInt(My.Settings.LogoVertical * My.Settings.DPI), btemp.Width, btemp.Height), New Rectangle(0, 0, b.Width, b.Height), GraphicsUnit.Pixel)
                        End Select
                    End With
                    btemp.Dispose()
                Else
                    ' Real printing subtracts the page margins and a single hard margin, and the
                    ' right and bottom positions also subtract the hard margin from the paper
                    ' edge. Manual Position adds no hard margin here, unlike the preview branch.
                    With doctoprint.DefaultPageSettings
                        Select Case My.Settings.LogoPosition
                            Case "Top Left"
                                g.DrawImage(b, .HardMarginX - .Margins.Left, .HardMarginY - .Margins.Top, My.Settings.LogoWidth, My.Settings.LogoHeight)
                            Case "Top Center"
                                g.DrawImage(b, CInt(.PaperSize.Width / 2 - .Margins.Left - (My.Settings.LogoWidth / 2)), .HardMarginY - .Margins.Top, My.Settings.LogoWidth, My.Settings.LogoHeight)
                            Case "Top Right"
                                g.DrawImage(b, .PaperSize.Width - .HardMarginX - .Margins.Left - My.Settings.LogoWidth, .HardMarginY - .Margins.Top, My.Settings.LogoWidth, My.Settings.LogoHeight)
                            Case "Bottom Left"
                                g.DrawImage(b, .HardMarginX - .Margins.Left, .PaperSize.Height - .HardMarginY - .Margins.Top - My.Settings.LogoHeight, My.Settings.LogoWidth, My.Settings.LogoHeight)
                            Case "Bottom Center"
                                g.DrawImage(b, CInt(.PaperSize.Width / 2 - .Margins.Left - (My.Settings.LogoWidth / 2)), .PaperSize.Height - .HardMarginY - .Margins.Top - My.Settings.LogoHeight, My.Settings.LogoWidth, My.Settings.LogoHeight)
                            Case "Bottom Right"
                                g.DrawImage(b, .PaperSize.Width - .HardMarginX - .Margins.Left - My.Settings.LogoWidth, .PaperSize.Height - .HardMarginY - .Margins.Top - My.Settings.LogoHeight, My.Settings.LogoWidth, My.Settings.LogoHeight)
                            Case "Manual Position"
                                g.DrawImage(b, My.Settings.LogoHorizontal - .Margins.Left, My.Settings.LogoVertical - .Margins.Top, My.Settings.LogoWidth, My.Settings.LogoHeight)
                        End Select
                    End With
                End If
            End If
            ' Disposing the bitmap releases the image file and its GDI+ resources after whichever
            ' branch drew it.
            b.Dispose()
        End If
    End Sub

End Module
