' Lets the user pick up to 10 waveform files, reads each through Decompression to list its event
' details and channel peaks in a grid, and keeps the shortest record length in MaxSampleTime. On
' Process every listed file is read again, and its three channels are copied into the shared
' Signature array at 1024 samples per second. Peak amplitudes are stored, the analysis buttons on
' MainForm are enabled and ShowSignatures is opened. Paths kept in SignaturePath are reloaded when
' the form opens, and if none load, the add dialog opens at once.
Imports System.Data.OleDb
Imports System.IO

Public Class SelectSignatures

    Private Sub SelectSignatures_Load(sender As Object, e As EventArgs) Handles Me.Load
        RecordHeadings = ""
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm"
        ' MaxSampleTime starts at 60 seconds and LoadSignature only ever lowers it, so it ends as
        ' the shortest record among the loaded files.
        MaxSampleTime = 60.0
        DataGridView1.Rows.Clear()

        For Counter As Integer = 0 To UBound(SignaturePath)
            If Len(SignaturePath(Counter)) > 0 Then LoadSignature(SignaturePath(Counter))
        Next

        ' When no stored path produced a row, the file dialog is opened straight away.
        If DataGridView1.RowCount = 0 Then ToolStripButtonAdd_Click(sender, e)

    End Sub

    Private Sub LoadSignature(MyPath As String)

        JustInformation = True ' Shortcut to get variables

        ' Decompression fills the shared Duration, SampleRate, EventNumber, RecordDate and MaxAmp
        ' values that the lines below read.
        Decompression(MyPath, True)

        JustInformation = False

        ' A file with Duration of exactly 50 is rejected as a calibration event and does not
        ' affect MaxSampleTime.
        If Duration = 50 Then
            MsgBox("A calibration test event cannot be selected.", vbExclamation)
        Else
            ' Column 0 keeps the full path, which Process reads back to decompress the file again.
            DataGridView1.Rows.Add(MyPath, My.Computer.FileSystem.GetName(MyPath), EventNumber, RecordDate, RecordDate, Format(MaxAmp(1), My.Settings.UnitsFormat), Format(MaxAmp(2), My.Settings.UnitsFormat), Format(MaxAmp(3), My.Settings.UnitsFormat))

            ' Example: Duration 30720 at SampleRate 1024 gives (30720 + 512) / 1024 = 30.5
            ' seconds, which replaces 60.
            If (Duration + 512) / SampleRate < MaxSampleTime Then MaxSampleTime = (Duration + 512) / SampleRate

        End If

    End Sub

    Sub ToolStripButtonAdd_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAdd.Click

        If DataGridView1.RowCount = 10 Then
            MsgBox("There is a limit of 10 signatures.", MsgBoxStyle.Information)
            Exit Sub
        End If

        With OpenFileDialog1
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Waveforms|*.dtb"
            .InitialDirectory = My.Settings.SignaturePath
            .Multiselect = True
            .Title = "Select Signature Waveform Files"
        End With

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Dim files() As String = OpenFileDialog1.FileNames

            ' UBound(files) + 1 is the number of files chosen, so 7 rows plus 4 files gives 11 and
            ' the whole selection is refused, with 3 more allowed.
            If DataGridView1.RowCount + UBound(files) + 1 > 10 Then
                MsgBox("This selection exceeds the limit of 10 signatures.  You can only select " & 10 - DataGridView1.RowCount & " more signatures.", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Load each of the files selected by the user
            For Each fName As String In files
                LoadSignature(fName)
            Next

            ' FileName is the first selected file, and its folder is stored with a trailing
            ' backslash for the next dialog.
            My.Settings.SignaturePath = Path.GetDirectoryName(OpenFileDialog1.FileName) & "\"

        End If

    End Sub

    Private Sub ToolStripButtonProcess_Click(sender As Object, e As EventArgs) Handles ToolStripButtonProcess.Click

        If DataGridView1.Rows.Count = 0 Then
            MsgBox("No signatures are loaded for processing.", MsgBoxStyle.Exclamation)
            MainForm.RRBEvaluateDelays.Enabled = False
            MainForm.RRBABWAdvanced.Enabled = False
            MainForm.RRBImportABWFile.Enabled = False
            MainForm.RRBImportTiming.Enabled = False
            MainForm.RRBDynamicSimulation.Enabled = False
        Else

            StopProcess = False
            With ProgressDialog
                .TopMost = True
                .Label1.Text = "Processing Signatures for Display"
                .ProgressBar1.Style = ProgressBarStyle.Marquee
                .Show(Me)
                My.Application.DoEvents()
            End With

            ' Change size of filter and Fourier transform
            Dim NewSize As Integer = Int(Math.Log10(MaxSampleTime * 1024) / Math.Log10(2))
            ' NewSize is the floor of log2(MaxSampleTime * 1024), and MaxFFTDuration becomes the
            ' smallest power of two at or above that sample count. Example: 30.5 s gives 31232
            ' samples, and log2 is about 14.93, so NewSize is 14. Because 16384 < 31232,
            ' MaxFFTDuration is 32768.
            If 2 ^ NewSize < MaxSampleTime * 1024 Then MaxFFTDuration = (2 ^ (NewSize + 1)) Else MaxFFTDuration = (2 ^ NewSize)

            Cursor = Cursors.WaitCursor
            ReDim SignatureAmplitude(DataGridView1.Rows.Count - 1, 2)
            ReDim SignatureMaximum(DataGridView1.Rows.Count - 1)
            ReDim SignaturePath(DataGridView1.Rows.Count - 1)
            ReDim SignatureHeading(DataGridView1.Rows.Count - 1)
            ' Each channel holds MaxSampleTime * 1024 + 1 samples. Signature, Simulation and
            ' SignatureFFT get one more first-dimension slot than there are rows.
            ReDim Signature(DataGridView1.Rows.Count, 2, MaxSampleTime * 1024)
            ReDim Simulation(DataGridView1.Rows.Count, 2, 0, 0)
            ReDim SignatureFFT(DataGridView1.Rows.Count, 2, My.Settings.ABWFilterEnd * MaxFFTDuration / 1024)
            ReDim SignatureFFTMaximum(DataGridView1.Rows.Count - 1)
            ReDim SignatureFFTHz(DataGridView1.Rows.Count - 1, 2)

            Dim WaveCounter As Integer = 0
            For Each MyRows As DataGridViewRow In DataGridView1.Rows

                SignaturePath(WaveCounter) = MyRows.Cells(0).Value
                UseStoredHeadings = True ' Do not get new headings from the file - use what we got the first time.
                RecordHeadings = ""
                Decompression(SignaturePath(WaveCounter), True)
                ' RecordHeadings was cleared just before, so this holds only this file's headings.
                SignatureHeading(WaveCounter) = RecordHeadings

                SignatureAmplitude(WaveCounter, 0) = MaxAmp(1)
                SignatureAmplitude(WaveCounter, 1) = MaxAmp(2)
                SignatureAmplitude(WaveCounter, 2) = MaxAmp(3)
                ' SignatureMaximum is the largest of the three channel peaks.
                If MaxAmp(1) > MaxAmp(2) Then SignatureMaximum(WaveCounter) = MaxAmp(1) Else SignatureMaximum(WaveCounter) = MaxAmp(2)
                If MaxAmp(3) > SignatureMaximum(WaveCounter) Then SignatureMaximum(WaveCounter) = MaxAmp(3)

                For Counter As Integer = 0 To 2
                    If SampleRate = 1024 Then ' No need to fill in

                        For CounterSample As Long = 0 To MaxSampleTime * SampleRate
                            Signature(WaveCounter, Counter, CounterSample) = Wave(Counter + 1, CounterSample)
                        Next CounterSample

                    ElseIf SampleRate > 1024 Then ' No need to fill in

                        For CounterSample As Long = 0 To MaxSampleTime * 1024
                            ' Downsampling keeps the input sample at or before each output time,
                            ' so at 2048 Hz output sample 10 takes input sample 20.
                            Signature(WaveCounter, Counter, CounterSample) = Wave(Counter + 1, CounterSample * SampleRate \ 1024) ' reduce to 1024 per second
                        Next CounterSample

                    Else ' Need to fill in

                        ' Upsampling inserts CounterX linearly interpolated values per input
                        ' interval. Example: SampleRate 256 gives CounterX 4, so inputs 0 then 8
                        ' give F = 2 and outputs 0, 2, 4, 6.
                        Dim CounterX As Integer = 1024 / SampleRate
                        Dim X As Long = 0, F As Single
                        For CounterSample As Long = 0 To MaxSampleTime * SampleRate - 1
                            F = (Wave(Counter + 1, CounterSample + 1) - Wave(Counter + 1, CounterSample)) / CounterX
                            For counter2 As Integer = 1 To CounterX
                                Signature(WaveCounter, Counter, X) = Wave(Counter + 1, CounterSample) + F * (counter2 - 1)
                                X += 1
                            Next counter2
                        Next CounterSample
                        ' The loop stops one input short, so the last input value fills the final
                        ' index.
                        Signature(WaveCounter, Counter, X) = Wave(Counter + 1, MaxSampleTime * SampleRate)

                    End If
                Next Counter

                WaveCounter += 1
                My.Application.DoEvents()
                ' Stopping between files leaves the new arrays partly filled, and the MainForm
                ' buttons stay as they were.
                If StopProcess = True Then
                    Cursor = Cursors.Default
                    ProgressDialog.Close()
                    Exit Sub
                End If
            Next

            Cursor = Cursors.Default
            Close()
            Signature_WindowFrom = 0.0
            ' The display window starts out covering the full common length of the signatures.
            Signature_WindowTo = MaxSampleTime
            MainForm.RRBEvaluateDelays.Enabled = True
            MainForm.RRBABWAdvanced.Enabled = True
            MainForm.RRBImportABWFile.Enabled = True
            MainForm.RRBImportTiming.Enabled = True
            MainForm.RRBDynamicSimulation.Enabled = True
            ShowSignatures.MdiParent = MainForm
            ShowSignatures.Show()

            ProgressDialog.Close()

        End If

    End Sub

    Private Sub ToolStripButtonCancel_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCancel.Click
        ' Cancel closes without resizing or filling any of the shared signature arrays.
        Close()
    End Sub

End Class
