Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.IO
Imports System.Management
Imports System.Data.SqlClient
Imports System.Net

Public Class ClientDataImages
    ''' <summary>
    ''' Connection to the remote ClientData database; its string is built from settings when the
    ''' form loads.
    ''' </summary>
    Dim conn As New SqlClient.SqlConnection
    Dim dtStations As New System.Data.DataTable
    Dim bsStations As New System.Windows.Forms.BindingSource
    Dim daStations As New SqlClient.SqlDataAdapter
    Dim RemoteFolder As String
    Private WithEvents docToPrint As New PrintDocument
    ''' <summary>
    ''' Loads every Stations row into a read-only grid; on failure a message box shows the error and
    ''' the grid stays empty.
    ''' </summary>
    Private Sub ClientDataImages_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        conn.ConnectionString = "Data Source=" & My.Settings.RemoteDataSource & ";Initial Catalog=ClientData;User ID=" & My.Settings.RemoteUser & ";Password=" & My.Settings.RemotePassword
        Dim selectSQL As String = "SELECT * FROM Stations"
        daStations = New SqlClient.SqlDataAdapter(selectSQL, conn)
        Try
            ' Clearing before Fill keeps a second load from adding duplicate rows.
            dtStations.Clear()
            daStations.Fill(dtStations)
            bsStations.DataSource = dtStations
            DataGridView1.DataSource = bsStations
            DataGridView1.ReadOnly = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Access Stations Table")
        End Try
    End Sub

    ''' <summary>
    ''' Renders each selected record to a JPEG and uploads it by FTP into the folder of the current
    ''' grid row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim intCount As Integer = 0

        ReDim PrintSelectedRecords(0 To UBound(SelectedRecords))

        PrintSelectedRecords = SelectedRecords

        RecordHeadings = PrintRecords.RichTextBoxHeadings.Text

        ' FFT and curves are checked in order, so curves wins when both boxes are ticked.
        Process_Type = DataType.Standard

        If PrintRecords.CheckBoxFFT.Checked = True Then
            Process_Type = DataType.FastFourier
        End If

        If PrintRecords.CheckBoxCurves.Checked = True Then
            Process_Type = DataType.ZeroCrossing
        End If
        Dim pageArgs As PrintPageEventArgs
        pageArgs = Nothing

        ' The loop body runs at least once, so at least one selected record is expected.
        Do
            ' The upload name keeps the record's file name with a new extension, e.g. "rec01.dat"
            ' becomes "rec01.jpeg".
            Dim RecordName As String = Path.ChangeExtension(My.Computer.FileSystem.GetName(PrintSelectedRecords(intCount)), "jpeg")

            If intCount = 0 Then
                With ProgressDialog
                    .ProgressBar1.Maximum = UBound(SelectedRecords) + 1
                    .ProgressBar1.Value = 0
                    .Visible = False
                    .Show(Me)
                End With
            End If
            ProgressDialog.Label1.Text = "Uploading Images..." & RecordName
            ' Lets the progress label repaint before the slow rendering starts.
            My.Application.DoEvents()
            Dim ps As PageSettings = docToPrint.DefaultPageSettings
            My.Settings.PenWidth = 2
            ' Page sizes are in hundredths of an inch, and DPI scales them to pixels: an 850 wide
            ' page with 100 margins each side at DPI 2 gives 2100 pixels.
            Dim b As New Bitmap(CInt((ps.PaperSize.Width + ps.Margins.Left + ps.Margins.Right) * My.Settings.DPI), CInt((ps.PaperSize.Height + ps.Margins.Top + ps.Margins.Bottom) * My.Settings.DPI))
            b.SetResolution(My.Settings.DPI * 96, My.Settings.DPI * 96)
            Dim g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.White)
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

            DrawLogo(pageArgs, g, docToPrint)
            Dim printSettings As PageSettings = docToPrint.DefaultPageSettings
            Wave = Nothing
            Decompression(PrintSelectedRecords(intCount), True)
            ' Sets the view to span the whole record, from 0 to Window_Right, before it is drawn.
            DisplayedWindowLeft = 0
            DisplayedWindowRight = Window_Right
            DisplayedWindowWidth = DisplayedWindowRight - DisplayedWindowLeft
            DoPrint(pageArgs, intCount, docToPrint, PrintRecords)
            printSettings = Nothing  ''end of the print job
            ' GlobalImage is read only after DoPrint, so what is pasted here is whatever that call
            ' left in it, offset by the scaled margins.
            g.DrawImage(GlobalImage, New Point(CInt(ps.Margins.Left * My.Settings.DPI), CInt(ps.Margins.Top * My.Settings.DPI)))
            ' Combined with the system's separator: GDI+ writes a "\" path under Mono as a file name.
            b.Save(IO.Path.Combine(My.Application.Info.DirectoryPath, "temp.jpeg"), Imaging.ImageFormat.Jpeg)
            ' RowEnter always ends RemoteFolder with "/", so folder "north" gives
            ' server/north/rec01.jpeg.
            Dim Request As FtpWebRequest = WebRequest.Create(My.Settings.FTPServer & "/" & RemoteFolder & RecordName)

            Request.Credentials = New NetworkCredential(My.Settings.FTPUser, My.Settings.FTPPassword)
            Request.UseBinary = True
            Request.Method = WebRequestMethods.Ftp.UploadFile
            Dim fInfo As New FileInfo(My.Application.Info.DirectoryPath & "\temp.jpeg")
            Request.ContentLength = fInfo.Length
            Dim fs As New FileStream(My.Application.Info.DirectoryPath & "\temp.jpeg", FileMode.Open)
            ' The upper bound is length minus one, so the array holds exactly the file's bytes.
            Dim FileContent(CInt(fInfo.Length) - 1) As Byte
            fs.Read(FileContent, 0, CInt(fInfo.Length))
            Dim writeStream As Stream = Request.GetRequestStream
            writeStream.Write(FileContent, 0, FileContent.Length)
            writeStream.Close()
            fs.Close()

            ' Deleting the temporary file means the next record writes a fresh one under the same
            ' name.
            IO.File.Delete(My.Application.Info.DirectoryPath & "\temp.jpeg")
            g.Dispose()
            b.Dispose()
            ps = Nothing
            ProgressDialog.ProgressBar1.Value = intCount + 1
            intCount = intCount + 1
        Loop Until intCount > PrintSelectedRecords.GetUpperBound(0)
        ProgressDialog.Close()
    End Sub

    ''' <summary>
    ''' Keeps RemoteFolder in step with the selected station, taking the third column as its folder.
    ''' </summary>
    Private Sub DataGridView1_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        RemoteFolder = DataGridView1.Rows(e.RowIndex).Cells(2).Value & "" ' a station may have no folder (DBNull)
        ' An empty folder becomes "/" here, so files then go to the server root.
        If Strings.Right(RemoteFolder, 1) <> "/" Then
            RemoteFolder = RemoteFolder & "/"
        End If
    End Sub
End Class
