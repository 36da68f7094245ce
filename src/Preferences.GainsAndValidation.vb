' Handles the preferences form's events, storing user choices in My.Settings. The remote-access
' and gains tables use the same flow: rows are read from an Access .mdb through DAO into a typed
' data set, written out as XML, and then read back from that file so the grid shows what was
' saved. Each Validating handler checks one text box. On failure it shows an ErrorProvider message
' and sets e.Cancel; on success it stores the absolute integer value and writes that back into the
' box. Start/end pairs read each other's current text, so the two boxes of a pair are checked
' against each other. The up/down buttons keep the shared Order array, ListBox1 and the four
' channel settings in the same order, and the help handlers build their text in the shared msg
' field.
Imports DAO


Partial Public Class Preferences
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads a chosen remote-access XML file. The setting and text box take the new path as soon as
    ''' OK is pressed, before the file is read, so a file that fails to load still becomes the
    ''' stored path.
    ''' </summary>
    Private Sub ButtonFindRemote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFindRemote.Click
        OpenFileDialog1.Title = "Open Remote Access XML Data File"
        OpenFileDialog1.Filter = "XML File|*.xml"
        ' Seeding the dialog with the stored path opens it on the current file.
        OpenFileDialog1.FileName = My.Settings.RemotePath

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.RemotePath = OpenFileDialog1.FileName
            TextBoxRemote.Text = My.Settings.RemotePath
            Try
                ' ReadXml adds rows to what the data set already holds, so clearing first keeps
                ' rows from an earlier file out of the grid.
                dsRemote.Clear()
                dsRemote.ReadXml(My.Settings.RemotePath)
                RemoteDataDataGridView.DataSource = dsRemote.Tables(0)
            Catch ex As Exception
                MsgBox("There was a problem opening the selected Remote Access XML data source.  It may not be the correct file.  The error is" & vbLf & vbLf & ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The output path is the .mdb path with its last three characters replaced by "xml", so
    ''' C:\Data\Phone.mdb is written as C:\Data\Phone.xml in the same folder.
    ''' </summary>
    Private Sub ButtonConvertRemote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConvertRemote.Click
        'This converts an old Phone Numbers database to an XLM database
        OpenFileDialog1.Title = "Open Phone Numbers MDB Database File to Convert"
        OpenFileDialog1.Filter = "Access Database File|*.mdb"
        OpenFileDialog1.FileName = My.Settings.RemotePath

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim RemoteAccessFile = Microsoft.VisualBasic.Left(OpenFileDialog1.FileName, Len(OpenFileDialog1.FileName) - 3) & "xml"
            ' Creating and closing a writer leaves an empty file at the target path before the
            ' database is opened, replacing any earlier file of that name.
            Dim xw As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(RemoteAccessFile)
            xw.Close()
            Dim dbEngine1 As DAO.DBEngine = New DAO.DBEngine

            dsRemote.Clear()
            Try
                Dim db As DAO.Database = dbEngine1.OpenDatabase(OpenFileDialog1.FileName)
                ' Rows arrive sorted by Name, and they are added, written and reloaded in that
                ' order.
                Dim RS As DAO.Recordset = db.OpenRecordset("SELECT * FROM [PhoneNumbers] ORDER BY Name")

                ' If the table has no rows, EOF is already true, nothing is added, and the file
                ' written below holds only the empty data set.
                If Not RS.EOF Then
                    RS.MoveFirst()
                    Do While Not RS.EOF
                        Dim NewRow As DataRow
                        NewRow = dsRemote.RemoteData.NewRow
                        ' Source columns are copied by position into columns 0 to 4 of RemoteData:
                        ' Name, Number, Com Port, File Code, Baud Rate. Reordering RemoteData's
                        ' columns would put values in the wrong fields.
                        NewRow.Item(0) = RS.Fields("Name").Value
                        NewRow.Item(1) = RS.Fields("Number").Value
                        NewRow.Item(2) = RS.Fields("Com Port").Value
                        NewRow.Item(3) = RS.Fields("File Code").Value
                        NewRow.Item(4) = RS.Fields("Baud Rate").Value
                        dsRemote.RemoteData.Rows.Add(NewRow)

                        RS.MoveNext()
                    Loop
                End If
                RS.Close()
                db.Close()

                ' Overwrites the empty file created above with the data set's XML.
                Dim sw As New System.IO.StreamWriter(RemoteAccessFile)
                sw.Write(dsRemote.GetXml)
                sw.Flush()
                sw.Close()
                Try
                    dsRemote.Clear()
                    ' Reloading from disk means the grid shows what the file actually holds. The
                    ' stored path changes only if this reload succeeds.
                    dsRemote.ReadXml(RemoteAccessFile)
                    RemoteDataDataGridView.DataSource = dsRemote.Tables(0)
                    My.Settings.RemotePath = RemoteAccessFile
                    TextBoxRemote.Text = My.Settings.RemotePath
                Catch ex As Exception
                    MsgBox("There was a problem opening the selected Remote Access XML data source.  It may not be the correct file.  The error is" & vbLf & vbLf & ex.Message, MsgBoxStyle.Critical)
                End Try

            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub ButtonSaveGains_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveGains.Click
        ' The relative name resolves against the process's current directory, and any existing
        ' Gains.XML there is overwritten with the grid's data set.
        Dim sw As New System.IO.StreamWriter("Gains.XML")
        sw.Write(dsGains.GetXml)
        sw.Flush()
        sw.Close()
    End Sub

    ''' <summary>
    ''' Follows the same convert, write and reload steps as the phone-number conversion. The output
    ''' name is always Gains.XML in the current directory, wherever the .mdb lives, and no setting
    ''' is changed.
    ''' </summary>
    Private Sub ButtonConvertGains_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConvertGains.Click
        'This converts an old Special Gains databases to an XLM database
        OpenFileDialog1.Title = "Open Gains MDB Database File to Convert"
        OpenFileDialog1.Filter = "Access Database File|*.mdb"
        OpenFileDialog1.FileName = "SpecialGains.mdb"

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim GainsAccessFile = "Gains.XML"
            ' Leaves an empty Gains.XML before the .mdb is read, replacing any existing one.
            Dim xw As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(GainsAccessFile)
            xw.Close()
            Dim dbEngine1 As DAO.DBEngine = New DAO.DBEngine

            dsGains.Clear()
            Try
                Dim db As DAO.Database = dbEngine1.OpenDatabase(OpenFileDialog1.FileName)
                ' Rows arrive sorted by SerialNumber. SerialNumber and Gain go into columns 0 and
                ' 1 of GainsTable.
                Dim RS As DAO.Recordset = db.OpenRecordset("SELECT * FROM [SpecialGains] ORDER BY SerialNumber")

                If Not RS.EOF Then
                    RS.MoveFirst()
                    Do While Not RS.EOF
                        Dim xrow As DataRow = dsGains.GainsTable.NewRow()
                        xrow.Item(0) = RS.Fields("SerialNumber").Value
                        xrow.Item(1) = RS.Fields("Gain").Value
                        dsGains.GainsTable.Rows.Add(xrow)
                        RS.MoveNext()

                    Loop
                End If
                RS.Close()
                db.Close()
                Dim sw As New System.IO.StreamWriter(GainsAccessFile)
                sw.Write(dsGains.GetXml)
                sw.Flush()
                sw.Close()
                Try
                    dsGains.Clear()
                    ' Reading the file back makes the grid match what was written.
                    dsGains.ReadXml(GainsAccessFile)
                    GainsDataGridView.DataSource = dsGains.Tables(0)
                Catch ex As Exception
                    MsgBox("There was a problem opening the Gains XML data source.  It may not be the correct file.  The error is" & vbLf & vbLf & ex.Message, MsgBoxStyle.Critical)
                End Try

            Catch ex As Exception

            End Try
        End If
    End Sub
    '*******************************************************************************************
    Private Sub WhatisResponseTimeout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatisResponseTimeout.Click
        ' msg is a shared field that the help handlers assign and then show.
        msg = "There will be a delay between the time a command is sent to the seismograph and a response is received.  This delay is called latency.  "
        msg += "The latency can vary significantly based on the type of connection, i.e. dierct, dial-up, TCP.  "
        msg += "The response timeout setting specifies how long the program will wait for a response from the seismograph after a command is sent.  The default is 12 seconds."
        MsgBox(msg, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Compares against the end box's current text. With an end of 100, a start of 10 is saved, a
    ''' start of 100 is refused, and "-5" passes the check and is stored as 5.
    ''' </summary>
    Private Sub TextBoxStartFFT_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxStartFFT.Validating
        If Not IsNumeric(TextBoxStartFFT.Text) Or TextBoxStartFFT.TextLength = 0 Then
            ErrorProvider1.SetError(TextBoxStartFFT, "The starting FFT value must be numeric and greater than 0.")
            ' Cancelling keeps focus in this box until the entry passes.
            e.Cancel = True
        ElseIf CInt(TextBoxStartFFT.Text) >= CInt(TextBoxEndFFT.Text) Then
            ErrorProvider1.SetError(TextBoxStartFFT, "The starting FFT value must be less than the ending FFT value.")
            e.Cancel = True
        Else
            ' An empty string removes the error icon from the box.
            ErrorProvider1.SetError(TextBoxStartFFT, "")
            ' CInt rounds rather than truncates, so 7.6 is stored as 8.
            My.Settings.StartFFTHz = Math.Abs(CInt(TextBoxStartFFT.Text))
            TextBoxStartFFT.Text = Math.Abs(CInt(TextBoxStartFFT.Text))
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the start check. With a start of 10, an end of 10 is refused and 11 is saved.
    ''' </summary>
    Private Sub TextBoxEndFFT_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxEndFFT.Validating
        If Not IsNumeric(TextBoxEndFFT.Text) Or TextBoxEndFFT.TextLength = 0 Then
            ErrorProvider1.SetError(TextBoxEndFFT, "The ending FFT value must be numeric.")
            e.Cancel = True
        ElseIf CInt(TextBoxEndFFT.Text) <= CInt(TextBoxStartFFT.Text) Then
            ErrorProvider1.SetError(TextBoxEndFFT, "The ending FFT value must be greater than the starting FFT value.")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(TextBoxEndFFT, "")
            My.Settings.EndFFTHz = Math.Abs(CInt(TextBoxEndFFT.Text))
            TextBoxEndFFT.Text = Math.Abs(CInt(TextBoxEndFFT.Text))
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the FFT start box, applied to the curves range and its end box.
    ''' </summary>
    Private Sub TextBoxStartCurves_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxStartCurves.Validating
        If Not IsNumeric(TextBoxStartCurves.Text) Or TextBoxStartCurves.TextLength = 0 Then
            ErrorProvider1.SetError(TextBoxStartCurves, "The starting curves value must be numeric and greater than 0.")
            e.Cancel = True
        ElseIf CInt(TextBoxStartCurves.Text) >= CInt(TextBoxEndCurves.Text) Then
            ErrorProvider1.SetError(TextBoxStartCurves, "The starting curves value must be less than the ending curves value.")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(TextBoxStartCurves, "")
            My.Settings.StartCurvesHz = Math.Abs(CInt(TextBoxStartCurves.Text))
            TextBoxStartCurves.Text = Math.Abs(CInt(TextBoxStartCurves.Text))
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the curves start check. The end value must be strictly greater than the current
    ''' start text.
    ''' </summary>
    Private Sub TextBoxEndCurves_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxEndCurves.Validating
        If Not IsNumeric(TextBoxEndCurves.Text) Or TextBoxEndCurves.TextLength = 0 Then
            ErrorProvider1.SetError(TextBoxEndCurves, "The ending curves value must be numeric.")
            e.Cancel = True
        ElseIf CInt(TextBoxEndCurves.Text) <= CInt(TextBoxStartCurves.Text) Then
            ErrorProvider1.SetError(TextBoxEndCurves, "The ending curves value must be greater than the starting curves value.")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(TextBoxEndCurves, "")
            My.Settings.EndCurvesHz = Math.Abs(CInt(TextBoxEndCurves.Text))
            TextBoxEndCurves.Text = Math.Abs(CInt(TextBoxEndCurves.Text))
        End If
    End Sub

    ''' <summary>
    ''' The box is checked only while BaudOther is selected. Otherwise any text passes, and the baud
    ''' setting is left unchanged.
    ''' </summary>
    Private Sub TextBoxBaud_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxBaud.Validating
        If BaudOther.Checked Then
            If Not IsNumeric(TextBoxBaud.Text) Or TextBoxBaud.TextLength = 0 Then
                ErrorProvider1.SetError(TextBoxBaud, "If the Other Baud Rate is checked the text box value must be numeric.")
                e.Cancel = True
            Else
                ErrorProvider1.SetError(TextBoxBaud, "")
                My.Settings.DefaultBaudRate = Math.Abs(CInt(TextBoxBaud.Text))
                TextBoxBaud.Text = Math.Abs(CInt(TextBoxBaud.Text))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The comparison is "&lt;= 30", so 30 is refused and 31 is the smallest value accepted.
    ''' </summary>
    Private Sub TextBoxTimeOut_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxTimeOut.Validating
        If Not IsNumeric(TextBoxTimeOut.Text) Or TextBoxTimeOut.TextLength = 0 Then
            ErrorProvider1.SetError(TextBoxTimeOut, "The modem timeout value must be numeric.")
            e.Cancel = True
        ElseIf CInt(TextBoxTimeOut.Text) <= 30 Then
            ErrorProvider1.SetError(TextBoxTimeOut, "The modem timeout value must be at least 30 seconds.")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(TextBoxTimeOut, "")
            My.Settings.TimeOut = Math.Abs(CInt(TextBoxTimeOut.Text))
            TextBoxTimeOut.Text = Math.Abs(CInt(TextBoxTimeOut.Text))
        End If
    End Sub

    ''' <summary>
    ''' The minimum is tested on the Double value, so 5.9 is refused. The stored value is then
    ''' rounded by CInt, so 6.4 is saved as 6.
    ''' </summary>
    Private Sub TextBoxResponseTimeout_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxResponseTimeout.Validating
        If Not IsNumeric(TextBoxResponseTimeout.Text) Or TextBoxResponseTimeout.TextLength = 0 Then
            ErrorProvider1.SetError(TextBoxResponseTimeout, "The response timeout value must be numeric.")
            e.Cancel = True
        ElseIf CDbl(TextBoxResponseTimeout.Text) < 6 Then
            ErrorProvider1.SetError(TextBoxResponseTimeout, "The response timeout value must be at least 6 seconds.")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(TextBoxResponseTimeout, "")
            My.Settings.ResponseTimeout = Math.Abs(CInt(TextBoxResponseTimeout.Text))
            TextBoxResponseTimeout.Text = Math.Abs(CInt(TextBoxResponseTimeout.Text))
        End If
    End Sub

    ''' <summary>
    ''' Accepts whole values from 2 to 49 inclusive. Every accepted From value is therefore below
    ''' the smallest To value of 50.
    ''' </summary>
    Private Sub TextBoxFilterFrom_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxFilterFrom.Validating
        If Not IsNumeric(TextBoxFilterFrom.Text) Or TextBoxFilterFrom.TextLength = 0 Then
            ErrorProvider1.SetError(TextBoxFilterFrom, "The Filter From value must be numeric.")
            e.Cancel = True
        ElseIf CInt(TextBoxFilterFrom.Text) < 2 Or CInt(TextBoxFilterFrom.Text) > 49 Then
            ErrorProvider1.SetError(TextBoxFilterFrom, "The Filter From value must be at least 2 and less than 50.")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(TextBoxFilterFrom, "")
            My.Settings.ABWFilterStart = Math.Abs(CInt(TextBoxFilterFrom.Text))
            TextBoxFilterFrom.Text = Math.Abs(CInt(TextBoxFilterFrom.Text))
        End If
    End Sub

    ''' <summary>
    ''' Accepts 50 and above, with no upper limit.
    ''' </summary>
    Private Sub TextBoxFilterTo_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxFilterTo.Validating
        If Not IsNumeric(TextBoxFilterTo.Text) Or TextBoxFilterTo.TextLength = 0 Then
            ErrorProvider1.SetError(TextBoxFilterTo, "The Filter To value must be numeric.")
            e.Cancel = True
        ElseIf CInt(TextBoxFilterTo.Text) < 50 Then
            ErrorProvider1.SetError(TextBoxFilterTo, "The Filter To value must be at least 50.")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(TextBoxFilterTo, "")
            My.Settings.ABWFilterEnd = Math.Abs(CInt(TextBoxFilterTo.Text))
            TextBoxFilterTo.Text = Math.Abs(CInt(TextBoxFilterTo.Text))
        End If
    End Sub

    ''' <summary>
    ''' Accepts 5 and above.
    ''' </summary>
    Private Sub TextBoxHLPivot_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxHLPivot.Validating
        If Not IsNumeric(TextBoxHLPivot.Text) Or TextBoxHLPivot.TextLength = 0 Then
            ErrorProvider1.SetError(TextBoxHLPivot, "The High/Low Pivot value must be numeric.")
            e.Cancel = True
        ElseIf CInt(TextBoxHLPivot.Text) < 5 Then
            ErrorProvider1.SetError(TextBoxHLPivot, "The High/Low Pivot value must be at least 5.")
            e.Cancel = True
        Else
            ErrorProvider1.SetError(TextBoxHLPivot, "")
            My.Settings.HLPivot = Math.Abs(CInt(TextBoxHLPivot.Text))
            TextBoxHLPivot.Text = Math.Abs(CInt(TextBoxHLPivot.Text))
        End If
    End Sub

    ''' <summary>
    ''' The swap reads from Order, which still holds the order before this click, so the second
    ''' assignment does not see the first. With Order A,B,C,D and item 2 selected, the list becomes
    ''' A,C,B,D and the selection moves to 1.
    ''' </summary>
    Private Sub ButtonUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUp.Click
        If ListBox1.SelectedIndex > 0 Then
            ListBox1.Items(ListBox1.SelectedIndex) = Order(ListBox1.SelectedIndex - 1)
            ListBox1.Items(ListBox1.SelectedIndex - 1) = Order(ListBox1.SelectedIndex)
            ListBox1.SelectedIndex -= 1
        End If
        ' Copies the first four list items back into Order and the channel settings, so all three
        ' stay in step. The loop requires ListBox1 to hold at least four items.
        For Z = 0 To 3
            Order(Z) = ListBox1.Items(Z)
        Next
        My.Settings.Channel1 = Order(0)
        My.Settings.Channel2 = Order(1)
        My.Settings.Channel3 = Order(2)
        My.Settings.Channel4 = Order(3)
    End Sub

    Private Sub ButtonDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDown.Click
        ' Only items 0 to 2 can move down. If item 3 or nothing is selected, the list is unchanged
        ' and only the resync below runs.
        If ListBox1.SelectedIndex >= 0 And ListBox1.SelectedIndex < 3 Then
            ' Same swap as moving up, toward the next index. With A,B,C,D and item 1 selected, the
            ' list becomes A,C,B,D and the selection moves to 2.
            ListBox1.Items(ListBox1.SelectedIndex) = Order(ListBox1.SelectedIndex + 1)
            ListBox1.Items(ListBox1.SelectedIndex + 1) = Order(ListBox1.SelectedIndex)
            ListBox1.SelectedIndex += 1
        End If
        For Z = 0 To 3
            Order(Z) = ListBox1.Items(Z)
        Next
        My.Settings.Channel1 = Order(0)
        My.Settings.Channel2 = Order(1)
        My.Settings.Channel3 = Order(2)
        My.Settings.Channel4 = Order(3)
    End Sub

    Private Sub CheckBoxCalDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCalDate.CheckedChanged
        ' Check boxes write to settings as soon as they change, without a separate save step.
        My.Settings.UseCalDate = CheckBoxCalDate.Checked
    End Sub

    Private Sub CheckBoxPonderation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPonderation.CheckedChanged
        My.Settings.ShowPonderated = CheckBoxPonderation.Checked
    End Sub

    Private Sub CheckBoxIncludePreTrigger_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxIncludePreTrigger.CheckedChanged
        ' Stores whether pre-trigger samples are included, the behaviour explained by the
        ' pre-trigger help text.
        My.Settings.IncludePreTrigger = CheckBoxIncludePreTrigger.Checked
    End Sub

    Private Sub WhatisPreTrigger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatisPreTrigger.Click
        msg = "If checked, the program will include data in the pre-trigger when calculating displacement and acceleration.  The"
        msg += " seismograph ignores information in the pre-trigger."
        MsgBox(msg, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Clicking this label shows the help text for the Arias check box below.
    ''' </summary>
    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click
        msg = "If checked, the program will calculate the Arias intensity from an acceleration time history. "
        msg += "The Arias Intensity is a ground motion parameter that can be useful in evaluating slope stability."
        MsgBox(msg, MsgBoxStyle.Information)
    End Sub

    Private Sub CheckBoxArias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxArias.CheckedChanged
        ' Stores the Arias option described by the label's help text.
        My.Settings.ShowArias = CheckBoxArias.Checked
    End Sub

End Class
