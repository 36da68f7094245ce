''' <summary>
''' Lets the user view and edit the current record's headings, held in publicEvents.RecordHeadings,
''' and optionally write them back into the waveform file. Load snapshots the headings so that
''' Cancel can restore them, and OK commits the text box. The Database button opens the Headings
''' dialog and reloads the box only if that dialog returns OK. Save branches on the file extension:
''' .dts offers Notepad, .dtsx rebuilds the record as one value per line for publicEvents.Encrypt,
''' and other files get their trailing comment block replaced.
''' </summary>
Public Class AnalyzeHeadings
    ''' <summary>
    ''' Snapshot taken at load, so Cancel also undoes changes the Headings dialog made to the shared
    ''' value.
    ''' </summary>
    Private tmpHeadings As String = ""
    Private Sub AnalyzeHeadings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tmpHeadings = publicEvents.RecordHeadings
        RichTextBoxHeadings.Text = publicEvents.RecordHeadings
    End Sub

    Private Sub ButtonDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDatabase.Click
        If Headings.ShowDialog = Windows.Forms.DialogResult.OK Then
            RichTextBoxHeadings.Text = publicEvents.RecordHeadings
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        publicEvents.RecordHeadings = tmpHeadings
        Me.Close()
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        publicEvents.RecordHeadings = RichTextBoxHeadings.Text
        Me.Close()
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click

        If LCase(My.Computer.FileSystem.GetFileInfo(publicEvents.Current_Waveform).Extension) = ".dts" Then
            ' Answering No does not exit: control falls through to the comment-block rewrite
            ' below.
            If MsgBox("To modify the headings in a V9 Alpha-Blast simulation file it is better to use notepad.  Do you want to do this?", vbYesNo Or vbQuestion) = vbYes Then
                Dim X As Double
                FileClose()
                X = Shell("notepad.exe """ & publicEvents.Current_Waveform & """", 1)
                Exit Sub
            End If
        ElseIf LCase(My.Computer.FileSystem.GetFileInfo(publicEvents.Current_Waveform).Extension) = ".dtsx" Then
            ' Builds one value per line, with the headings first, followed by an "End Headings"
            ' marker and then the record fields.
            Dim sData As String = ""
            sData = sData & RichTextBoxHeadings.Text & vbCrLf
            sData = sData & "End Headings" & vbCrLf
            sData = sData & publicEvents.EventNumber & vbCrLf
            sData = sData & Format(publicEvents.RecordDate, "short date") & vbCrLf
            sData = sData & Format(publicEvents.RecordDate, "HH:mm") & vbCrLf
            sData = sData & Format(publicEvents.MaxAmp(1), My.Settings.UnitsFormat) & vbCrLf
            sData = sData & Format(publicEvents.MaxHz(1), "0.0") & vbCrLf
            sData = sData & Format(publicEvents.MaxAmp(2), My.Settings.UnitsFormat) & vbCrLf
            sData = sData & Format(publicEvents.MaxHz(2), "0.0") & vbCrLf
            sData = sData & Format(publicEvents.MaxAmp(3), My.Settings.UnitsFormat) & vbCrLf
            sData = sData & Format(publicEvents.MaxHz(3), "0.0") & vbCrLf
            ' Written as a count difference, so Samples 1024 with PreTrigger 512 writes 512.
            sData = sData & publicEvents.Samples - publicEvents.PreTrigger & vbCrLf
            sData = sData & CInt(publicEvents.AirTrig) & vbCrLf
            sData = sData & publicEvents.SeisTrig & vbCrLf
            sData = sData & publicEvents.Voltage & vbCrLf
            sData = sData & publicEvents.SN & vbCrLf
            sData = sData & 1024 & vbCrLf
            ' The samples after the pre-trigger, index 513 on, where the reader puts them back.
            For x = 513 To publicEvents.Wave.GetUpperBound(1)
                sData = sData & Format(publicEvents.Wave(1, x), My.Settings.UnitsFormat) & vbCrLf
                sData = sData & Format(publicEvents.Wave(2, x), My.Settings.UnitsFormat) & vbCrLf
                sData = sData & Format(publicEvents.Wave(3, x), My.Settings.UnitsFormat) & vbCrLf
                sData = sData & Format(publicEvents.Wave(4, x), My.Settings.UnitsFormat) & vbCrLf
            Next x
            ' Encrypt is given the whole text and the target path, so it is left to write the
            ' file.
            publicEvents.Encrypt(sData, publicEvents.Current_Waveform)
            Exit Sub
        End If

        Dim byteData As Byte() = My.Computer.FileSystem.ReadAllBytes(publicEvents.Current_Waveform)
        ' Code page 28591 maps each byte to one character and back, so bytes that are not text
        ' survive the round trip.
        Dim sDataV10 As String = System.Text.Encoding.GetEncoding(28591).GetString(byteData)
        ' InStr is 1-based, so a marker at position 101 keeps the first 100 characters. The CrLf
        ' before "#Comments" is dropped with it.
        If InStr(sDataV10, vbCrLf & "#Comments") > 0 Then
            sDataV10 = Strings.Left(sDataV10, InStr(sDataV10, vbCrLf & "#Comments") - 1)
        ElseIf InStr(sDataV10, "#V10Comments") > 0 Then
            sDataV10 = Strings.Left(sDataV10, InStr(sDataV10, "#V10Comments") - 1)
        End If
        ' A trailing "#V10Comments" block is written so the next save finds and replaces it
        ' instead of appending again.
        sDataV10 = sDataV10 & "#V10Comments" & RichTextBoxHeadings.Text & vbCr
        byteData = System.Text.Encoding.GetEncoding(28591).GetBytes(sDataV10)
        ' False overwrites the file rather than appending.
        My.Computer.FileSystem.WriteAllBytes(publicEvents.Current_Waveform, byteData, False)
        MsgBox("The headings have been saved with the record.", vbInformation)
    End Sub

End Class
