' Collects ranges of hole, row and deck delays for a timing evaluation. It estimates how many
' delay combinations and how much memory a run will need, then starts the calculation on a
' background worker. Values are restored from My.Settings on load, and each Validating handler
' clamps its box to a minimum and calls GetMemory, so Calculations and the memory labels follow
' every edit. ButtonApply builds one grid row per row, and ButtonAccept reads the hole counts from
' that grid into SignatureHolesperRow, checks the ranges and memory, saves the settings and runs
' ProcessTiming on the worker. RunWorkerCompleted restores the cursor and opens ShowSimulations
' when a run ends without an error or a "Canceled" status.
Imports System.ComponentModel

Public Class EvaluateDelays
    ''' <summary>
    ''' Combination count set by GetMemory and read by the memory check in Accept, which calls
    ''' GetMemory first, since the ending boxes have no validator.
    ''' </summary>
    Dim Calculations As Long

    ''' <summary>
    ''' Fills every box from the Evaluate* settings that ButtonAccept saves, so the form reopens
    ''' with the last accepted values.
    ''' </summary>
    Private Sub EvaluateDelays_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm"
        TextBoxStartHoleDelay.Text = My.Settings.EvaluateHoleDelayStart
        TextBoxEndHoleDelay.Text = My.Settings.EvaluateHoleDelayEnd
        TextBoxHoleResolution.Text = My.Settings.EvaluateHoleDelayResolution
        TextBoxRows.Text = My.Settings.EvaluateRows
        TextBoxStartRowDelay.Text = My.Settings.EvaluateRowDelayStart
        TextBoxEndRowDelay.Text = My.Settings.EvaluateRowDelayEnd
        TextBoxRowResolution.Text = My.Settings.EvaluateRowDelayResolution
        TextBoxDecks.Text = My.Settings.EvaluateDecks
        TextBoxStartDeckDelay.Text = My.Settings.EvaluateDeckDelayStart
        TextBoxEndDeckDelay.Text = My.Settings.EvaluateDeckDelayEnd
        TextBoxDeckResolution.Text = My.Settings.EvaluateDeckDelayResolution
        ' A stored value outside 0 to 3 matches no case and leaves the radio buttons at their
        ' designer state.
        Select Case My.Settings.SimulationResultsDisplay
            Case 0
                RadioButtonValues.Checked = True
            Case 1
                RadioButtonGraphs.Checked = True
            Case 2
                RadioButtonColors.Checked = True
            Case 3
                RadioButton3D.Checked = True
        End Select
        ' GetMemory reads every delay box, so it must run after all of them are restored; it fills
        ' both memory labels on opening.
        GetMemory()
    End Sub

    Private Sub TextBoxStartHoleDelay_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxStartHoleDelay.Validating
        ' CInt throws on text it cannot convert, such as an empty box or letters; the Catch shows
        ' the allowed range and sets e.Cancel, so focus stays in the box until it is fixed. A
        ' value below 1, such as 0 or -5, is replaced by 1, and the other handlers follow the same
        ' pattern with their own minimum.
        Try
            If CInt(TextBoxStartHoleDelay.Text) < 1 Then
                TextBoxStartHoleDelay.Text = 1
            End If
            GetMemory()
        Catch ex As Exception
            MsgBox("The starting delay must be a value from 1 to 999.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        End Try
    End Sub

    Private Sub TextBoxHoleResolution_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxHoleResolution.Validating
        Try
            If CInt(TextBoxHoleResolution.Text) < 1 Then
                TextBoxHoleResolution.Text = 1
            End If
            GetMemory()
        Catch ex As Exception
            MsgBox("The resolution must be a value from 1 to 9.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        End Try
    End Sub

    Private Sub TextBoxRows_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxRows.Validating
        Try
            If CInt(TextBoxRows.Text) < 1 Then
                TextBoxRows.Text = 1
            End If
            ' With a single row the row range is pinned to 0 to 0 in steps of 1, and GetMemory
            ' also leaves out the row factor when rows is 1.
            If CInt(TextBoxRows.Text) = 1 Then
                TextBoxStartRowDelay.Text = 0
                TextBoxEndRowDelay.Text = 0
                TextBoxRowResolution.Text = 1
            End If
            GetMemory()
        Catch ex As Exception
            MsgBox("The number of rows must be a value from 1 to 999.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        End Try
    End Sub

    Private Sub TextBoxStartRowDelay_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxStartRowDelay.Validating
        Try
            ' Unlike the hole and deck starts, which are clamped to 1, the row start may be 0.
            If CInt(TextBoxStartRowDelay.Text) < 0 Then
                TextBoxStartRowDelay.Text = 0
            End If
            GetMemory()
        Catch ex As Exception
            MsgBox("The starting delay must be a value from 1 to 999.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        End Try
    End Sub

    Private Sub TextBoxRowResolution_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxRowResolution.Validating
        Try
            If CInt(TextBoxRowResolution.Text) < 1 Then
                TextBoxRowResolution.Text = 1
            End If
            GetMemory()
        Catch ex As Exception
            MsgBox("The resolution must be a value from 1 to 9.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        End Try
    End Sub

    Private Sub TextBoxDecks_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxDecks.Validating
        Try
            If CInt(TextBoxDecks.Text) < 0 Then
                TextBoxDecks.Text = 0
            End If
            ' Zero decks pins the deck range to 0 to 0 in steps of 1, and GetMemory then leaves
            ' out the deck factor.
            If CInt(TextBoxDecks.Text) = 0 Then
                TextBoxStartDeckDelay.Text = 0
                TextBoxEndDeckDelay.Text = 0
                TextBoxDeckResolution.Text = 1
            End If
            GetMemory()
        Catch ex As Exception
            MsgBox("The number of decks must be a value from 0 to 9.  A full column has 0 decks.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        End Try
    End Sub

    Private Sub TextBoxStartDeckDelay_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxStartDeckDelay.Validating
        Try
            If CInt(TextBoxStartDeckDelay.Text) < 1 Then
                TextBoxStartDeckDelay.Text = 1
            End If
            GetMemory()
        Catch ex As Exception
            MsgBox("The starting delay must be a value from 1 to 99.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        End Try
    End Sub

    Private Sub TextBoxDeckResolution_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxDeckResolution.Validating
        Try
            If CInt(TextBoxDeckResolution.Text) < 1 Then
                TextBoxDeckResolution.Text = 1
            End If
            GetMemory()
        Catch ex As Exception
            MsgBox("The resolution must be a value from 1 to 9.", MsgBoxStyle.Exclamation)
            e.Cancel = True
        End Try
    End Sub

    Private Sub ButtonAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAccept.Click
        ' RunWorkerAsync throws if the worker is already running, so a second click during a run
        ' simply returns.
        If BackgroundWorker1.IsBusy Then Exit Sub
        If DataGridView1.RowCount = 0 Then
            MsgBox("There are no rows entered in the grid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            ' The array is sized before the loop, so if a later row fails the check, the entries
            ' already copied stay in it.
            ReDim SignatureHolesperRow(DataGridView1.RowCount - 1)
            Dim I As Integer = 0
            For Each row As DataGridViewRow In DataGridView1.Rows
                ' A cell value that cannot be converted to a number throws, and the Catch reports
                ' it with a prompt to check the grid.
                If row.Cells(1).Value < 2 Then
                    MsgBox("Each row must have at least 2 holes.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                SignatureHolesperRow(I) = row.Cells(1).Value
                I += 1
            Next
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & "Check the data in the grid.", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        ' The ending boxes have no Validating handler, so they are checked here; the CInt
        ' comparisons below would otherwise throw outside any Try.
        If Not IsNumeric(TextBoxEndHoleDelay.Text) Or Not IsNumeric(TextBoxEndRowDelay.Text) Or Not IsNumeric(TextBoxEndDeckDelay.Text) Then
            MsgBox("The ending delays must be numeric values.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If CInt(TextBoxStartHoleDelay.Text) > CInt(TextBoxEndHoleDelay.Text) Then
            MsgBox("The starting hole delay cannot be greater than the ending hole delay.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If CInt(TextBoxStartRowDelay.Text) > CInt(TextBoxEndRowDelay.Text) Then
            MsgBox("The starting row delay cannot be greater than the ending row delay.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The prompt appears only when there is more than one row, since with one row the zero
        ' range is set on purpose below.
        If CInt(TextBoxStartRowDelay.Text) = 0 And CInt(TextBoxEndRowDelay.Text) = 0 And CDbl(TextBoxRows.Text) > 1 Then
            If MsgBox("The starting and ending row delay values are zero.  Is this okay", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' The single-row reset is repeated here because the row boxes may have been edited after
        ' the rows box was validated.
        If CInt(TextBoxRows.Text) = 1 Then
            TextBoxStartRowDelay.Text = 0
            TextBoxEndRowDelay.Text = 0
            TextBoxRowResolution.Text = 1
        End If
        ' AndAlso skips the deck comparison when there are no decks, since the deck boxes are
        ' reset just below.
        If CInt(TextBoxDecks.Text) > 0 AndAlso CInt(TextBoxStartDeckDelay.Text) > CInt(TextBoxEndDeckDelay.Text) Then
            MsgBox("The starting deck delay cannot be greater than the ending deck delay.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' With no decks the deck start/end check above is skipped and the deck range is reset here.
        If CInt(TextBoxDecks.Text) = 0 Then
            TextBoxStartDeckDelay.Text = 0
            TextBoxEndDeckDelay.Text = 0
            TextBoxDeckResolution.Text = 1
        End If
        ' Recomputed here because the resets above may have changed the boxes, and edits to the
        ' ending boxes never triggered GetMemory.
        GetMemory()
        'If high probablity of 'Out of Memory' exception in Many2d3dgraph, don't allow
        If ((SignaturePath.GetUpperBound(0) + 1) * Calculations) * 0.317 > My.Computer.Info.AvailablePhysicalMemory / 1000000 Then
            If MsgBox("The estimated memory needed is greater than the approximate available memory.  There is a high probability of an 'Out of Memory' exception.  Continue anyway?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        'Save values to My.Settings
        My.Settings.SignatureRows = CInt(TextBoxRows.Text)
        My.Settings.SignatureDecks = CInt(TextBoxDecks.Text)
        My.Settings.SignatureHoleDelayStart = CInt(TextBoxStartHoleDelay.Text)
        My.Settings.SignatureHoleDelayEnd = CInt(TextBoxEndHoleDelay.Text)
        My.Settings.SignatureHoleDelayResolution = CInt(TextBoxHoleResolution.Text)
        My.Settings.SignatureRowDelayStart = CInt(TextBoxStartRowDelay.Text)
        My.Settings.SignatureRowDelayEnd = CInt(TextBoxEndRowDelay.Text)
        My.Settings.SignatureRowDelayResolution = CInt(TextBoxRowResolution.Text)
        My.Settings.SignatureDeckDelayStart = CInt(TextBoxStartDeckDelay.Text)
        My.Settings.SignatureDeckDelayEnd = CInt(TextBoxEndDeckDelay.Text)
        My.Settings.SignatureDeckResolution = CInt(TextBoxDeckResolution.Text)
        My.Settings.EvaluateRows = CInt(TextBoxRows.Text)
        My.Settings.EvaluateDecks = CInt(TextBoxDecks.Text)
        My.Settings.EvaluateHoleDelayStart = CInt(TextBoxStartHoleDelay.Text)
        My.Settings.EvaluateHoleDelayEnd = CInt(TextBoxEndHoleDelay.Text)
        My.Settings.EvaluateHoleDelayResolution = CInt(TextBoxHoleResolution.Text)
        My.Settings.EvaluateRowDelayStart = CInt(TextBoxStartRowDelay.Text)
        My.Settings.EvaluateRowDelayEnd = CInt(TextBoxEndRowDelay.Text)
        My.Settings.EvaluateRowDelayResolution = CInt(TextBoxRowResolution.Text)
        My.Settings.EvaluateDeckDelayStart = CInt(TextBoxStartDeckDelay.Text)
        My.Settings.EvaluateDeckDelayEnd = CInt(TextBoxEndDeckDelay.Text)
        My.Settings.EvaluateDeckDelayResolution = CInt(TextBoxDeckResolution.Text)
        ' These codes 0 to 3 match the Select Case in Load, so the chosen display is restored next
        ' time.
        If RadioButtonGraphs.Checked Then
            My.Settings.SimulationResultsDisplay = 1
        End If
        If RadioButtonValues.Checked Then
            My.Settings.SimulationResultsDisplay = 0
        End If
        If RadioButtonColors.Checked Then
            My.Settings.SimulationResultsDisplay = 2
        End If
        If RadioButton3D.Checked Then
            My.Settings.SimulationResultsDisplay = 3
        End If
        'If dealing with many form clean-ups, allow time
        Me.Cursor = Cursors.WaitCursor
        My.Application.DoEvents()
        My.Settings.Save()
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Status is set on the worker thread before ProcessTiming runs, and RunWorkerCompleted
        ' reads it to pick its branch.
        Status = "Threading"
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        ProcessTiming(worker, e)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' An exception from DoWork is checked first, and only its message is shown.
        If Not e.Error Is Nothing Then
            Me.Cursor = Cursors.Default
            MessageBox.Show(e.Error.Message)
        ElseIf Status = "Canceled" Then
            Me.Cursor = Cursors.Default
        Else
            ' Only when there is no error and Status is not "Canceled" is Status set to "OK" and
            ' the results form shown.
            Me.Cursor = Cursors.Default
            Status = "OK"
            ShowSimulations.Show()
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' Status is set to "Cancel" before the form closes.
        Status = "Cancel"
        Me.Close()
    End Sub

    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        If TextBoxRows.TextLength = 0 Then
            MsgBox("A Number of Rows value must be entered.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If Not IsNumeric(TextBoxRows.Text) Then
            MsgBox("The Number of Rows value is invalid.", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' Clearing the grid discards any hole counts already entered. For "3" it adds rows
        ' numbered 1, 2 and 3 with empty hole cells; 0 or a negative number adds none, and Accept
        ' then reports an empty grid.
        DataGridView1.Rows.Clear()
        For I As Integer = 1 To CInt(TextBoxRows.Text)
            DataGridView1.Rows.Add(I, "")
        Next
    End Sub

    Private Sub GetMemory()
        ' Available physical memory in bytes is divided by 1,000,000 and shown as whole megabytes.
        LabelMemoryAvailable.Text = "Approximate Available Memory: " & Format(My.Computer.Info.AvailablePhysicalMemory / 1000000, "0 MB")
        Dim Calcs As Integer = 0
        Dim STARTA, ENDA, RESA As Integer
        STARTA = CInt(TextBoxStartHoleDelay.Text)
        ENDA = CInt(TextBoxEndHoleDelay.Text)
        RESA = CInt(TextBoxHoleResolution.Text)
        ' Counts the values the loop visits: start 5, end 20, step 5 visits 5, 10, 15 and 20,
        ' giving 4. When the start is above the end the count is 0, so Calculations becomes 0.
        For I As Integer = STARTA To ENDA Step RESA
            Calcs += 1
        Next
        Calculations = Calcs
        Calcs = 0
        ' The row factor is applied only when there is more than one row.
        If CDbl(TextBoxRows.Text) > 1 Then
            Dim STARTB, ENDB, RESB As Integer
            STARTB = CInt(TextBoxStartRowDelay.Text)
            ENDB = CInt(TextBoxEndRowDelay.Text)
            RESB = CInt(TextBoxRowResolution.Text)
            For I As Integer = STARTB To ENDB Step RESB
                Calcs += 1
            Next
        End If
        ' A zero count, from a start above the end or a skipped rows section, leaves Calculations
        ' unchanged. For example, 4 hole values with rows 10 to 30 in steps of 10 (3 values) gives
        ' 12.
        If Calcs > 0 Then Calculations = Calculations * Calcs
        Calcs = 0
        ' Decks follow the same rule: 2 decks with a range of 1 to 5 in steps of 2 gives 3 values,
        ' turning 12 into 36.
        If CDbl(TextBoxDecks.Text) > 0 Then
            Dim STARTC, ENDC, RESC As Integer
            STARTC = CInt(TextBoxStartDeckDelay.Text)
            ENDC = CInt(TextBoxEndDeckDelay.Text)
            RESC = CInt(TextBoxDeckResolution.Text)
            For I As Integer = STARTC To ENDC Step RESC
                Calcs += 1
            Next
        End If
        If Calcs > 0 Then Calculations = Calculations * Calcs
        ' Uses the same element count times Calculations times 0.317 formula as the memory check
        ' in ButtonAccept.
        LabelMemoryNeeded.Text = "Estimated Memory Needed: " & Format((SignaturePath.GetUpperBound(0) + 1) * Calculations * 0.317, "0 MB")
    End Sub

End Class
