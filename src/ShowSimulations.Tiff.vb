Partial Public Class ShowSimulations
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the values grid, page by page, as the multi-page TIFF named in SaveFileDialog1.
    ''' MyImage is the page-sized bitmap from CreateTiff; the margins are in its pixels.
    ''' </summary>
    Private Sub DoValuesTiff(ByVal MyImage As Bitmap, ByVal MarginLeft As Integer, ByVal MarginTop As Integer)
        SaveGridTiff(MyImage, MarginLeft, MarginTop, 0)
    End Sub

    Private Sub DoGraphsTiff(ByVal MyImage As Bitmap, ByVal MarginLeft As Integer, ByVal MarginTop As Integer)
        SaveGridTiff(MyImage, MarginLeft, MarginTop, 1)
    End Sub

    Private Sub DoColorsTiff(ByVal MyImage As Bitmap, ByVal MarginLeft As Integer, ByVal MarginTop As Integer)
        SaveGridTiff(MyImage, MarginLeft, MarginTop, 2)
    End Sub

    ''' <summary>
    ''' Draws the pages with the same routines that print them (PrintValues, PrintGraphs,
    ''' PrintColors), so the TIFF has the printed layout: cover page first, then the grid in row
    ''' pages and column sets. Each page is drawn on MyImage with the origin at the margins and
    ''' appended to the file. The TIFF is written here because Image.SaveAdd, the usual way to add
    ''' pages, is not implemented by Mono's libgdiplus.
    ''' </summary>
    Private Sub SaveGridTiff(ByVal MyImage As Bitmap, ByVal MarginLeft As Integer, ByVal MarginTop As Integer, ByVal Display As Integer)
        Dim MorePages As Boolean
        ' Pages are drawn in the printer's units, 1/100 inch, scaled by DPI onto the bitmap, which
        ' is PaperSize x DPI pixels. At 100 pixels per inch fonts come out at their printed size
        ' before the scaling; the file records 100 x DPI pixels per inch.
        Dim DpiScale As Single = CSng(My.Settings.DPI)
        MyImage.SetResolution(100, 100)
        ' CreateTiff gives the print area in pixels; the print routines want page units.
        PrintAreaWidth = CInt(PrintAreaWidth / DpiScale)
        PrintAreaHeight = CInt(PrintAreaHeight / DpiScale)
        CurrentRowIndex = 0
        CurrentColumnIndex = 1
        PageNumber = 0

        Using fs As New System.IO.FileStream(SaveFileDialog1.FileName, System.IO.FileMode.Create)
            Dim bw As New System.IO.BinaryWriter(fs)
            ' TIFF header: little-endian, 42, then the offset of the first page, filled in later.
            bw.Write(New Byte() {73, 73, 42, 0, 0, 0, 0, 0})
            Dim NextPagePointer As Long = 4
            Do
                Using g As Graphics = Graphics.FromImage(MyImage)
                    g.Clear(Color.White)
                    g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                    g.ScaleTransform(DpiScale, DpiScale)
                    g.TranslateTransform(MarginLeft / DpiScale, MarginTop / DpiScale)
                    Dim e As New System.Drawing.Printing.PrintPageEventArgs(g, New Rectangle(0, 0, PrintAreaWidth, PrintAreaHeight), New Rectangle(0, 0, CInt(MyImage.Width / DpiScale), CInt(MyImage.Height / DpiScale)), docToPrint.DefaultPageSettings)
                    Select Case Display
                        Case 0
                            PrintValues(e)
                        Case 1
                            PrintGraphs(e)
                        Case 2
                            PrintColors(e)
                    End Select
                    MorePages = e.HasMorePages
                End Using
                NextPagePointer = WriteTiffPage(bw, MyImage, NextPagePointer, CInt(100 * DpiScale))
            Loop While MorePages
            bw.Flush()
        End Using
    End Sub

    ''' <summary>
    ''' Appends one page to the open TIFF: 24-bit RGB in one PackBits strip, then its directory.
    ''' The previous directory's next-page pointer (at PagePointer) is set to this one. Returns
    ''' the position of this directory's next-page pointer, which stays 0 on the last page.
    ''' </summary>
    Friend Shared Function WriteTiffPage(ByVal bw As System.IO.BinaryWriter, ByVal Page As Bitmap, ByVal PagePointer As Long, ByVal Dpi As Integer) As Long
        Dim W As Integer = Page.Width
        Dim H As Integer = Page.Height
        Dim DataOffset As Long = bw.BaseStream.Position
        Dim Pixels As System.Drawing.Imaging.BitmapData = Page.LockBits(New Rectangle(0, 0, W, H), System.Drawing.Imaging.ImageLockMode.ReadOnly, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        Dim Row(Math.Abs(Pixels.Stride) - 1) As Byte
        Dim RowRGB(3 * W - 1) As Byte
        For y As Integer = 0 To H - 1
            System.Runtime.InteropServices.Marshal.Copy(New IntPtr(Pixels.Scan0.ToInt64 + CLng(y) * Pixels.Stride), Row, 0, Row.Length)
            ' The bitmap holds blue, green, red; TIFF wants red, green, blue.
            For x As Integer = 0 To W - 1
                RowRGB(3 * x) = Row(3 * x + 2)
                RowRGB(3 * x + 1) = Row(3 * x + 1)
                RowRGB(3 * x + 2) = Row(3 * x)
            Next
            PackBits(RowRGB, bw)
        Next
        Page.UnlockBits(Pixels)
        Dim DataLength As Long = bw.BaseStream.Position - DataOffset
        ' A directory must start on an even offset.
        If bw.BaseStream.Position Mod 2 = 1 Then bw.Write(CByte(0))

        Dim IFD As Long = bw.BaseStream.Position
        Dim Extra As Long = IFD + 2 + 12 * 12 + 4      ' bits per sample, then the two resolutions
        bw.Write(CShort(12))
        TiffEntry(bw, 256, 4, 1, W)                     ' ImageWidth
        TiffEntry(bw, 257, 4, 1, H)                     ' ImageLength
        TiffEntry(bw, 258, 3, 3, Extra)                 ' BitsPerSample 8,8,8
        TiffEntry(bw, 259, 3, 1, 32773)                 ' Compression PackBits
        TiffEntry(bw, 262, 3, 1, 2)                     ' Photometric RGB
        TiffEntry(bw, 273, 4, 1, DataOffset)            ' StripOffsets
        TiffEntry(bw, 277, 3, 1, 3)                     ' SamplesPerPixel
        TiffEntry(bw, 278, 4, 1, H)                     ' RowsPerStrip
        TiffEntry(bw, 279, 4, 1, DataLength)            ' StripByteCounts
        TiffEntry(bw, 282, 5, 1, Extra + 6)             ' XResolution
        TiffEntry(bw, 283, 5, 1, Extra + 14)            ' YResolution
        TiffEntry(bw, 296, 3, 1, 2)                     ' ResolutionUnit inch
        bw.Write(0)                                     ' next page, set when one follows
        bw.Write(CShort(8)) : bw.Write(CShort(8)) : bw.Write(CShort(8))
        bw.Write(Dpi) : bw.Write(1)
        bw.Write(Dpi) : bw.Write(1)
        Dim EndOfPage As Long = bw.BaseStream.Position
        bw.Seek(CInt(PagePointer), System.IO.SeekOrigin.Begin)
        bw.Write(CInt(IFD))
        bw.Seek(CInt(EndOfPage), System.IO.SeekOrigin.Begin)
        Return IFD + 2 + 12 * 12
    End Function

    ''' <summary>
    ''' One 12-byte directory entry. SHORT values sit in the first two bytes of the value field.
    ''' </summary>
    Private Shared Sub TiffEntry(ByVal bw As System.IO.BinaryWriter, ByVal Tag As Integer, ByVal FieldType As Integer, ByVal Count As Integer, ByVal Value As Long)
        bw.Write(CUShort(Tag))
        bw.Write(CUShort(FieldType))
        bw.Write(Count)
        If FieldType = 3 And Count = 1 Then
            bw.Write(CUShort(Value))
            bw.Write(CUShort(0))
        Else
            bw.Write(CUInt(Value))
        End If
    End Sub

    ''' <summary>
    ''' PackBits coding of one row: a run of 2 to 128 equal bytes is written as 1 - n and the
    ''' byte; other bytes go in literal groups of up to 128, headed by the group length - 1.
    ''' </summary>
    Private Shared Sub PackBits(ByVal Source() As Byte, ByVal bw As System.IO.BinaryWriter)
        Dim i As Integer = 0
        Dim n As Integer = Source.Length
        Do While i < n
            Dim RunLength As Integer = 1
            Do While i + RunLength < n AndAlso RunLength < 128 AndAlso Source(i + RunLength) = Source(i)
                RunLength += 1
            Loop
            If RunLength > 1 Then
                bw.Write(CByte(257 - RunLength))
                bw.Write(Source(i))
                i += RunLength
            Else
                ' The literal group stops where a run of two equal bytes begins.
                Dim Start As Integer = i
                Do
                    i += 1
                Loop While i < n AndAlso i - Start < 128 AndAlso (i + 1 >= n OrElse Source(i) <> Source(i + 1))
                bw.Write(CByte(i - Start - 1))
                bw.Write(Source, Start, i - Start)
            End If
        Loop
    End Sub

End Class
