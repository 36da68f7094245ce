Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Imaging

''' <summary>
''' Form for editing remote clients, their logins and stations, and for uploading selected records
''' with a rendered JPEG report. One connection is shared and reopened on demand by each handler.
''' </summary>
Public Class RemoteClientData
    Dim conn As New SqlConnection
    Dim dtClients As New DataTable
    Dim bsClients As New BindingSource
    Dim daClients As New SqlDataAdapter
    Dim dtLogin As New DataTable
    Dim bsLogin As New BindingSource
    Dim daLogin As New SqlDataAdapter
    Dim dtStations As New DataTable
    Dim bsStations As New BindingSource
    Dim daStations As New SqlDataAdapter
    Dim dtData As New DataTable
    Dim bsData As New BindingSource
    Dim daData As New SqlDataAdapter
    Dim CurrentID As String ' The Primary Key of the current client
    Dim StationID As String
    Dim Failed As Boolean ' Used in Connect to Remote Database
    Dim uploadImage() As Byte
    Private WithEvents docToPrint As New System.Drawing.Printing.PrintDocument

    Private Sub RemoteClientData_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        My.Settings.Save()
        Try ' In case close programmatically when no connection is open
            conn.Close()
            My.Settings.RemoteClientID = Me.DataGridViewClients.CurrentRow.Cells(0).Value
            My.Settings.RemoteStationID = Me.DataGridViewStations.CurrentRow.Cells(1).Value
        Catch ex As Exception
        End Try
        ' Opened again, the window must load afresh: Mono's grids, refilled while bound, lose their rows.
        Me.BeginInvoke(Sub() Me.Dispose())
    End Sub

    Private Sub RemoteClientData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.DataGridViewClients.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridViewStations.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridViewData.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        Dim strL As String
        Dim strS As String
        Dim strD As String

        LoadDataFromDB()
        ' If the connection failed, the form stays open with empty grids and the rest of the setup
        ' is skipped.
        If Failed = True Then Exit Sub

        PopulateDataGridViewClients()
        ' Row 0 is the row binding makes current (Mono leaves no current row in a grid that holds only
        ' its new row).
        CurrentID = Me.DataGridViewClients.Rows(0).Cells(0).Value

        strL = "SELECT * FROM Login WHERE ClientID = @ClientID"
        daLogin = New SqlDataAdapter(strL, conn)
        ' Appending "" turns a missing or null ID into an empty string. The query then returns no
        ' rows instead of failing on a parameter with no value.
        daLogin.SelectCommand.Parameters.AddWithValue("@ClientID", CurrentID & "")
        PopulateLogin()

        strS = "SELECT * FROM Stations WHERE ClientID = @ClientID"
        daStations = New SqlDataAdapter(strS, conn)
        daStations.SelectCommand.Parameters.AddWithValue("@ClientID", CurrentID & "")
        PopulateStations()

        strD = "SELECT * FROM Data WHERE ClientID = @ClientID AND StationName = @StationName"
        daData = New SqlDataAdapter(strD, conn)
        daData.SelectCommand.Parameters.AddWithValue("@ClientID", CurrentID & "")
        ' Column 1 of the station grid is the station name. Column 0 holds the ClientID (see
        ' DataGridViewStations_RowEnter).
        daData.SelectCommand.Parameters.AddWithValue("@StationName", Me.DataGridViewStations.Rows(0).Cells(1).Value & "")
        PopulateData()

        Me.RadioButtonCurves.Enabled = True
        If My.Settings.RemoteImageAnalysis = "Curves" Then
            Me.RadioButtonCurves.Checked = True
        ElseIf My.Settings.RemoteImageAnalysis = "FFT" Then
            Me.RadioButtonFFT.Checked = True
        Else
            Me.RadioButtonNone.Checked = True
        End If
        Try ' Check curve list file exists.
            Dim dsC As New Curves
            Dim drC As DataRow = Nothing
            dsC.ReadXml(My.Application.Info.DirectoryPath + "\VFCurves.xml")
            Me.ListBoxCurves.Items.Clear()
            For Each drC In dsC.Titles.Rows
                Me.ListBoxCurves.Items.Add(drC.Item("Criteria"))
            Next
            Me.ListBoxCurves.SelectedItem = My.Settings.SelectedCurve
        Catch ex As Exception
            ' A missing or unreadable curve file clears the saved curve and disables the Curves
            ' option.
            My.Settings.SelectedCurve = ""
            RadioButtonCurves.Enabled = False
        End Try
        ' This block runs last, so it decides the final choice. Any setting other than None or FFT
        ' selects Curves here while Curves is enabled, otherwise None.
        If My.Settings.RemoteImageAnalysis = "None" Then
            RadioButtonNone.Checked = True
        ElseIf My.Settings.RemoteImageAnalysis = "FFT" Then
            RadioButtonFFT.Checked = True
        ElseIf RadioButtonCurves.Enabled Then
            RadioButtonCurves.Checked = True
        Else
            RadioButtonNone.Checked = True
        End If

    End Sub

    Private Sub LoadDataFromDB()
        ' Pooling=False opens a new physical connection on every Open.
        conn.ConnectionString = "Data Source=" & My.Settings.RemoteDataSource & ";Initial Catalog=" & My.Settings.RemoteCatalog & ";User ID=" & My.Settings.RemoteUser & ";Password=" & My.Settings.RemotePassword & ";Pooling=False;MultipleActiveResultSets=False"
        Try
            conn.Open()
            daClients = New SqlDataAdapter("select * from Clients", conn)
            ' The builder creates the insert, update and delete commands that daClients.Update
            ' uses. This only works if the SELECT returns a key column.
            Dim cb As New SqlCommandBuilder(daClients)
            dtClients.Clear()
            daClients.Fill(dtClients)
        Catch ex As SqlException
            MessageBox.Show("Connect to database failed" & ex.Message)
            Failed = True
        Catch ex As Exception
            MessageBox.Show("Load data encounters error!" & ex.Message)
            Failed = True
        Finally
            ' The connection is left closed. Fill opens and closes a closed connection on its own,
            ' and the handlers open it again where they need it.
            conn.Close()
        End Try
    End Sub

    Private Sub PopulateDataGridViewClients()
        ' No new row while binding: Mono's grid fails sizing the columns binding adds to it.
        Me.DataGridViewClients.AllowUserToAddRows = False
        bsClients.DataSource = dtClients
        Me.DataGridViewClients.DataSource = bsClients
        Me.DataGridViewClients.AllowUserToAddRows = True
    End Sub

    Private Sub PopulateLogin()
        Try
            Dim cb As New SqlCommandBuilder(daLogin)
            dtLogin.Clear()
            daLogin.Fill(dtLogin)
            bsLogin.DataSource = dtLogin
            Me.TextBoxID.DataBindings.Add("Text", bsLogin, "ClientID")
            Me.TextBoxUser.DataBindings.Add("Text", bsLogin, "User")
            Me.TextBoxPassword.DataBindings.Add("Text", bsLogin, "Password")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PopulateStations()
        Try
            Dim cb As New SqlCommandBuilder(daStations)
            ' No new row while refilled: Mono's grid then fails sizing new columns and loses rows.
            Me.DataGridViewStations.AllowUserToAddRows = False
            dtStations.Clear()
            daStations.Fill(dtStations)
            dtStations.Columns(0).DefaultValue = CurrentID
            bsStations.DataSource = dtStations
            Me.DataGridViewStations.DataSource = bsStations
            Me.DataGridViewStations.AllowUserToAddRows = True
            ' Column 0 is read-only because DataGridViewStations_RowEnter fills it with CurrentID.
            Me.DataGridViewStations.Columns(0).ReadOnly = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub PopulateData()
        Try
            Dim cb As New SqlCommandBuilder(daData)
            ' No new row while refilled: Mono's grid then fails sizing new columns and loses rows.
            Me.DataGridViewData.AllowUserToAddRows = False
            dtData.Clear()
            daData.Fill(dtData)
            bsData.DataSource = dtData
            Me.DataGridViewData.DataSource = bsData
            Me.DataGridViewData.AllowUserToAddRows = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonSaveClients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveClients.Click
        Try
            daClients.Update(dtClients)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub DataGridViewClients_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewClients.RowEnter
        CurrentID = Me.DataGridViewClients.Rows(e.RowIndex).Cells(0).Value & "" ' the new row holds DBNull
        Try
            Dim strL As String = "SELECT * FROM Login WHERE ClientID = @ClientID"
            daLogin = New SqlDataAdapter(strL, conn)
            daLogin.SelectCommand.Parameters.AddWithValue("@ClientID", CurrentID & "")
            PopulateLogin()
            Dim strS As String = "SELECT * FROM Stations WHERE ClientID = @ClientID"
            daStations = New SqlDataAdapter(strS, conn)
            daStations.SelectCommand.Parameters.AddWithValue("@ClientID", CurrentID & "")
            PopulateStations()
            Dim strD As String = "SELECT * FROM Data WHERE ClientID = @ClientID AND StationName = @StationName ORDER BY DateTime DESC"
            daData = New SqlDataAdapter(strD, conn)
            daData.SelectCommand.Parameters.AddWithValue("@ClientID", CurrentID & "")
            daData.SelectCommand.Parameters.AddWithValue("@StationName", Me.DataGridViewStations.CurrentRow.Cells(1).Value & "")
            PopulateData()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonSaveLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveLogin.Click
        If Me.TextBoxUser.TextLength = 0 Then
            MsgBox("A user name must be entered.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Me.TextBoxPassword.TextLength = 0 Then
            MsgBox("A password must be entered.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM Login WHERE ClientID = @ClientID", conn)
        cmd.Parameters.AddWithValue("@ClientID", CurrentID & "")
        If conn.State = ConnectionState.Closed Then conn.Open()
        Dim DReader As SqlClient.SqlDataReader = cmd.ExecuteReader
        ' Each client has one login row. When none exists it is inserted, otherwise it is updated
        ' in place.
        If DReader.HasRows = False Then
            ' A positional INSERT, so the Login columns must be ClientID, User, Password in that
            ' order.
            cmd = New SqlClient.SqlCommand("INSERT INTO Login VALUES (@ClientID, @User, @Password)", conn)
        Else
            ' User is a reserved word in T-SQL, so it has to stay bracketed.
            cmd = New SqlClient.SqlCommand("UPDATE Login SET [User] = @User, Password = @Password WHERE ClientID = @ClientID", conn)
        End If
        cmd.Parameters.AddWithValue("@ClientID", CurrentID & "")
        cmd.Parameters.AddWithValue("@User", TextBoxUser.Text)
        cmd.Parameters.AddWithValue("@Password", TextBoxPassword.Text)
        ' The reader must be closed before the next command runs, because
        ' MultipleActiveResultSets=False allows only one open reader per connection.
        DReader.Close()
        If conn.State = ConnectionState.Closed Then conn.Open()
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub ButtonSaveStations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveStations.Click
        Try
            daStations.Update(dtStations)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub DataGridViewClients_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DataGridViewClients.UserDeletingRow
        If MsgBox("Delete Record.  Are you sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            e.Cancel = True
        Else
            Dim cmdC As SqlClient.SqlCommand
            Try
                ' The client row is deleted first, then its Login, Stations, Data and Images rows.
                ' Each statement runs on its own.
                cmdC = New SqlClient.SqlCommand("DELETE FROM Clients WHERE ClientID = @ClientID", conn)
                cmdC.Parameters.AddWithValue("@ClientID", e.Row.Cells(0).Value & "")
                If conn.State = ConnectionState.Closed Then conn.Open()
                cmdC.ExecuteNonQuery()
                cmdC = New SqlClient.SqlCommand("DELETE FROM Login WHERE ClientID = @ClientID", conn)
                cmdC.Parameters.AddWithValue("@ClientID", e.Row.Cells(0).Value & "")
                cmdC.ExecuteNonQuery()
                cmdC = New SqlClient.SqlCommand("DELETE FROM Stations WHERE ClientID = @ClientID", conn)
                cmdC.Parameters.AddWithValue("@ClientID", e.Row.Cells(0).Value & "")
                cmdC.ExecuteNonQuery()
                cmdC = New SqlClient.SqlCommand("DELETE FROM Data WHERE ClientID = @ClientID", conn)
                cmdC.Parameters.AddWithValue("@ClientID", e.Row.Cells(0).Value & "")
                cmdC.ExecuteNonQuery()
                cmdC = New SqlClient.SqlCommand("DELETE FROM Images WHERE ClientID = @ClientID", conn)
                cmdC.Parameters.AddWithValue("@ClientID", e.Row.Cells(0).Value & "")
                cmdC.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                e.Cancel = True
            End Try
        End If
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click

        If Me.TextBoxUser.TextLength = 0 Then
            MsgBox("There is no login user name.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Me.TextBoxPassword.TextLength = 0 Then
            MsgBox("There is no login password.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Me.DataGridViewStations.RowCount = 0 Then
            MsgBox("There is no station data.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ReviewRecords.GetSelectedRecords()
        ' A Counter below zero is treated as no records selected.
        If Counter < 0 Then
            MsgBox("There are no records selected.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        With ProgressDialog
            .Show(Me)
            ' The maximum is the last index, so N selected records give a maximum of N-1.
            .ProgressBar1.Maximum = SelectedRecords.GetUpperBound(0)
            .ProgressBar1.Value = 0
            .Label1.Text = "Sending Selected Data to the Client Database - Please Wait."
        End With

        Dim cmd As SqlClient.SqlCommand
        Dim cmdI As SqlClient.SqlCommand
        Dim strS As String
        Dim AirMax As Single
        For i = 0 To SelectedRecords.GetUpperBound(0)
            Try

                Current_Waveform = SelectedRecords(i)
                ' This is set before Decompression. CreateImage sets it again from the same check
                ' box.
                If CheckBoxUseHeadings.Checked = True Then
                    UseStoredHeadings = True
                Else
                    UseStoredHeadings = False
                End If

                Decompression(Current_Waveform, True)

                ProgressDialog.ProgressBar1.PerformStep()
                ' This lets the progress dialog repaint while the upload loop runs on the UI
                ' thread.
                My.Application.DoEvents()

                ' Only a positive air reading is converted, which keeps Log10 away from zero. Zero
                ' or negative readings are stored as 0.
                If MaxAmp(0) > 0 Then
                    Select Case My.Settings.AirUnits
                        Case 0 ' dB
                            ' Worked example: 0.002 / 2.0E-07 = 10000, Log10 gives 4, times 20
                            ' gives 80.
                            AirMax = CInt(20 * Math.Log10(Math.Abs(MaxAmp(0)) / 2.0E-07))
                        Case 1 ' Pascals
                            ' Format rounds to a string, which is then converted back into the
                            ' Single. For example, 1.2 becomes "1.20".
                            AirMax = Format(MaxAmp(0), "0.00")
                        Case 2 ' PSI
                            ' Worked example: 100 × 0.0145 = 1.45, formatted as "1.4500".
                            AirMax = Format((0.0145 * MaxAmp(0)), "0.0000")
                        Case 3 ' milliPSI
                            ' Worked example: 0.37 × 100 = 37. CInt rounds .5 to the even integer,
                            ' so 12.5 gives 12.
                            AirMax = CInt(100 * MaxAmp(0))
                    End Select
                Else
                    AirMax = 0.0
                End If

                ' From here Current_Waveform holds the .jpeg name, e.g. "A.dat" becomes "A.jpeg".
                Current_Waveform = System.IO.Path.ChangeExtension(Current_Waveform, "jpeg")

                CreateImage()

                ' With Add Image Only checked, the Data row is skipped but the Images row below is
                ' still inserted.
                If CheckBoxImageOnly.Checked = False Then
                    ' A positional INSERT, so the Data table's columns must follow this order of
                    ' 12 values.
                    cmd = New SqlClient.SqlCommand("INSERT INTO Data VALUES (@ClientID, @StationName, @EventNumber, @RecordDate, " & _
                                                   "@Amp1, @Hz1, @Amp2, @Hz2, @Amp3, @Hz3, @AirMax, @AirHz)", conn)
                    cmd.Parameters.AddWithValue("@ClientID", CurrentID & "")
                    cmd.Parameters.AddWithValue("@StationName", Me.DataGridViewStations.CurrentRow.Cells(1).Value & "")
                    cmd.Parameters.AddWithValue("@EventNumber", EventNumber)
                    cmd.Parameters.AddWithValue("@RecordDate", RecordDate & "")
                    ' Values are sent as formatted strings, so the stored precision is set here.
                    ' For example, a Hz of 12.345 is stored as "12.3".
                    cmd.Parameters.AddWithValue("@Amp1", Format(MaxAmp(1), My.Settings.UnitsFormat))
                    cmd.Parameters.AddWithValue("@Hz1", Format(MaxHz(1), "0.0"))
                    cmd.Parameters.AddWithValue("@Amp2", Format(MaxAmp(2), My.Settings.UnitsFormat))
                    cmd.Parameters.AddWithValue("@Hz2", Format(MaxHz(2), "0.0"))
                    cmd.Parameters.AddWithValue("@Amp3", Format(MaxAmp(3), My.Settings.UnitsFormat))
                    cmd.Parameters.AddWithValue("@Hz3", Format(MaxHz(3), "0.0"))
                    cmd.Parameters.AddWithValue("@AirMax", AirMax)
                    cmd.Parameters.AddWithValue("@AirHz", Format(MaxHz(0), "0.0"))
                    If conn.State = ConnectionState.Closed Then conn.Open()
                    cmd.Connection = conn
                    cmd.ExecuteNonQuery()
                End If

                cmdI = New SqlClient.SqlCommand("INSERT INTO Images VALUES (@ClientID, @StationName, @EventNumber, @RecordDate, @Image)", conn)
                cmdI.Parameters.AddWithValue("@ClientID", CurrentID & "")
                cmdI.Parameters.AddWithValue("@StationName", Me.DataGridViewStations.CurrentRow.Cells(1).Value & "")
                cmdI.Parameters.AddWithValue("@EventNumber", EventNumber)
                cmdI.Parameters.AddWithValue("@RecordDate", RecordDate & "")
                ' The size comes from the JPEG bytes that CreateImage has just encoded for this
                ' record.
                cmdI.Parameters.Add("@Image", SqlDbType.Image, uploadImage.Length).Value = uploadImage
                If conn.State = ConnectionState.Closed Then conn.Open()
                cmdI.Connection = conn
                cmdI.ExecuteNonQuery()

            Catch ex As Exception
                ' Answering No skips the remaining records. The grid is still refreshed and the
                ' dialog still closed.
                If MsgBox(ex.Message & vbCrLf & vbCrLf & "Continue?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then GoTo DoneSending
            End Try

        Next

DoneSending:
        strS = "SELECT * FROM Data WHERE ClientID = @ClientID AND StationName = @StationName ORDER BY DateTime DESC"
        daData = New SqlDataAdapter(strS, conn)
        daData.SelectCommand.Parameters.AddWithValue("@ClientID", CurrentID & "")
        daData.SelectCommand.Parameters.AddWithValue("@StationName", Me.DataGridViewStations.CurrentRow.Cells(1).Value & "")
        PopulateData()

        ProgressDialog.Close()

    End Sub

    Private Sub DataGridViewStations_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewStations.RowEnter
        ' Writing CurrentID into a new station row links it to the current client when the
        ' stations are saved. Mono's new row has no data row yet (this throws); there the column's
        ' default, set in PopulateStations, gives it the ID.
        Try
            Me.DataGridViewStations.Rows(e.RowIndex).Cells(0).Value = CurrentID
            Dim strS As String = "SELECT * FROM Data WHERE ClientID = @ClientID AND StationName = @StationName ORDER BY DateTime DESC"
            daData = New SqlDataAdapter(strS, conn)
            daData.SelectCommand.Parameters.AddWithValue("@ClientID", CurrentID & "")
            daData.SelectCommand.Parameters.AddWithValue("@StationName", Me.DataGridViewStations.Rows(e.RowIndex).Cells(1).Value & "")
            PopulateData()
        Catch ex As Exception
        End Try
    End Sub

    ' Mono's grid removes the selected rows on the Delete key without raising UserDeletingRow, so
    ' their database rows would stay: the key raises it here first; a row the user keeps is unselected,
    ' so the grid leaves it.
    Private Sub Grids_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewClients.KeyDown, DataGridViewStations.KeyDown, DataGridViewData.KeyDown
        If e.KeyCode <> Keys.Delete Then Exit Sub
        For Each row As DataGridViewRow In CType(sender, DataGridView).SelectedRows.Cast(Of DataGridViewRow).ToList()
            Dim args As New DataGridViewRowCancelEventArgs(row)
            If sender Is DataGridViewClients Then DataGridViewClients_UserDeletingRow(sender, args)
            If sender Is DataGridViewStations Then DataGridViewStations_UserDeletingRow(sender, args)
            If sender Is DataGridViewData Then DataGridViewData_UserDeletingRow(sender, args)
            If args.Cancel AndAlso row.DataGridView IsNot Nothing Then row.Selected = False
        Next
    End Sub

    Private Sub DataGridViewData_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DataGridViewData.UserDeletingRow
        If MsgBox("Delete Record(s).  Are you sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            e.Cancel = True
        Else
            Dim cmd As SqlClient.SqlCommand
            Try
                ' Data and Images rows are matched by ClientID, StationName and DateTime.
                cmd = New SqlClient.SqlCommand("DELETE FROM Data WHERE ClientID = @ClientID AND StationName = @StationName AND DateTime = @DateTime", conn)
                cmd.Parameters.AddWithValue("@ClientID", CurrentID & "")
                cmd.Parameters.AddWithValue("@StationName", e.Row.Cells("StationName").Value & "")
                cmd.Parameters.AddWithValue("@DateTime", e.Row.Cells("DateTime").Value)
                If conn.State = ConnectionState.Closed Then conn.Open()
                cmd.ExecuteNonQuery()
                daData.Update(dtData)
                cmd = New SqlClient.SqlCommand("DELETE FROM Images WHERE ClientID = @ClientID AND StationName = @StationName AND DateTime = @DateTime", conn)
                cmd.Parameters.AddWithValue("@ClientID", CurrentID & "")
                cmd.Parameters.AddWithValue("@StationName", e.Row.Cells("StationName").Value & "")
                cmd.Parameters.AddWithValue("@DateTime", e.Row.Cells("DateTime").Value)
                If conn.State = ConnectionState.Closed Then conn.Open()
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' After the Headings dialog closes, the current RecordHeadings are shown in the box.
        Headings.ShowDialog()
        RichTextBoxHeadings.Text = RecordHeadings

    End Sub

    Private Sub CreateImage()
        UseStoredHeadings = Me.CheckBoxUseHeadings.Checked

        Dim PE As PrintPageEventArgs = Nothing
        Dim ImageGraphics As Graphics
        Dim ReportImage As Bitmap
        ' Any setting other than None or FFT maps to Process_Type 2.
        If My.Settings.RemoteImageAnalysis = "None" Then
            Process_Type = DataType.Standard
        ElseIf My.Settings.RemoteImageAnalysis = "FFT" Then
            Process_Type = DataType.FastFourier
        Else
            Process_Type = DataType.ZeroCrossing
        End If

        DisplayedWindowLeft = Window_Left
        DisplayedWindowRight = Window_Right
        ' Worked example: Left 100 and Right 600 give a width of 500.
        DisplayedWindowWidth = Window_Right - Window_Left

        With docToPrint.DefaultPageSettings
            ' Set default page setting to settings from frmSettings
            .Margins.Left = My.Settings.ReportMarginLeft
            .Margins.Right = My.Settings.ReportMarginRight
            .Margins.Bottom = My.Settings.ReportMarginBottom
            .Margins.Top = My.Settings.ReportMarginTop
            .Landscape = My.Settings.ReportLandscape
        End With
        If docToPrint.DefaultPageSettings.Landscape = False Then
            ' Page size plus margins, scaled by DPI. Worked example, portrait: (850 + 100 + 100) ×
            ' 2 = 2100 pixels wide. Landscape swaps the two sums.
            ReportImage = New Bitmap(CInt((docToPrint.DefaultPageSettings.PaperSize.Width + docToPrint.DefaultPageSettings.Margins.Left + docToPrint.DefaultPageSettings.Margins.Right) * My.Settings.DPI), CInt((docToPrint.DefaultPageSettings.PaperSize.Height + docToPrint.DefaultPageSettings.Margins.Top + docToPrint.DefaultPageSettings.Margins.Bottom) * My.Settings.DPI))
        Else
            ReportImage = New Bitmap(CInt((docToPrint.DefaultPageSettings.PaperSize.Height + docToPrint.DefaultPageSettings.Margins.Top + docToPrint.DefaultPageSettings.Margins.Bottom) * My.Settings.DPI), CInt((docToPrint.DefaultPageSettings.PaperSize.Width + docToPrint.DefaultPageSettings.Margins.Left + docToPrint.DefaultPageSettings.Margins.Right) * My.Settings.DPI))
        End If

        ' Worked example: a DPI setting of 2 gives 192 dots per inch.
        ReportImage.SetResolution(My.Settings.DPI * 96, My.Settings.DPI * 96)
        ImageGraphics = Graphics.FromImage(ReportImage)
        ImageGraphics.Clear(Color.White)
        ImageGraphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ImageGraphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality

        DrawLogo(PE, ImageGraphics, docToPrint)

        DoPrint(PE, 0, docToPrint, Me)
        ' The image is placed at the top-left margin, scaled by the same DPI factor as the bitmap.
        ImageGraphics.DrawImage(GlobalImage, New Point(docToPrint.DefaultPageSettings.Margins.Left * My.Settings.DPI, docToPrint.DefaultPageSettings.Margins.Top * My.Settings.DPI))

        Dim ImageStream As MemoryStream = New MemoryStream
        ReportImage.Save(ImageStream, ImageFormat.Jpeg)
        ' uploadImage is replaced on every call, so it must be created before each Images insert.
        uploadImage = ImageStream.ToArray()
        ImageStream.Dispose()
        ImageGraphics.Dispose()
        ReportImage.Dispose()
    End Sub


    Private Sub RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCurves.CheckedChanged, RadioButtonFFT.CheckedChanged, RadioButtonNone.CheckedChanged
        ' The setting stores the radio button's Text. "None", "FFT" and "Curves" must stay equal
        ' to the strings compared in Load and CreateImage. Setting Checked in Load also fires this
        ' handler. The designer's check of None fires it too, before the button has its text, which
        ' would clear the stored choice: only a window that exists stores it.
        If IsHandleCreated Then My.Settings.RemoteImageAnalysis = sender.text.ToString
    End Sub

    Private Sub ListBoxCurves_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxCurves.SelectedIndexChanged
        Try
            My.Settings.SelectedCurve = CType(ListBoxCurves.SelectedItem, String)
        Catch ex As Exception
            MsgBox("There was an error selecting the curve: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub DataGridViewStations_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles DataGridViewStations.UserDeletingRow
        If MsgBox("Delete Record.  Are you sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            e.Cancel = True
            Exit Sub
        End If

        ' The station name is read before the update, and its Data and Images rows are removed by
        ' that name.
        Dim StationToDelete As String = e.Row.Cells(1).Value
        Dim cmd As SqlClient.SqlCommand

        Try
            CType(e.Row.DataBoundItem, DataRowView).Row.Delete()
            e.Cancel = True
            daStations.Update(dtStations)
            cmd = New SqlClient.SqlCommand("DELETE FROM Data WHERE ClientID = @ClientID AND StationName = @StationName", conn)
            cmd.Parameters.AddWithValue("@ClientID", CurrentID & "")
            cmd.Parameters.AddWithValue("@StationName", StationToDelete & "")
            If conn.State = ConnectionState.Closed Then conn.Open()
            cmd.ExecuteNonQuery()
            cmd = New SqlClient.SqlCommand("DELETE FROM Images WHERE ClientID = @ClientID AND StationName = @StationName", conn)
            cmd.Parameters.AddWithValue("@ClientID", CurrentID & "")
            cmd.Parameters.AddWithValue("@StationName", StationToDelete & "")
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

End Class
