''' <summary>
''' Advanced signature parameters for the imported timing simulation (publicEvents.ProcessSimulations.vb): the
''' signature's charge load, confinement index, decay rate and propagation velocity, and for each
''' selected signature its coordinates and its distance from the blast. The timing itself comes
''' from an imported timing file (or ABW file); it can be imported from here. OK stores the values
''' in publicEvents; the caller then runs the simulation when timing entries are loaded.
''' </summary>
Public Class AdvancedParameters

    Private Sub AdvancedParameters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckBoxUseAdvanced.Checked = publicEvents.UseAdvanced
        TextBoxLoad.Text = publicEvents.SignatureLoad.ToString
        TextBoxConfinement.Text = publicEvents.SignatureConfinement.ToString
        TextBoxDecayRate.Text = publicEvents.SignatureDecayRate.ToString
        TextBoxVelocity.Text = publicEvents.SignatureVelocity.ToString
        DataGridViewSignatures.Rows.Clear()
        For i As Integer = 0 To UBound(publicEvents.SignaturePath)
            If i <= UBound(publicEvents.SignatureDistance) Then
                DataGridViewSignatures.Rows.Add(My.Computer.FileSystem.GetName(publicEvents.SignaturePath(i)), publicEvents.SignatureNorth(i), publicEvents.SignatureEast(i), publicEvents.SignatureDistance(i))
            Else
                DataGridViewSignatures.Rows.Add(My.Computer.FileSystem.GetName(publicEvents.SignaturePath(i)), 0, 0, 0)
            End If
        Next
        ShowTiming()
    End Sub

    ''' <summary>
    ''' Timing(1, 1 ...) holds one delay per hole; index 0 is not used.
    ''' </summary>
    Private Sub ShowTiming()
        If publicEvents.Timing.GetUpperBound(1) > 0 Then
            LabelTiming.Text = "Timing loaded (" & publicEvents.SimulationType & "): " & publicEvents.Timing.GetUpperBound(1) & " holes."
        Else
            LabelTiming.Text = "No timing is loaded.  Import a timing file to run the simulation."
        End If
    End Sub

    Private Sub ButtonImportTiming_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImportTiming.Click
        ImportTiming.ShowDialog(Me)
        ShowTiming()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        For Each Box As TextBox In New TextBox() {TextBoxLoad, TextBoxConfinement, TextBoxDecayRate, TextBoxVelocity}
            If Not IsNumeric(Box.Text) Then
                MsgBox("Please enter a number.", MsgBoxStyle.Exclamation)
                Box.Focus()
                Exit Sub
            End If
        Next
        For Each Row As DataGridViewRow In DataGridViewSignatures.Rows
            For c As Integer = 1 To 3
                If Not IsNumeric(Row.Cells(c).Value) Then
                    MsgBox("Please enter the north and east coordinates and the distance of every signature.", MsgBoxStyle.Exclamation)
                    DataGridViewSignatures.CurrentCell = Row.Cells(c)
                    Exit Sub
                End If
            Next
        Next

        publicEvents.UseAdvanced = CheckBoxUseAdvanced.Checked
        publicEvents.SignatureLoad = CSng(TextBoxLoad.Text)
        publicEvents.SignatureConfinement = CInt(TextBoxConfinement.Text)
        publicEvents.SignatureDecayRate = CSng(TextBoxDecayRate.Text)
        publicEvents.SignatureVelocity = CInt(TextBoxVelocity.Text)
        ' The arrays start with room for 10 signatures; more selected signatures need more room.
        If UBound(publicEvents.SignaturePath) > UBound(publicEvents.SignatureDistance) Then
            ReDim Preserve publicEvents.SignatureDistance(UBound(publicEvents.SignaturePath))
            ReDim Preserve publicEvents.SignatureNorth(UBound(publicEvents.SignaturePath))
            ReDim Preserve publicEvents.SignatureEast(UBound(publicEvents.SignaturePath))
        End If
        For Each Row As DataGridViewRow In DataGridViewSignatures.Rows
            publicEvents.SignatureNorth(Row.Index) = CSng(Row.Cells(1).Value)
            publicEvents.SignatureEast(Row.Index) = CSng(Row.Cells(2).Value)
            publicEvents.SignatureDistance(Row.Index) = CInt(Row.Cells(3).Value)
        Next
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
