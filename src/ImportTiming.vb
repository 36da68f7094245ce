' Imports a comma-delimited event file into the shared coordinate, timing, charge and confinement
' arrays. Browsing reads only the file's first line and lists one grid row per field, with a role
' picked from the column indexes saved in settings. The user can reassign those roles. Import then
' reads every line, stores fields by their grid row's role, and trims the arrays to the records
' read. It shifts the detonation times so the earliest becomes zero, then closes with OK.
Imports Microsoft.VisualBasic.FileIO

Public Class ImportTiming

    ''' <summary>
    ''' Persists the coordinate choice whenever the form closes, including cancel. The other
    ''' settings changed in this form are written to disk by the Save here.
    ''' </summary>
    Private Sub ImportTiming_FormClosed(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If RadioButtonLinear.Checked = True Then
            My.Settings.Coordinates = "Linear"
        Else
            My.Settings.Coordinates = "GPS"
        End If
        My.Settings.Save()

    End Sub

    Private Sub ImportTiming_Load(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles MyBase.Load

        'initialize the data grid
        DataGridView1.Rows.Clear()
        ' Setting Checked raises CheckedChanged, which writes the same value back to settings.
        CheckBox1.Checked = My.Settings.UseImportTemplate

        'initialize form data
        If My.Settings.Coordinates = "Linear" Then
            RadioButtonLinear.Checked = True
        Else
            RadioButtonGPS.Checked = True
        End If

    End Sub

    Private Sub ButtonBrowse_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles ButtonBrowse.Click

        With OpenFileDialog1
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "All Files|*.*"
            If .ShowDialog = DialogResult.OK Then
                DataGridView1.Rows.Clear()

                ' open the text file and go through all the lines 
                Try
                    Me.TextBoxFile.Text = .FileName
                    Using MyReader As New TextFieldParser(.FileName)
                        MyReader.TextFieldType = FieldType.Delimited
                        MyReader.SetDelimiters(",")
                        Dim currentRow As String() = MyReader.ReadFields()

                        DataGridView1.ReadOnly = False
                        For Each currentField In currentRow
                            DataGridView1.Rows.Add(currentField, "Not Used")
                            ' RowCount - 1 is compared with each saved column index. The ElseIf
                            ' chain stops at the first match, so if two settings hold the same
                            ' index, only the earlier role is shown.
                            If DataGridView1.RowCount - 1 = My.Settings.NCoordField Then
                                DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(1).Value = "North Coordinate"
                            ElseIf DataGridView1.RowCount - 1 = My.Settings.ECoordField Then
                                DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(1).Value = "East Coordinate"
                            ElseIf DataGridView1.RowCount - 1 = My.Settings.TimeField Then
                                DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(1).Value = "Detonation Time"
                            ElseIf DataGridView1.RowCount - 1 = My.Settings.LoadField Then
                                DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(1).Value = "Explosives Load"
                            ElseIf DataGridView1.RowCount - 1 = My.Settings.ConfinementField Then
                                DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(1).Value = "Confinement Index"
                            End If
                        Next
                    End Using
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            End If
        End With

    End Sub

    Private Sub ButtonImport_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles ButtonImport.Click

        Dim I As Integer
        Dim min_time As Integer
        Dim J As Integer
        Dim K As Integer

        If RadioButtonLinear.Checked = True Then
            My.Settings.Coordinates = "Linear"
        Else
            My.Settings.Coordinates = "GPS"
        End If

        'set the template fields
        If CheckBox1.Checked = True Then
            For Each rows As DataGridViewRow In DataGridView1.Rows
                ' Rows are visited in order, so when two rows carry the same role the later row's
                ' index wins. Roles not assigned to any row keep their previously saved index.
                Select Case rows.Cells(1).Value
                    Case Is = "North Coordinate"
                        My.Settings.NCoordField = rows.Index
                    Case Is = "East Coordinate"
                        My.Settings.ECoordField = rows.Index
                    Case Is = "Detonation Time"
                        My.Settings.TimeField = rows.Index
                    Case Is = "Explosives Load"
                        My.Settings.LoadField = rows.Index
                    Case Is = "Confinement Index"
                        My.Settings.ConfinementField = rows.Index
                End Select
            Next
        End If

        'import data to the tabular events
        Try
        Using MyReader As New TextFieldParser(TextBoxFile.Text)
            I = 0
            ReDim ECoordinate(5000)
            ReDim NCoordinate(5000)
            ' Timing is two-dimensional with the record in the last dimension, since ReDim
            ' Preserve below can only resize that dimension. Only row 1 is filled here.
            ReDim Timing(1, 5000)
            ReDim ChargeSize(5000)
            ReDim Confinement(5000)

            MyReader.TextFieldType = FieldType.Delimited
            MyReader.SetDelimiters(",")

                While Not MyReader.EndOfData
                    Dim currentRow As String() = MyReader.ReadFields()
                    Dim fieldcount As Integer

                    fieldcount = 0
                    I = I + 1
                    For Each currentField In currentRow
                        ' Field position selects the grid row, so a line with more fields than the
                        ' grid has rows throws. A field that fails CSng or CInt also throws, and
                        ' both are reported by the Catch.
                        Select Case DataGridView1.Rows(fieldcount).Cells(1).Value
                            Case Is = "North Coordinate"
                                NCoordinate(I) = CSng(currentField)
                            Case Is = "East Coordinate"
                                ECoordinate(I) = CSng(currentField)
                            Case Is = "Detonation Time"
                                Timing(1, I) = CInt(currentField)
                            Case Is = "Explosives Load"
                                ChargeSize(I) = CInt(currentField)
                            Case Is = "Confinement Index"
                                Confinement(I) = CInt(currentField)
                        End Select
                        fieldcount = fieldcount + 1
                    Next
                End While
        End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        ReDim Preserve ECoordinate(I)
        ReDim Preserve NCoordinate(I)
        ReDim Preserve Timing(1, I)
        ReDim Preserve ChargeSize(I)
        ReDim Preserve Confinement(I)

        'find minimum detonation time
        min_time = 99999
        ' Starts at 1 to skip the unused slot 0.
        For J = 1 To UBound(Timing, 2)
            If Timing(1, J) < min_time Then min_time = Timing(1, J)
        Next J

        'adjust the times to compensate for missing time
        For K = 1 To UBound(Timing, 2)
            ' Example: times 120, 85 and 200 give a minimum of 85, so they become 35, 0 and 115.
            Timing(1, K) = Timing(1, K) - min_time
        Next K


        'exit
        SimulationType = "Import"
        ' Keeps only the file name, without its folder.
        ImportFile = My.Computer.FileSystem.GetName(Me.TextBoxFile.Text)
        ' Lets the caller that opened this form as a dialog see that the import finished.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        ' Only changes the in-memory setting; it is saved to disk when the form closes.
        My.Settings.UseImportTemplate = CheckBox1.Checked

    End Sub
End Class
