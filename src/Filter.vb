''' <summary>
''' Collects high-pass, low-pass or band-pass cutoffs in hertz for a seismic and an acoustic channel
''' and stores them in SeismicFilterFrom/To and AcousticFilterFrom/To. A high pass fills only the
''' From values, a low pass only the To values, and a band pass both; 0 stands for a bound that was
''' not entered. The three radio button handlers, and Load at start, enable only the text boxes of
''' the chosen filter type. Accept parses and checks those boxes and asks the user to confirm. It
''' then sets IsFiltered and closes with OK, while Cancel closes without setting IsFiltered.
''' </summary>
Public Class Filter
#Region "Form loading and control"

    ''' <summary>
    ''' Zeroes all four cutoffs when the form loads, so a dialog closed without a successful Accept
    ''' leaves no leftover cutoffs from before. It then enables the boxes that match whichever radio
    ''' button starts out checked.
    ''' </summary>
    Private Sub Filter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The compiled help file is expected in the same folder as the running application.
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath + "\" + "SDAV10.chm"
        AcousticFilterFrom = 0
        AcousticFilterTo = 0
        SeismicFilterFrom = 0
        SeismicFilterTo = 0

        TextBoxBandPassAcousticFrom.Enabled = False
        TextBoxBandPassAcousticTo.Enabled = False
        TextBoxBandPassSeismicFrom.Enabled = False
        TextBoxBandPassSeismicTo.Enabled = False
        TextBoxHighPassAcoustic.Enabled = False
        TextBoxHighPassSeismic.Enabled = False
        TextBoxLowPassAcoustic.Enabled = False
        TextBoxLowPassSeismic.Enabled = False

        ' Band pass is the fallback when neither low pass nor high pass is checked. This gives the
        ' same enable pattern that RadioButtonBandPass_CheckedChanged sets.
        If RadioButtonLowPass.Checked = True Then
            TextBoxLowPassAcoustic.Enabled = True
            TextBoxLowPassSeismic.Enabled = True
        Else
            If RadioButtonHighPass.Checked = True Then
                TextBoxHighPassAcoustic.Enabled = True
                TextBoxHighPassSeismic.Enabled = True
            Else
                TextBoxBandPassAcousticFrom.Enabled = True
                TextBoxBandPassAcousticTo.Enabled = True
                TextBoxBandPassSeismicFrom.Enabled = True
                TextBoxBandPassSeismicTo.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the boxes of the selected filter type are read. The bounds that type does not use are
    ''' forced to 0, so a value from another type cannot mix in. Every Exit Sub leaves the dialog
    ''' open with the cutoffs as parsed so far and IsFiltered unchanged.
    ''' </summary>
    Private Sub ButtonAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAccept.Click
        ' Appended to every confirmation prompt, so the user sees that the filter lasts only for
        ' the current record.
        msg = "The filter will only be applied to the current record and is not permanent.  Once the record is changed the filter will be removed."
        If RadioButtonHighPass.Checked = True Then
            SeismicFilterTo = 0
            AcousticFilterTo = 0
            ' Empty or non-numeric text counts as not entered (0). IsNumeric accepts decimals,
            ' which CInt rounds half to even: "12.5" becomes 12 and "13.5" becomes 14.
            If IsNumeric(TextBoxHighPassSeismic.Text) = False Then
                SeismicFilterFrom = 0
            Else
                SeismicFilterFrom = CInt(TextBoxHighPassSeismic.Text)
            End If

            If IsNumeric(TextBoxHighPassAcoustic.Text) = False Then
                AcousticFilterFrom = 0
            Else
                AcousticFilterFrom = CInt(TextBoxHighPassAcoustic.Text)
            End If

            ' Because the test is <= 0, a negative entry is treated like a blank one here. For
            ' example, seismic 10 with acoustic blank gives 10 and 0, which skips the first two
            ' branches and asks to confirm a 10 hertz seismic filter only.
            If SeismicFilterFrom <= 0 And AcousticFilterFrom <= 0 Then
                MsgBox("To use a high pass filter, at least one of the values must be entered.", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf SeismicFilterFrom > 0 And AcousticFilterFrom > 0 Then
                If MsgBox("You have chosen to use a " & SeismicFilterFrom & " hertz seismic high pass filter and a " & AcousticFilterFrom & " hertz acoustic high pass filter.  Is this correct?  " & msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            ElseIf SeismicFilterFrom > 0 Then
                If MsgBox("You have chosen to use a " & SeismicFilterFrom & " hertz seismic high pass filter.  Is this correct?  " & msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            ElseIf AcousticFilterFrom > 0 Then
                If MsgBox("You have chosen to use a " & AcousticFilterFrom & " hertz acoustic high pass filter.  Is this correct?  " & msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            End If
        Else
            If RadioButtonLowPass.Checked = True Then
                SeismicFilterFrom = 0
                AcousticFilterFrom = 0
                If IsNumeric(TextBoxLowPassSeismic.Text) = False Then
                    SeismicFilterTo = 0
                Else
                    SeismicFilterTo = CInt(TextBoxLowPassSeismic.Text)
                End If

                If IsNumeric(TextBoxLowPassAcoustic.Text) = False Then
                    AcousticFilterTo = 0
                Else
                    AcousticFilterTo = CInt(TextBoxLowPassAcoustic.Text)
                End If

                ' For example, seismic 200 with acoustic "abc" gives 200 and 0, which leads to the
                ' seismic-only low pass confirmation.
                If SeismicFilterTo = 0 And AcousticFilterTo = 0 Then
                    MsgBox("To use a low pass filter, at least one of the values must be entered .", MsgBoxStyle.Exclamation)
                    Exit Sub
                ElseIf SeismicFilterTo > 0 And AcousticFilterTo > 0 Then
                    If MsgBox("You have chosen to use a " & SeismicFilterTo & " hertz seismic low pass filter and a " & AcousticFilterTo & " hertz acoustic low pass filter.  Is this correct?  " & msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                ElseIf SeismicFilterTo > 0 Then
                    If MsgBox("You have chosen to use a " & SeismicFilterTo & " hertz seismic low pass filter.  Is this correct?  " & msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                ElseIf AcousticFilterTo > 0 Then
                    If MsgBox("You have chosen to use a " & AcousticFilterTo & " hertz acoustic low pass filter.  Is this correct?  " & msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                End If
            Else
                ' For a band pass, all four bounds are parsed the same way, with non-numeric text
                ' read as 0.
                If Not IsNumeric(TextBoxBandPassSeismicFrom.Text) Then
                    SeismicFilterFrom = 0
                Else
                    SeismicFilterFrom = CInt(TextBoxBandPassSeismicFrom.Text)
                End If
                If Not IsNumeric(TextBoxBandPassAcousticFrom.Text) Then
                    AcousticFilterFrom = 0
                Else
                    AcousticFilterFrom = CInt(TextBoxBandPassAcousticFrom.Text)
                End If
                If Not IsNumeric(TextBoxBandPassSeismicTo.Text) Then
                    SeismicFilterTo = 0
                Else
                    SeismicFilterTo = CInt(TextBoxBandPassSeismicTo.Text)
                End If
                If Not IsNumeric(TextBoxBandPassAcousticTo.Text) Then
                    AcousticFilterTo = 0
                Else
                    AcousticFilterTo = CInt(TextBoxBandPassAcousticTo.Text)
                End If

                ' Each channel needs both bounds or neither. These checks come before the ordering
                ' checks, so the From > To tests only ever see complete pairs. For example,
                ' seismic 5 to blank gives 5 and 0, which stops here with the first message.
                If (SeismicFilterFrom = 0 And SeismicFilterTo > 0) Or (SeismicFilterFrom > 0 And SeismicFilterTo = 0) Then
                    MsgBox("To use a seismic band pass filter, both values must be entered.", MsgBoxStyle.Exclamation)
                    Exit Sub
                ElseIf (AcousticFilterFrom = 0 And AcousticFilterTo > 0) Or (AcousticFilterFrom > 0 And AcousticFilterTo = 0) Then
                    MsgBox("To use an acoustic band pass filter, both values must be entered.", MsgBoxStyle.Exclamation)
                    Exit Sub
                ElseIf SeismicFilterTo > 0 And SeismicFilterFrom > SeismicFilterTo Then
                    MsgBox("For a seismic band pass filter, the first value cannot be higher than the second.", MsgBoxStyle.Exclamation)
                    Exit Sub
                ElseIf AcousticFilterTo > 0 And AcousticFilterFrom > AcousticFilterTo Then
                    MsgBox("For an acoustic band pass filter, the first value cannot be higher than the second.", MsgBoxStyle.Exclamation)
                    Exit Sub
                ElseIf AcousticFilterFrom > 0 And AcousticFilterTo > 0 And SeismicFilterFrom > 0 And SeismicFilterTo > 0 Then
                    If MsgBox("You have chosen to use a " & SeismicFilterFrom & " to " & SeismicFilterTo & " hertz seismic band pass filter and a " & AcousticFilterFrom & " to " & AcousticFilterTo & " hertz acoustic band pass filter.  Is this correct?  " & msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                ElseIf AcousticFilterFrom > 0 And AcousticFilterTo > 0 Then
                    If MsgBox("You have chosen to use a " & AcousticFilterFrom & " to " & AcousticFilterTo & " hertz acoustic band pass filter.  Is this correct?  " & msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                ElseIf SeismicFilterFrom > 0 And SeismicFilterTo > 0 Then
                    If MsgBox("You have chosen to use a " & SeismicFilterFrom & " to " & SeismicFilterTo & " hertz seismic band pass filter.  Is this correct?  " & msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                ElseIf SeismicFilterFrom = 0 And SeismicFilterTo = 0 And SeismicFilterFrom = 0 And SeismicFilterTo = 0 Then
                    MsgBox("There are no values entered.", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
        End If
        ' Reached only when a confirmation was answered Yes. The parsed cutoffs stay in the shared
        ' values, and IsFiltered together with the OK result tells whoever opened the dialog that
        ' a filter was chosen.
        msg = ""
        IsFiltered = True
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaves IsFiltered as it was. Any cutoffs parsed during an earlier rejected Accept stay in
    ''' the shared values.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Does not read Checked, so it sets the low-pass pattern whenever this button's state changes,
    ''' whether it is being checked or unchecked.
    ''' </summary>
    Private Sub RadioButtonLowPass_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonLowPass.CheckedChanged
        TextBoxBandPassAcousticFrom.Enabled = False
        TextBoxBandPassAcousticTo.Enabled = False
        TextBoxBandPassSeismicFrom.Enabled = False
        TextBoxBandPassSeismicTo.Enabled = False
        TextBoxHighPassAcoustic.Enabled = False
        TextBoxHighPassSeismic.Enabled = False
        TextBoxLowPassAcoustic.Enabled = True
        TextBoxLowPassSeismic.Enabled = True
    End Sub

    ''' <summary>
    ''' Like the other two handlers, this sets a fixed pattern that enables only the high-pass
    ''' boxes, whatever the new Checked value is.
    ''' </summary>
    Private Sub RadioButtonHighPass_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonHighPass.CheckedChanged
        TextBoxBandPassAcousticFrom.Enabled = False
        TextBoxBandPassAcousticTo.Enabled = False
        TextBoxBandPassSeismicFrom.Enabled = False
        TextBoxBandPassSeismicTo.Enabled = False
        TextBoxHighPassAcoustic.Enabled = True
        TextBoxHighPassSeismic.Enabled = True
        TextBoxLowPassAcoustic.Enabled = False
        TextBoxLowPassSeismic.Enabled = False

    End Sub

    ''' <summary>
    ''' Enables all four band-pass boxes and disables the others. This is the same layout Load uses
    ''' when neither low pass nor high pass starts checked.
    ''' </summary>
    Private Sub RadioButtonBandPass_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonBandPass.CheckedChanged
        TextBoxBandPassAcousticFrom.Enabled = True
        TextBoxBandPassAcousticTo.Enabled = True
        TextBoxBandPassSeismicFrom.Enabled = True
        TextBoxBandPassSeismicTo.Enabled = True
        TextBoxHighPassAcoustic.Enabled = False
        TextBoxHighPassSeismic.Enabled = False
        TextBoxLowPassAcoustic.Enabled = False
        TextBoxLowPassSeismic.Enabled = False

    End Sub


#End Region

End Class
