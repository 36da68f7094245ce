''' <summary>
''' Lets the user choose a heading from a list stored as XML and writes it into each file named in
''' SelectedRecords. Load reads the headings file, sorts the rows by Code and reselects the last
''' used heading. Select saves the list back, remembers the chosen heading and copies it into the
''' text box. Store appends the text box contents to every selected record, showing progress in a
''' dialog, and stops early if StopProcess is set.
''' </summary>
Public Class StoreHeadings
    Dim dsHeadings As New DataSet1
    Dim headingsLoadFailed As Boolean = False

    Private Sub StoreHeadings_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        headingsLoadFailed = False
        Try
            dsHeadings = New DataSet1
            dsHeadings.ReadXml(My.Settings.HeadingsPath)
            HeadingsBindingSource.DataSource = dsHeadings
            HeadingsBindingSource.Sort = "Code ASC"

        Catch ex As Exception
            ' The flag is set only when the file exists but could not be read, so Select will not
            ' overwrite it with an empty list. If the file is missing, the flag stays false and
            ' Select writes a new file.
            headingsLoadFailed = System.IO.File.Exists(My.Settings.HeadingsPath)
            MsgBox("The headings file could not be read: " & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        If My.Settings.LastUsedHeading.Length > 0 Then
            ' Moves the grid to the row whose Heading matches the saved heading.
            HeadingsBindingSource.Position = HeadingsBindingSource.Find("Heading", My.Settings.LastUsedHeading)

        End If

    End Sub

    Private Sub ButtonSelect_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelect.Click

        Try
            If Not headingsLoadFailed Then
                Dim objWriter As New System.IO.StreamWriter(My.Settings.HeadingsPath)
                objWriter.Write(dsHeadings.GetXml())
                objWriter.Flush()
                objWriter.Close()
            End If
        Catch ex As Exception
            MsgBox("The headings could not be saved: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

        ' Cells(1) is the Heading column; a blank row gives an empty heading.
        My.Settings.LastUsedHeading = HeadingsDataGridView.CurrentRow.Cells(1).FormattedValue

        RichTextBoxHeadings.Text = HeadingsDataGridView.CurrentRow.Cells(1).FormattedValue

    End Sub

    Private Sub ToolStripButtonStore_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonStore.Click

        StopProcess = False


        With ProgressDialog
            .TopMost = True
            .Label1.Text = "Storing Headings"
            .ProgressBar1.Style = ProgressBarStyle.Continuous
            ' With 3 records, UBound is 2, so the loop below runs three times.
            .ProgressBar1.Maximum = UBound(SelectedRecords)
            .Show(Me)
        End With

        For i As Integer = 0 To UBound(SelectedRecords)
            If StopProcess = True Then Exit For
            Dim FileName As String = SelectedRecords(i)
            Dim RecordBytes As Byte()
            Dim RecordText As String

            ProgressDialog.Label1.Text = "Storing Headings to " & FileName
            ProgressDialog.ProgressBar1.PerformStep()
            My.Application.DoEvents()

            Try
            RecordBytes = My.Computer.FileSystem.ReadAllBytes(FileName)
            ' Code page 28591 maps each byte to exactly one character, so bytes outside the
            ' heading block are written back unchanged.
            RecordText = System.Text.Encoding.GetEncoding(28591).GetString(RecordBytes)
            ' Drops everything from the first "#Comments" marker, or else from "#V10Comments". For
            ' example, "ABC#V10Commentsold" with the new text "new" becomes "ABC#V10Commentsnew"
            ' followed by CR, so each store replaces the earlier block instead of adding another.
            If InStr(RecordText, "#Comments") > 0 Then
                RecordText = Microsoft.VisualBasic.Left(RecordText, InStr(RecordText, "#Comments") - 1)
            ElseIf InStr(RecordText, "#V10Comments") > 0 Then
                RecordText = Microsoft.VisualBasic.Left(RecordText, InStr(RecordText, "#V10Comments") - 1)
            End If
            RecordText = RecordText & "#V10Comments" & RichTextBoxHeadings.Text & vbCr
            RecordBytes = System.Text.Encoding.GetEncoding(28591).GetBytes(RecordText)
            My.Computer.FileSystem.WriteAllBytes(FileName, RecordBytes, False)
            Catch ex As Exception
                ' The first failure ends the whole run, and records already written keep their new
                ' heading.
                ProgressDialog.Close()
                MsgBox("The heading could not be stored to " & FileName & ": " & ex.Message, MsgBoxStyle.Exclamation)
                Exit Sub
            End Try

        Next

        ProgressDialog.Close()

        If StopProcess = True Then
            MsgBox("The process was canceled.", MsgBoxStyle.Exclamation)
            ' Clears the flag so the next run starts uncancelled.
            StopProcess = False
        Else
            If MsgBox("The headings have been saved with the records.  Close this form?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Close()
        End If

    End Sub
End Class
