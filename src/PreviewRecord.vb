Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Public Class PreviewRecord
    ''' <summary>
    ''' Declared WithEvents so that docToPrint_PrintPage can handle its PrintPage event. The same
    ''' document supplies the page settings for both the on-screen preview and the printed page.
    ''' </summary>
    Private WithEvents docToPrint As New PrintDocument
    ''' <summary>
    ''' One connection is shared by the connect and send handlers. ButtonConnect_Click sets its
    ''' connection string and ButtonSend_Click reuses it, so sending works only after a successful
    ''' connect.
    ''' </summary>
    Dim conn As New SqlConnection

    ''' <summary>
    ''' Restores the saved connection fields and analysis choice, fills the curve list from the XML
    ''' file beside the executable, then renders the first preview.
    ''' </summary>
    Private Sub PreviewRecord_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Properly set the text box fields for eBlast data usage.
        TextBoxeBlastServer.Text = My.Settings.eBlastServer
        TextBoxeBlastDatabase.Text = My.Settings.eBlastDatabase
        TextBoxeBlastID.Text = My.Settings.eBlastID
        TextBoxeBlastUser.Text = My.Settings.eBlastUser
        TextBoxeBlastPassword.Text = My.Settings.eBlastPassword

        ' Set boxes to begin as empty, not dropdown.
        ListBoxShotNumber.Items.Clear()
        ' The shot, station and send controls stay disabled until ButtonConnect_Click verifies the
        ' login and fills both lists.
        ListBoxShotNumber.Enabled = False
        ListBoxStation.Items.Clear()
        ListBoxStation.Enabled = False
        ButtonSend.Enabled = False

        ' Center the image for printing.
        docToPrint.OriginAtMargins = True

        ' Setting Checked on a button that is not already checked raises
        ' RadioButton_CheckedChanged, which saves the setting and redraws. Any stored value other
        ' than None or FFT selects curve analysis.
        Select Case My.Settings.PreviewImageAnalysis
            Case "None"
                RadioButtonNone.Checked = True
            Case "FFT"
                RadioButtonFFT.Checked = True
            Case Else
                RadioButtonCurves.Checked = True
        End Select

        Try
            Dim CurvesFile As New Curves
            Dim dr As DataRow = Nothing
            ' ReadXml throws when the file is missing or unreadable, which lands in the Catch
            ' below. Each row of the Titles table adds its Criteria value as one list entry.
            CurvesFile.ReadXml(My.Application.Info.DirectoryPath & "\VFCurves.xml")
            ListBoxCurves.Items.Clear()
            For Each dr In CurvesFile.Titles.Rows
                ListBoxCurves.Items.Add(dr("Criteria"))
            Next
            ' Assigning SelectedItem raises ListBoxCurves_SelectedIndexChanged, which writes the
            ' setting back and redraws. If the saved curve is not in the list, nothing is
            ' selected.
            ListBoxCurves.SelectedItem = My.Settings.SelectedCurve
        Catch ex As Exception
            ' No curve XML file, disable curve analysis.
            My.Settings.SelectedCurve = ""
            RadioButtonCurves.Enabled = False
        End Try
        ' Rendering runs once at the end, so a preview appears even when the curves failed to
        ' load.
        CreateImage()
    End Sub
    Private Sub ButtonHeading_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHeading.Click
        ' The preview is rebuilt only when the headings dialog is confirmed, and RecordHeadings is
        ' then shown as the heading text.
        If Headings.ShowDialog() = Windows.Forms.DialogResult.OK Then
            RichTextBoxHeadings.Text = RecordHeadings
            CreateImage()
        End If
    End Sub
    Private Sub ListBoxCurves_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxCurves.SelectedIndexChanged
        Try
            My.Settings.SelectedCurve = CStr(ListBoxCurves.SelectedItem)
            CreateImage()
        Catch ex As Exception
            MsgBox("There was an error selecting the curve: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Renders the record onto an off-screen bitmap the size of the page and shows it in both
    ''' picture boxes; ButtonSend_Click later uploads PictureBox1's image. The shared drawing
    ''' globals are set up first, and Process_Type is restored to Standard afterwards.
    ''' </summary>
    Private Sub CreateImage()
        'the images are drawn based on global variables in the program.
        UseStoredHeadings = False
        ' There is no real print event here, so DrawLogo and DoPrint receive Nothing for the event
        ' arguments, and the bitmap's Graphics is passed to DrawLogo separately.
        Dim e As System.Drawing.Printing.PrintPageEventArgs = Nothing
        ' Maps the radio choice to an analysis type: None to Standard, FFT to FastFourier, and the
        ' remaining curves case to ZeroCrossing.
        If RadioButtonNone.Checked = True Then
            Process_Type = DataType.Standard
        ElseIf RadioButtonFFT.Checked = True Then
            Process_Type = DataType.FastFourier
        Else
            Process_Type = DataType.ZeroCrossing
        End If
        ' The displayed window spans the whole stored window; for example, Window_Left 0 and
        ' Window_Right 2 give a width of 2.
        DisplayedWindowLeft = Window_Left
        DisplayedWindowRight = Window_Right
        DisplayedWindowWidth = Window_Right - Window_Left
        Dim docToPrintSettings As PageSettings = docToPrint.DefaultPageSettings
        ' Margins and orientation are read from the report settings on every render, so changing
        ' those settings affects the next preview.
        docToPrintSettings.Margins.Left = My.Settings.ReportMarginLeft
        docToPrintSettings.Margins.Right = My.Settings.ReportMarginRight
        docToPrintSettings.Margins.Bottom = My.Settings.ReportMarginBottom
        docToPrintSettings.Margins.Top = My.Settings.ReportMarginTop
        docToPrintSettings.Landscape = My.Settings.ReportLandscape
        Dim bmp As Image
        ' PaperSize is in hundredths of an inch and describes portrait paper, so landscape swaps
        ' the sides: Letter at 850 by 1100 becomes an 1100 by 850 bitmap.
        If docToPrintSettings.Landscape = False Then
            bmp = New Bitmap(docToPrintSettings.PaperSize.Width, docToPrintSettings.PaperSize.Height)
        Else
            bmp = New Bitmap(docToPrintSettings.PaperSize.Height, docToPrintSettings.PaperSize.Width)
        End If
        Dim g As System.Drawing.Graphics
        g = System.Drawing.Graphics.FromImage(bmp)
        g.Clear(Color.White)
        DrawLogo(e, g, docToPrint)
        DoPrint(e, 0, docToPrint, Me)
        ' Scales GlobalImage into the area inside the margins. With 100 on every side, an 850 by
        ' 1100 page gives a rectangle at 100,100 sized 650 by 900.
        g.DrawImage(GlobalImage, New Rectangle(docToPrintSettings.Margins.Left, docToPrintSettings.Margins.Top, bmp.Width - docToPrintSettings.Margins.Right - docToPrintSettings.Margins.Left, bmp.Height - docToPrintSettings.Margins.Bottom - docToPrintSettings.Margins.Top))
        g.Dispose()
        ' Both picture boxes share the new bitmap, so the previous image is disposed only after
        ' both have been switched away from it.
        Dim oldImage As Image = PictureBox1.Image
        PictureBox1.Image = bmp
        PictureBoxPrintImage.Image = bmp
        If oldImage IsNot Nothing Then oldImage.Dispose()
        docToPrintSettings = Nothing
        ' Resetting the global keeps the preview's analysis type from carrying over into other
        ' drawing.
        Process_Type = DataType.Standard
    End Sub

    Private Sub RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCurves.CheckedChanged, RadioButtonFFT.CheckedChanged, RadioButtonNone.CheckedChanged
        ' The sender's caption is what gets saved, so the match on None and FFT in Load depends on
        ' the buttons' text. CheckedChanged also fires for the button being unchecked, so one
        ' change can cause two redraws.
        My.Settings.PreviewImageAnalysis = sender.text.ToString
        CreateImage()
    End Sub
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        ' The print dialog edits docToPrint directly, and Print raises PrintPage, which is handled
        ' below.
        PrintDialog1.Document = docToPrint
        If PrintDialog1.ShowDialog() = DialogResult.OK Then docToPrint.Print()
    End Sub
    ''' <summary>
    ''' Repeats the setup from CreateImage but draws straight onto the printer page, passing the
    ''' real event arguments instead of Nothing. OriginAtMargins, set in Load, places the drawing
    ''' origin at the top-left margin corner.
    ''' </summary>
    Private Sub docToPrint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        UseStoredHeadings = False
        If RadioButtonNone.Checked = True Then
            Process_Type = DataType.Standard
        ElseIf RadioButtonFFT.Checked = True Then
            Process_Type = DataType.FastFourier
        Else
            Process_Type = DataType.ZeroCrossing
        End If
        DisplayedWindowLeft = Window_Left
        DisplayedWindowRight = Window_Right
        DisplayedWindowWidth = Window_Right - Window_Left
        Dim docToPrintSettings As PageSettings = docToPrint.DefaultPageSettings
        docToPrintSettings.Margins.Left = My.Settings.ReportMarginLeft
        docToPrintSettings.Margins.Right = My.Settings.ReportMarginRight
        docToPrintSettings.Margins.Bottom = My.Settings.ReportMarginBottom
        docToPrintSettings.Margins.Top = My.Settings.ReportMarginTop
        docToPrintSettings.Landscape = My.Settings.ReportLandscape
        DrawLogo(e, e.Graphics, docToPrint)
        DoPrint(e, 0, docToPrint, Me)
        docToPrintSettings = Nothing
        Process_Type = DataType.Standard
    End Sub
    Private Sub ButtonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSend.Click
        ' This function will display and send the data to eBlast if all settings are correct.
        If ListBoxShotNumber.SelectedItem Is Nothing Then
            MsgBox("Please select a shot number.", MsgBoxStyle.Information)
        ElseIf ListBoxStation.SelectedItem Is Nothing Then
            MsgBox("Please select a station name.", MsgBoxStyle.Information)
        Else
            ' The progress dialog is shown without blocking, and DoEvents lets it paint before the
            ' database calls run.
            With ProgressDialog
                .Label1.Text = "Sending data to eBlast"
                .ProgressBar1.Style = ProgressBarStyle.Continuous
                .Show(Me)
                My.Application.DoEvents()
            End With
            Try
                ' First see if the data already exists for this record.
                Dim comm As New SqlCommand("SELECT * FROM Measurements WHERE ClientID=@ClientID AND LogID=@LogID AND StationID=@StationID", conn)
                ' This command serves as the adapter's select and, further down, as the existence
                ' check. ClientID comes from the text box, not from the saved setting.
                comm.Parameters.AddWithValue("@ClientID", TextBoxeBlastID.Text)
                comm.Parameters.AddWithValue("@LogID", ListBoxShotNumber.SelectedItem)
                comm.Parameters.AddWithValue("@StationID", ListBoxStation.SelectedItem)
                ProgressDialog.Label1.Text = "Uploading data..."
                Dim adp As New SqlDataAdapter
                adp.SelectCommand = comm
                ' The command builder derives INSERT and UPDATE statements from the SELECT *
                ' query. Generating the UPDATE needs the Measurements key columns to be present in
                ' that result.
                Dim cmdb As New SqlCommandBuilder(adp)
                Dim tblData As New DataTable
                ' Fill opens and closes the connection itself when it is closed. It leaves tblData
                ' with the matching rows and the table's columns, which the insert path relies on.
                adp.Fill(tblData)
                Dim bindingSource As New BindingSource()
                bindingSource.DataSource = tblData
                Dim imagestream As New IO.MemoryStream()
                ' The preview bitmap from CreateImage is encoded as TIFF in memory, and its bytes
                ' go to the Image column of a new or existing row.
                PictureBox1.Image.Save(imagestream, System.Drawing.Imaging.ImageFormat.Tiff)
                If conn.State = ConnectionState.Closed Then conn.Open()
                ' The query runs a second time here only to test whether a measurement row already
                ' exists.
                Dim read As SqlDataReader = comm.ExecuteReader()
                If Not read.HasRows Then
                    ' Need to add the record first.
                    read.Close()
                    ' Station details are copied from the matching Seismographs row into column
                    ' defaults. A null field leaves that column's default unset.
                    comm = New SqlCommand("SELECT * FROM Seismographs WHERE ClientID=@ClientID AND StationID=@StationID", conn)
                    comm.Parameters.AddWithValue("@ClientID", TextBoxeBlastID.Text)
                    comm.Parameters.AddWithValue("@StationID", ListBoxStation.SelectedItem)
                    If conn.State = ConnectionState.Closed Then conn.Open()
                    read = comm.ExecuteReader()
                    If read.HasRows Then
                        read.Read()
                        If Not IsDBNull(read("Location")) Then tblData.Columns("Location").DefaultValue = read("Location").ToString
                        If Not IsDBNull(read("LatD")) Then tblData.Columns("LatD").DefaultValue = read("LatD")
                        If Not IsDBNull(read("LatM")) Then tblData.Columns("LatM").DefaultValue = read("LatM")
                        If Not IsDBNull(read("LatS")) Then tblData.Columns("LatS").DefaultValue = read("LatS")
                        If Not IsDBNull(read("LongD")) Then tblData.Columns("LongD").DefaultValue = read("LongD")
                        If Not IsDBNull(read("LongM")) Then tblData.Columns("LongM").DefaultValue = read("LongM")
                        If Not IsDBNull(read("LongS")) Then tblData.Columns("LongS").DefaultValue = read("LongS")
                    End If
                    ' Column defaults prepare the new row. AddNew below creates a row that takes
                    ' these values, so every default must be set before that call.
                    tblData.Columns("ClientID").DefaultValue = TextBoxeBlastID.Text
                    tblData.Columns("LogID").DefaultValue = ListBoxShotNumber.SelectedItem
                    tblData.Columns("StationID").DefaultValue = ListBoxStation.SelectedItem
                    tblData.Columns("SeisType").DefaultValue = "Mini-Seis"
                    tblData.Columns("SN").DefaultValue = SN
                    tblData.Columns("SeisTrig").DefaultValue = SeisTrig
                    tblData.Columns("AirTrig").DefaultValue = AirTrig
                    tblData.Columns("Image").DefaultValue = imagestream.ToArray
                    ' Peak values are stored as formatted strings; for example, an amplitude of
                    ' 0.123456 becomes 0.1235 and a frequency of 12.34 becomes 12.3.
                    tblData.Columns("CalDate").DefaultValue = Format(CalibrationDate, "short date")
                    tblData.Columns("Rad").DefaultValue = Format(MaxAmp(Channel_Type.Radial), "0.0000")
                    tblData.Columns("RadHz").DefaultValue = Format(MaxHz(Channel_Type.Radial), "0.0")
                    tblData.Columns("Ver").DefaultValue = Format(MaxAmp(Channel_Type.Vertical), "0.0000")
                    tblData.Columns("VerHz").DefaultValue = Format(MaxHz(Channel_Type.Vertical), "0.0")
                    tblData.Columns("Tra").DefaultValue = Format(MaxAmp(Channel_Type.Transverse), "0.0000")
                    tblData.Columns("TraHz").DefaultValue = Format(MaxHz(Channel_Type.Transverse), "0.0")
                    ' The Air value depends on the unit setting, and any value outside 0 to 3
                    ' leaves Air without a default.
                    Select Case My.Settings.AirUnits
                        Case 0
                            ' Log10 is taken only for a positive peak. For example, 0.002 divided
                            ' by 0.0000002 is 10000, log10 of that is 4, so the stored value is
                            ' 80.
                            If MaxAmp(Channel_Type.Air) > 0 Then tblData.Columns("Air").DefaultValue = CInt(Format(20 * Math.Log10(MaxAmp(Channel_Type.Air) / 0.0000002), "0"))
                        Case 1 ' pascals
                            tblData.Columns("Air").DefaultValue = Format(MaxAmp(Channel_Type.Air), "0.00")
                        Case 2 ' psf
                            tblData.Columns("Air").DefaultValue = CSng(Format(0.0145 * MaxAmp(Channel_Type.Air), "0.0000"))
                        Case 3 'mb
                            tblData.Columns("Air").DefaultValue = CSng(Format(100 * MaxAmp(Channel_Type.Air), "0"))
                    End Select
                    ' The air frequency is stored only when an air peak exists.
                    If MaxAmp(Channel_Type.Air) > 0 Then tblData.Columns("AirHz").DefaultValue = Format(MaxHz(Channel_Type.Air), "0.0")
                    tblData.Columns("Image").DefaultValue = imagestream.ToArray
                    ' AddNew appends a row built from the defaults to tblData through the binding
                    ' source, and EndEdit below commits it.
                    bindingSource.AddNew()
                Else
                    ' For an existing record only the image is replaced; when several rows match,
                    ' only the first one is changed.
                    tblData.Rows(0)("Image") = imagestream.ToArray
                End If
                read.Close()
                My.Application.DoEvents()
                Try
                    bindingSource.EndEdit()
                    ' Update sends an INSERT for the added row or an UPDATE for the changed image,
                    ' using the builder's commands.
                    adp.Update(CType(bindingSource.DataSource, DataTable))
                    ProgressDialog.Close()
                    MsgBox("The data were uploaded.", MsgBoxStyle.Information)
                Catch ex As Exception
                    ProgressDialog.Close()
                    MsgBox("There was an error uploading the data." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
                End Try
            Catch ex As Exception
                ProgressDialog.Close()
                ' The outer Catch covers query and encoding failures, and the connection is closed
                ' again after the block either way.
                conn.Close()
                MsgBox("Connection Error:" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            End Try
            conn.Close()
        End If
    End Sub
    Private Sub ButtonConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConnect.Click
        ' Checks the required fields in order and reports only the first empty one; the database
        ' name is not checked.
        If TextBoxeBlastServer.TextLength = 0 Then
            MsgBox("The Server address must be entered.", MsgBoxStyle.Information)
        ElseIf TextBoxeBlastID.TextLength = 0 Then
            MsgBox("The Operation ID must be entered.", MsgBoxStyle.Information)
        ElseIf TextBoxeBlastUser.TextLength = 0 Then
            MsgBox("The User Name must be entered.", MsgBoxStyle.Information)
        ElseIf TextBoxeBlastPassword.TextLength = 0 Then
            MsgBox("The Password must be entered.", MsgBoxStyle.Information)
        Else
            With ProgressDialog
                .Label1.Text = "Connecting to eBlast Data Center"
                .ProgressBar1.Style = ProgressBarStyle.Continuous
                .Show(Me)
                My.Application.DoEvents()
            End With
            ' Try to make the connection.
            Try
                ' Closing first lets the connection string be replaced, which is allowed only on a
                ' closed connection.
                conn.Close()
                ' Server and database come from the text boxes. The user name and password typed
                ' in the form are not part of this string; they are matched against the BlastLogin
                ' table below. With Pooling=False, each Close ends the physical connection.
                conn.ConnectionString = "Data Source=" & TextBoxeBlastServer.Text & ";Initial Catalog=" & TextBoxeBlastDatabase.Text & ";User ID=blastapp;Password=YOUR_DB_PASSWORD;Pooling=False"
                Dim comm As New SqlCommand("SELECT * FROM BlastLogin WHERE ClientID=@ClientID AND UserName=@UserName AND Password=@Password", conn)
                comm.Parameters.AddWithValue("@ClientID", TextBoxeBlastID.Text)
                comm.Parameters.AddWithValue("@UserName", TextBoxeBlastUser.Text)
                comm.Parameters.AddWithValue("@Password", TextBoxeBlastPassword.Text)
                If conn.State = ConnectionState.Closed Then conn.Open()
                Dim read As SqlDataReader = comm.ExecuteReader()
                ProgressDialog.Close()
                My.Application.DoEvents()
                If Not read.HasRows Then
                    ProgressDialog.Close()
                    MsgBox("The supplied credentials were not found in the eBlast database.  Please check the entries.", MsgBoxStyle.Information)
                    read.Close()
                    conn.Close()
                    Exit Sub
                Else
                    ' Settings are saved only after a matching login row is found, so failed
                    ' attempts leave the stored values unchanged.
                    read.Read()

                    My.Settings.eBlastServer = TextBoxeBlastServer.Text
                    My.Settings.eBlastDatabase = TextBoxeBlastDatabase.Text
                    My.Settings.eBlastID = TextBoxeBlastID.Text
                    My.Settings.eBlastUser = TextBoxeBlastUser.Text
                    My.Settings.eBlastPassword = TextBoxeBlastPassword.Text
                    My.Settings.Save()
                End If
                read.Close()
                'each time the connection is made, refresh the list.
                comm = New SqlCommand("SELECT LogID FROM LogData WHERE ClientID=@ClientID ORDER BY LogDateTime DESC", conn)
                ' Shot numbers are listed newest first by log time and stations alphabetically.
                ' Both lists are cleared and reloaded on every successful connect.
                comm.Parameters.AddWithValue("@ClientID", TextBoxeBlastID.Text)
                If conn.State = ConnectionState.Closed Then conn.Open()
                read = comm.ExecuteReader()
                ListBoxShotNumber.Items.Clear()
                While read.Read
                    ListBoxShotNumber.Items.Add(read(0))
                End While
                read.Close()
                comm = New SqlCommand("SELECT StationID FROM Seismographs WHERE ClientID=@ClientID ORDER BY StationID", conn)
                comm.Parameters.AddWithValue("@ClientID", TextBoxeBlastID.Text)
                If conn.State = ConnectionState.Closed Then conn.Open()
                read = comm.ExecuteReader()
                ListBoxStation.Items.Clear()
                While read.Read
                    ListBoxStation.Items.Add(read(0))
                End While
                read.Close()
                ' Sending becomes available only here, after the login and both list queries have
                ' succeeded. An exception before this point leaves the controls as they were.
                ListBoxShotNumber.Enabled = True
                ListBoxStation.Enabled = True
                ButtonSend.Enabled = True
            Catch ex As Exception
                ProgressDialog.Close()
                MsgBox("Connection Error:" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            End Try
            ' Each handler closes the connection when done, and ButtonSend_Click reopens it with
            ' the stored connection string.
            conn.Close()
        End If
    End Sub
End Class
