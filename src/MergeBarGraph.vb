''' <summary>
''' Merges the ticked bargraph records of the review window (ReviewRecords.MergeBar has checked
''' them and sorted the grid oldest first) into one merged bargraph file (.mbr) as
''' publicEvents.LoadMergedBar reads it: for each record the marker "V10" CR LF, then "#", the
''' record's 3-digit job number, CR LF, then the record's 48-byte header, 2 spare bytes and its
''' samples of 5 bytes each. The record's trailing comments and calibration text are not copied.
''' </summary>
Public Class MergeBarGraph

    Private RecordPaths As New List(Of String)
    Private FirstName As String

    Private Sub MergeBarGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RecordPaths.Clear()
        ListBoxRecords.Items.Clear()
        For Each row As DataGridViewRow In ReviewRecords.DataGridView1.Rows
            If row.Cells(0).Value = 1 Then
                ' Column 12 is the index into FullPath, column 1 the file name, column 3 the date.
                If RecordPaths.Count = 0 Then FirstName = row.Cells(1).Value
                RecordPaths.Add(publicEvents.FullPath(row.Cells(12).Value))
                ListBoxRecords.Items.Add(row.Cells(1).Value & "    " & row.Cells(3).Value)
            End If
        Next
        ButtonMerge.Enabled = RecordPaths.Count > 0
    End Sub

    Private Sub ButtonMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMerge.Click
        With SaveFileDialog1
            .AddExtension = True
            .DefaultExt = "mbr"
            .Filter = "Merged Bargraph Files (*.mbr)|*.mbr"
            .InitialDirectory = My.Settings.DataPath
            .FileName = System.IO.Path.GetFileNameWithoutExtension(FirstName) & ".mbr"
            .OverwritePrompt = True
            .Title = "Save Merged Bargraph Record"
            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        End With

        Try
            MergeRecords(SaveFileDialog1.FileName)
        Catch ex As Exception
            MsgBox("The bargraph records could not be merged:" & vbLf & vbLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        MsgBox("The merged bargraph record is stored as " & SaveFileDialog1.FileName & ".", MsgBoxStyle.Information)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the records, in the order listed, into one merged file at MergedPath.
    ''' </summary>
    Private Sub MergeRecords(ByVal MergedPath As String)
        Using Merged As New System.IO.FileStream(MergedPath, System.IO.FileMode.Create)
            For Each RecordPath As String In RecordPaths
                Dim Bytes() As Byte = My.Computer.FileSystem.ReadAllBytes(RecordPath)
                ' The header starts after the first CR LF; the 3 bytes before the CR are the
                ' job number (as Decompresssum_Bar reads it).
                Dim Header As Integer = 0
                For i As Integer = 1 To UBound(Bytes)
                    If Bytes(i - 1) = 13 And Bytes(i) = 10 Then
                        Header = i + 1
                        Exit For
                    End If
                Next
                If Header < 5 Or Header + 50 > Bytes.Length Then
                    Throw New System.IO.InvalidDataException(My.Computer.FileSystem.GetName(RecordPath) & " is not a bargraph record.")
                End If
                ' Header bytes 46-47 hold the number of samples.
                Dim Samples As Integer = 256 * Bytes(Header + 46) + Bytes(Header + 47)
                Dim Length As Integer = Math.Min(50 + 5 * Samples, Bytes.Length - Header)
                Merged.Write(New Byte() {86, 49, 48, 13, 10, 35, Bytes(Header - 5), Bytes(Header - 4), Bytes(Header - 3), 13, 10}, 0, 11)
                Merged.Write(Bytes, Header, Length)
            Next
        End Using
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
