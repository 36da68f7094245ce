' Handles one form's field validation, serial reception, SMS test sending, printing of two grids
' and a text log, and saving of grid data, log text and two datasets to disk. Printing follows the
' PrintDocument model: a print button resets PageNumber and PrintStartRow and calls Print, and
' each PrintPage handler draws from PrintStartRow until the page is full. When a page fills, the
' handler stores the next index and sets HasMorePages so it is called again. PrintStartRow is
' shared by all three print handlers, so each job needs that reset before it starts. SaveData
' writes both datasets to XML and is called by the toolbar save button and the four navigator move
' buttons.
Imports System.IO
Imports System.Drawing.Printing
Partial Public Class AutoReceive
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index of the first grid row or log line to draw on the next printed page. It is set to 0
    ''' before a job and after the last page, and to the row after the last one drawn when a page
    ''' fills.
    ''' </summary>
    Private PrintStartRow As Integer



    ''' <summary>
    ''' Runs only when email sending is checked. An empty or non-date end time cancels the focus
    ''' change and shows an error. If a start time is entered and the end is less than 60 minutes
    ''' after it, the user is asked, and answering No keeps focus in the box. For example, start
    ''' 08:00 and end 08:30 give a difference of 30, so the prompt appears. An end time earlier than
    ''' the start gives a negative difference and also prompts.
    ''' </summary>
    Private Sub TextBoxEmailEndTime_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxEmailEndTime.Validating
        Try
            If CheckBoxSendEmail.Checked = True Then
                If TextBoxEmailEndTime.TextLength = 0 Then
                    ErrorProvider1.SetError(sender, "If this option is checked a time value must be entered ranging from 00:00 to 23:59.")
                    e.Cancel = True
                ElseIf IsDate(TextBoxEmailEndTime.Text) = False Then
                    ErrorProvider1.SetError(sender, "The value must be a valid time from 00:00 to 23:59.")
                    e.Cancel = True
                ElseIf TextBoxEmailStartTime.TextLength > 0 Then
                    ' CDate on the start text throws if that text is not a date, and the Catch
                    ' below then shows the exception message on this box.
                    If DateDiff(DateInterval.Minute, CDate(TextBoxEmailStartTime.Text), CDate(TextBoxEmailEndTime.Text)) < 60 Then
                        If MsgBox("The time difference is less than 60 minutes.  Is this okay?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            e.Cancel = True
                        End If
                    End If
                Else
                    ' Reached only when no start time is entered, and clears any earlier error on
                    ' this box.
                    ErrorProvider1.SetError(sender, "")
                End If
            End If

        Catch ex As Exception
            ' After an exception the message is shown but e.Cancel is left unchanged, so focus may
            ' still leave.
            ErrorProvider1.SetError(sender, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the length is checked, so any non-empty text passes and the folder is not tested for
    ''' existence.
    ''' </summary>
    Private Sub TextBoxImageFolder_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxImageFolder.Validating
        Try
            If TextBoxImageFolder.TextLength = 0 Then
                ErrorProvider1.SetError(sender, "You should explicitly specify the folder to store the images.")
                e.Cancel = True
            Else
                ErrorProvider1.SetError(sender, "")
            End If
        Catch ex As Exception
            ErrorProvider1.SetError(sender, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gathers text with ReadExisting until a complete message is buffered or 3 seconds pass with
    ''' nothing new. The accumulated buffer is then handed to GetIncoming.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ' Time to read the serial port stream.  The stream
        ' is basically an Ascii string.

        Dim SerialIn As String
        SerialIn = ""
        Try
            Dim start As Single
            ' Timer counts seconds since midnight. Because start is reset whenever bytes arrive,
            ' the 3-second limit measures idle time, not total time.
            start = DateAndTime.Timer
            Do
                Dim Received As String = SerialPort1.ReadExisting()
                SerialIn += Received
                If Received.Length > 0 Then start = DateAndTime.Timer
                ' Set on every pass of the loop, whether or not anything was read.
                FromSerial = True

                ' A message counts as complete once 16 characters starting at "YX " are buffered.
                ' With "YX " at position 1, Len must reach 16.
                If InStr(SerialIn, "YX ") > 0 And Len(SerialIn) >= InStr(SerialIn, "YX ") + 15 Then
                    ' The whole buffer is passed, including any characters before "YX " and any
                    ' after the 16.
                    GetIncoming(SerialIn, SerialStream)
                    SerialIn = ""
                    Exit Do
                End If
            Loop Until DateAndTime.Timer - start > 3
        Catch ex As Exception
            ' Errors go to SetText with a line break rather than to a message box.
            SetText(ex.Message & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' CInt throws on empty or non-numeric text, such as while typing. The exception is ignored, so
    ''' the setting keeps its last valid value.
    ''' </summary>
    Private Sub TextBoxSerialBaud_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSerialBaud.TextChanged
        Try
            My.Settings.AutoSerialBaud = CInt(TextBoxSerialBaud.Text)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sends a test SMS with text-mode AT commands. AT+CMGF=1 selects text mode, then the command
    ''' prefix from TextBoxSMSString is sent with the number, then the message text ending in
    ''' Chr(26) (Ctrl+Z), which tells the modem to send. Each write is followed by a one-second wait
    ''' to give the modem time. SerialPort2 is used when the SMS port differs from the receive port;
    ''' otherwise SerialPort1 is used and switched back to the receive baud afterwards.
    ''' </summary>
    Private Sub ButtonTestSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTestSMS.Click
        Dim PortIsOpen As Boolean
        If AutoSerialPort <> SMSSerialPort Then
            PortIsOpen = SerialPort2.IsOpen
            If PortIsOpen = False Then
                SerialPort2.PortName = SMSSerialPort
                SerialPort2.BaudRate = CInt(TextBoxSMSBaud.Text)
                SerialPort2.DtrEnable = False
                SerialPort2.Open()
            End If
            SerialPort2.Write("AT+CMGF=1" & Chr(13))
            publicEvents.Start = DateAndTime.Timer
            ' Busy wait with no DoEvents, so the form does not respond for each second.
            Do
            Loop Until DateAndTime.Timer - publicEvents.Start > 1
            SerialPort2.Write(TextBoxSMSString.Text & TextBoxTestSMSNumber.Text & Chr(13))
            publicEvents.Start = DateAndTime.Timer
            Do
            Loop Until DateAndTime.Timer - publicEvents.Start > 1
            SerialPort2.Write(TextBoxSMSText.Text & Chr(26) & Chr(13))
        Else
            PortIsOpen = SerialPort1.IsOpen
            If PortIsOpen = False Then
                ' Port settings are applied only if the port was closed; an already open
                ' SerialPort1 keeps its current settings for the SMS writes.
                SerialPort1.BaudRate = CInt(TextBoxSMSBaud.Text)
                SerialPort1.DtrEnable = False
                SerialPort1.PortName = SMSSerialPort
                SerialPort1.Open()
            End If
            SerialPort1.Write("AT+CMGF=1" & Chr(13))
            publicEvents.Start = DateAndTime.Timer
            Do
                ' DoEvents keeps the form responsive and lets other events run during the
                ' one-second wait.
                My.Application.DoEvents()
            Loop Until DateAndTime.Timer - publicEvents.Start > 1
            SerialPort1.Write(TextBoxSMSString.Text & TextBoxTestSMSNumber.Text & Chr(13))
            publicEvents.Start = DateAndTime.Timer
            Do
                My.Application.DoEvents()
            Loop Until DateAndTime.Timer - publicEvents.Start > 1
            SerialPort1.Write(TextBoxSMSText.Text & Chr(26) & Chr(13))

        End If
        ' No modem reply is read, so this appears as soon as the writes return.
        MsgBox("The test SMS text message was sent.")
        If AutoSerialPort <> SMSSerialPort Then
            PortIsOpen = SerialPort2.IsOpen
            If PortIsOpen = True Then
                ' Closing and reopening gives the port fresh, empty buffers after the command
                ' exchange.
                SerialPort2.Close()
                SerialPort2.Open()
            End If
        Else
            PortIsOpen = SerialPort1.IsOpen
            If PortIsOpen = True Then
                SerialPort1.Close()
                SerialPort1.Open()
            End If
            ' Restores the receive baud from TextBoxSerialBaud. SerialPort allows the rate to be
            ' changed while the port is open.
            SerialPort1.BaudRate = CInt(TextBoxSerialBaud.Text)
        End If
        If SerialPort2.IsOpen = True And AutoSerialPort <> SMSSerialPort Then
            SerialPort2.Close()
            SerialPort2.Open()
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the receive baud: invalid text is ignored and the last valid value stays
    ''' saved.
    ''' </summary>
    Private Sub TextBoxSMSBaud_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSMSBaud.TextChanged
        Try
            My.Settings.SerialSMSBaud = CInt(TextBoxSMSBaud.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ListBoxSerialPort_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxSerialPort.SelectedValueChanged
        ' The port name stored here is compared with SMSSerialPort in ButtonTestSMS_Click to
        ' decide which SerialPort object to use.
        AutoSerialPort = CStr(ListBoxSerialPort.SelectedItem)
    End Sub


    Private Sub ListBoxSerialSMSPort_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxSerialSMSPort.SelectedValueChanged
        SMSSerialPort = CStr(ListBoxSerialSMSPort.SelectedItem)
    End Sub

    Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearGrid.Click
        DataGridView1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' PageNumber and PrintStartRow are reset before Print, so each job starts at row 0 with page
    ''' 1.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintGrid.Click
        PrintDialog1.Document = docToPrint
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            PageNumber = 0
            PrintStartRow = 0
            docToPrint.Print()
        End If

    End Sub

    Private Sub docToPrint_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docToPrint.PrintPage
        ' With OriginAtMargins, (0,0) is the top-left margin corner, so x and y below are measured
        ' inside the margins.
        docToPrint.OriginAtMargins = True
        Dim PrintPage As PageSettings = docToPrint.DefaultPageSettings

        Dim CenterOfPage As Integer
        Dim RightEdge As Integer
        Dim StringFormat As StringFormat
        Dim x As Integer
        Dim y As Integer
        Dim MaxHeight As Integer

        If PrintPage.Landscape = False Then
            ' Sizes are in hundredths of an inch: the paper less the margins, e.g. letter height
            ' 1100 with top and bottom margins of 100 gives 900 (Mono leaves PrintableArea empty).
            MaxHeight = PrintPage.PaperSize.Height - PrintPage.Margins.Top - PrintPage.Margins.Bottom
            RightEdge = PrintPage.PaperSize.Width - PrintPage.Margins.Left - PrintPage.Margins.Right
            CenterOfPage = RightEdge / 2
        Else
            ' In landscape the paper's height becomes the usable width and its width the usable
            ' height.
            RightEdge = PrintPage.PaperSize.Height - PrintPage.Margins.Left - PrintPage.Margins.Right
            MaxHeight = PrintPage.PaperSize.Width - PrintPage.Margins.Top - PrintPage.Margins.Bottom
            CenterOfPage = RightEdge / 2
        End If
        PrintPage = Nothing

        If My.Settings.UseLogo = True Then publicEvents.DrawLogo(e, e.Graphics, docToPrint)


        StringFormat = New StringFormat
        StringFormat.Alignment = StringAlignment.Near

        ' x and y are still 0 here, so the title sits at the top-left of the margin area on every
        ' page.
        e.Graphics.DrawString("Auto Receive Data Grid", _
                       My.Settings.ReportHeadingsFont, Brushes.Black, x, y, StringFormat)

        ' Skips two heading-line heights. The Single result is rounded when stored in the Integer
        ' y.
        y = y + 2 * e.Graphics.MeasureString("T", My.Settings.ReportHeadingsFont).Height

        Dim stringFont As New System.Drawing.Font("Arial", 8)
        x = 0
        Dim colCount As Integer

        For colCount = 0 To DataGridView1.ColumnCount - 1
            e.Graphics.DrawString(DataGridView1.Columns.Item(colCount).HeaderText, stringFont, Brushes.Black, x, y)
            x = x + DataGridView1.Columns.Item(colCount).Width
            ' Adds 10 units of space after the first column. The row loop adds the same amount, so
            ' values line up under their headers.
            If colCount = 0 Then x = x + 10
        Next

        y = y + DataGridView1.ColumnHeadersHeight

        Dim rowCount As Integer

        ' Starts at PrintStartRow, so a continuation page resumes after the last row drawn on the
        ' previous page.
        For rowCount = PrintStartRow To DataGridView1.Rows.Count - 1
            x = 0
            For colCount = 0 To DataGridView1.ColumnCount - 1
                e.Graphics.DrawString(DataGridView1.Rows.Item(rowCount).Cells.Item(colCount).Value, _
                            stringFont, Brushes.Black, x, y, StringFormat)
                x = x + DataGridView1.Columns.Item(colCount).Width
                If colCount = 0 Then x = x + 10
            Next
            ' Row 0's height is used for every row. The page ends once two more rows would not
            ' fit, leaving room for the page number. For example, with MaxHeight 900, row height
            ' 22 and y 860, 860 + 44 = 904 is not below 900, so this row is the page's last.
            If y + 2 * DataGridView1.Rows.Item(0).Height < MaxHeight Then
                y = y + DataGridView1.Rows.Item(0).Height
            Else
                PageNumber = PageNumber + 1
                y = MaxHeight
                x = RightEdge
                e.Graphics.DrawString("Page: " & PageNumber, stringFont, Brushes.Black, x, y, StringFormat)
                e.HasMorePages = True
                ' HasMorePages makes PrintDocument call this handler again, and this index tells
                ' it where to continue.
                PrintStartRow = rowCount + 1
                Exit For
            End If
        Next
        ' The For counter ends one past the last index only when the loop runs to completion, so
        ' this block draws only on the final page. An empty grid also reaches it: the loop is
        ' skipped, rowCount stays 0, 0 > -1 holds, and a header-only page 1 is printed.
        If rowCount > DataGridView1.Rows.Count - 1 Then
            PageNumber = PageNumber + 1
            y = MaxHeight
            x = RightEdge
            e.Graphics.DrawString("Page: " & PageNumber, stringFont, Brushes.Black, x, y, StringFormat)
            ' Reset so a later job starts from the first row.
            PrintStartRow = 0
        End If


    End Sub

    ''' <summary>
    ''' Same layout and paging as the data grid printout, but it prints DataGridViewEvents under its
    ''' own title. It shares PrintStartRow and PageNumber with the other print handlers.
    ''' </summary>
    Private Sub PrintEvents_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintEvents.PrintPage
        PrintEvents.OriginAtMargins = True
        Dim PrintPage As PageSettings = PrintEvents.DefaultPageSettings

        Dim CenterOfPage As Integer
        Dim RightEdge As Integer
        Dim StringFormat As StringFormat
        Dim x As Integer
        Dim y As Integer
        Dim MaxHeight As Integer

        If PrintPage.Landscape = False Then
            MaxHeight = PrintPage.PaperSize.Height - PrintPage.Margins.Top - PrintPage.Margins.Bottom
            RightEdge = PrintPage.PaperSize.Width - PrintPage.Margins.Left - PrintPage.Margins.Right
            CenterOfPage = RightEdge / 2
        Else
            RightEdge = PrintPage.PaperSize.Height - PrintPage.Margins.Left - PrintPage.Margins.Right
            MaxHeight = PrintPage.PaperSize.Width - PrintPage.Margins.Top - PrintPage.Margins.Bottom
            CenterOfPage = RightEdge / 2
        End If
        PrintPage = Nothing

        If My.Settings.UseLogo = True Then publicEvents.DrawLogo(e, e.Graphics, docToPrint)


        StringFormat = New StringFormat
        StringFormat.Alignment = StringAlignment.Near

        e.Graphics.DrawString("Auto Receive Event Data Grid", _
                       My.Settings.ReportHeadingsFont, Brushes.Black, x, y, StringFormat)

        y = y + 2 * e.Graphics.MeasureString("T", My.Settings.ReportHeadingsFont).Height

        Dim stringFont As New System.Drawing.Font("Arial", 8)
        x = 0
        Dim colCount As Integer

        For colCount = 0 To DataGridViewEvents.ColumnCount - 1
            e.Graphics.DrawString(DataGridViewEvents.Columns.Item(colCount).HeaderText, stringFont, Brushes.Black, x, y)
            x = x + DataGridViewEvents.Columns.Item(colCount).Width
            If colCount = 0 Then x = x + 10
        Next

        y = y + DataGridViewEvents.ColumnHeadersHeight

        Dim rowCount As Integer

        ' Resumes from the shared PrintStartRow, as in the data grid printout.
        For rowCount = PrintStartRow To DataGridViewEvents.Rows.Count - 1
            x = 0
            For colCount = 0 To DataGridViewEvents.ColumnCount - 1
                e.Graphics.DrawString(DataGridViewEvents.Rows.Item(rowCount).Cells.Item(colCount).Value, _
                            stringFont, Brushes.Black, x, y, StringFormat)
                x = x + DataGridViewEvents.Columns.Item(colCount).Width
                If colCount = 0 Then x = x + 10
            Next
            ' Same page-break test as the data grid: the page ends once two more row heights would
            ' not fit below MaxHeight.
            If y + 2 * DataGridViewEvents.Rows.Item(0).Height < MaxHeight Then
                y = y + DataGridViewEvents.Rows.Item(0).Height
            Else
                PageNumber = PageNumber + 1
                y = MaxHeight
                x = RightEdge
                e.Graphics.DrawString("Page: " & PageNumber, stringFont, Brushes.Black, x, y, StringFormat)
                e.HasMorePages = True
                PrintStartRow = rowCount + 1
                Exit For
            End If
        Next
        ' True only when every remaining row fit on this page, so the last page number is drawn
        ' here and the start row is reset.
        If rowCount > DataGridViewEvents.Rows.Count - 1 Then
            PageNumber = PageNumber + 1
            y = MaxHeight
            x = RightEdge
            e.Graphics.DrawString("Page: " & PageNumber, stringFont, Brushes.Black, x, y, StringFormat)
            PrintStartRow = 0
        End If
    End Sub

    ''' <summary>
    ''' Builds comma-separated text: a title line, a header line, then one line per row. Each row's
    ''' last column ends with a line break instead of a comma.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveGrid.Click
        If TextBoxLogPath.TextLength > 0 Then
            ' The backslash is appended to the text box itself, so the stored path keeps it. An
            ' empty path is left empty, and the file name is then taken relative to the current
            ' directory.
            If Strings.Right(TextBoxLogPath.Text, 1) <> "\" Then TextBoxLogPath.Text += "\"
        End If
        Dim OutString As String = "Auto Receive Data Summary" & vbCrLf
        For Each Column As DataGridViewColumn In DataGridView1.Columns
            If Column.Index <> DataGridView1.ColumnCount - 1 Then
                OutString &= Column.HeaderText & ","
            Else
                OutString &= Column.HeaderText & vbCrLf
            End If
        Next
        For Each row As DataGridViewRow In DataGridView1.Rows
            For Each Column As DataGridViewColumn In DataGridView1.Columns
                If Column.Index <> DataGridView1.ColumnCount - 1 Then
                    OutString &= row.Cells(Column.Index).Value & ","
                Else
                    OutString &= row.Cells(Column.Index).Value & vbCrLf

                End If
            Next
        Next
        ' Format "f" gives the full date with short time. Colons are replaced because Windows file
        ' names cannot contain them, so a time of 13:45 becomes 13.45. Append is False, so a
        ' second save in the same minute overwrites the file.
        My.Computer.FileSystem.WriteAllText(TextBoxLogPath.Text & "Auto Receive Data Log " & Format(Now(), "f").Replace(":", ".") & ".txt", OutString, False)
    End Sub

    ''' <summary>
    ''' Column 3 is compared as dates and every other column as text, with ties broken by column 2's
    ''' text. Setting Handled makes the grid use this result. For example, compared as dates "9:30"
    ''' comes before "10:05", while as text "10:05" would come first. CDate throws if a column 3
    ''' cell is not a date.
    ''' </summary>
    Private Sub DataGridView1_SortCompare(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles DataGridView1.SortCompare
        If e.Column.Index = 3 Then e.SortResult = Date.Compare(CDate(e.CellValue1), CDate(e.CellValue2)) _
        Else e.SortResult = String.Compare(e.CellValue1, e.CellValue2)
        If e.SortResult = 0 Then e.SortResult = String.Compare(DataGridView1.Rows(e.RowIndex1).Cells(2).Value, _
                                                            DataGridView1.Rows(e.RowIndex2).Cells(2).Value)
        e.Handled = True
    End Sub

    Private Sub ToolStripButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSave.Click
        SaveData()
    End Sub


    Private Sub ButtonClearText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearText.Click
        TextBoxLog.Clear()
    End Sub

    ''' <summary>
    ''' Same reset as the grid print, so the log prints from its first line as page 1.
    ''' </summary>
    Private Sub ButtonPrintText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintText.Click
        PrintDialog1.Document = PrintText
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            PageNumber = 0
            PrintStartRow = 0
            PrintText.Print()
        End If

    End Sub

    Private Sub Text_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintText.PrintPage
        ' Margins and orientation are taken from docToPrint's page settings, not from PrintText's
        ' own.
        docToPrint.OriginAtMargins = True
        Dim PrintPage As PageSettings = docToPrint.DefaultPageSettings

        Dim CenterOfPage As Integer
        Dim RightEdge As Integer
        Dim x As Integer
        Dim y As Integer
        Dim MaxHeight As Integer

        If PrintPage.Landscape = False Then
            MaxHeight = PrintPage.PaperSize.Height - PrintPage.Margins.Top - PrintPage.Margins.Bottom
            RightEdge = PrintPage.PaperSize.Width - PrintPage.Margins.Left - PrintPage.Margins.Right
            CenterOfPage = RightEdge / 2

        Else
            RightEdge = PrintPage.PaperSize.Height - PrintPage.Margins.Left - PrintPage.Margins.Right
            MaxHeight = PrintPage.PaperSize.Width - PrintPage.Margins.Top - PrintPage.Margins.Bottom
            CenterOfPage = RightEdge / 2

        End If
        PrintPage = Nothing

        If My.Settings.UseLogo = True Then publicEvents.DrawLogo(e, e.Graphics, docToPrint)

        Dim LogLines As String() = TextBoxLog.Lines
        Dim lineNumber As Integer
        ' Resumes from PrintStartRow, which here counts log lines rather than grid rows.
        For lineNumber = PrintStartRow To LogLines.GetUpperBound(0)
            e.Graphics.DrawString(Trim(LogLines(lineNumber)), TextBoxLog.Font, Brushes.Black, x, y)
            ' Line height is measured from "I" in the log's font. If it measures 15, a page with
            ' MaxHeight 900 holds 60 lines: after the 60th line y reaches 900 and the page breaks.
            y += e.Graphics.MeasureString("I", TextBoxLog.Font).Height
            If y >= MaxHeight Then
                PageNumber += 1
                y = MaxHeight
                x = RightEdge
                e.Graphics.DrawString("Page: " & PageNumber, TextBoxLog.Font, Brushes.Black, x, y)
                e.HasMorePages = True
                PrintStartRow = lineNumber + 1
                Exit For
            End If
        Next
        ' An empty log has upper bound -1, so the loop is skipped, lineNumber stays 0, and only a
        ' page number is printed.
        If lineNumber > LogLines.GetUpperBound(0) Then
            PageNumber += 1
            y = MaxHeight
            x = RightEdge
            e.Graphics.DrawString("Page: " & PageNumber, TextBoxLog.Font, Brushes.Black, x, y)
            PrintStartRow = 0
        End If

    End Sub

    Private Sub ButtonSaveText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveText.Click
        If TextBoxLogPath.TextLength > 0 Then
            If Strings.Right(TextBoxLogPath.Text, 1) <> "\" Then TextBoxLogPath.Text += "\"
        End If
        ' Writes the log text unchanged, using the same folder and timestamp naming as the grid
        ' save.
        My.Computer.FileSystem.WriteAllText(TextBoxLogPath.Text & "Auto Receive Connection Log " & Format(Now(), "f").Replace(":", ".") & ".txt", TextBoxLog.Text, False)
    End Sub


    Private Sub CheckBoxSendSMS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSendSMS.CheckedChanged
        If CheckBoxSendSMS.Checked = True Then
            ' Defaults to the whole day only for blank fields, so times already entered are kept.
            If TextBoxSMSStartTime.TextLength = 0 Then TextBoxSMSStartTime.Text = "00:00"
            If TextBoxSMSEndTime.TextLength = 0 Then TextBoxSMSEndTime.Text = "23:59"
        End If
    End Sub

    Private Sub CheckBoxSendEmail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSendEmail.CheckedChanged
        If CheckBoxSendEmail.Checked = True Then
            ' Same defaults as the SMS window, filling only blank start or end times.
            If TextBoxEmailStartTime.TextLength = 0 Then TextBoxEmailStartTime.Text = "00:00"
            If TextBoxEmailEndTime.TextLength = 0 Then TextBoxEmailEndTime.Text = "23:59"
        End If
    End Sub

    ''' <summary>
    ''' Every navigator move saves both datasets.
    ''' </summary>
    Private Sub BindingNavigatorMoveNextItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveNextItem.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' Writes each dataset's GetXml output, which holds the data without schema, to its own file in
    ''' AutoReceiveDataPath. File names are appended directly, so that setting must end with a path
    ''' separator. Each file has its own Try, so a failure on the first file does not stop the
    ''' second, and all errors are silently ignored.
    ''' </summary>
    Sub SaveData()
        Try
            ' A record just added or edited is written too.
            RecordsBindingSource.EndEdit()
            ' StreamWriter replaces any existing file, so each save overwrites the previous XML.
            Dim Writer As New StreamWriter(My.Settings.AutoReceiveDataPath & "AutoReceive.xml")
            Writer.Write(dsAutoReceive.GetXml)
            Writer.Flush()
            Writer.Close()
        Catch ex As Exception

        End Try
        ' Separate Try so the events file is still written after a failure on the first file.
        Try
            Dim Writer As New StreamWriter(My.Settings.AutoReceiveDataPath & "AutoReceiveEvents.xml")
            Writer.Write(dsEvents.GetXml)
            Writer.Flush()
            Writer.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BindingNavigatorMoveFirstItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveFirstItem.Click
        SaveData()
    End Sub

    Private Sub BindingNavigatorMoveLastItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveLastItem.Click
        SaveData()
    End Sub

    Private Sub BindingNavigatorMovePreviousItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMovePreviousItem.Click
        SaveData()
    End Sub


End Class
