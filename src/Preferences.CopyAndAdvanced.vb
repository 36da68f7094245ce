' Event handlers for the preferences form. Two buttons copy the headings or remote access XML file
' into a folder the user picks, point the saved setting at the new copy and reload that grid from
' it. Other handlers write the advanced dataset to disk, record which analysis form is chosen and
' confirm curve row deletes. Both copy handlers reuse FolderBrowserDialog1 and set its description
' each time.
Imports System.IO
Partial Public Class Preferences
    Inherits System.Windows.Forms.Form

    Private Sub ButtonCopyHeadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCopyHeadings.Click
        With Me.FolderBrowserDialog1
            .Description = "Copy Headings Database to Another Folder"
            .ShowNewFolderButton = True
            If .ShowDialog() = DialogResult.OK Then
                'copy the headings file to the folder
                Try
                    ' File.Copy does not overwrite, so an existing file of the same name raises
                    ' IOException. For example, C:\Data\Headings.xml copied to D:\Backup becomes
                    ' D:\Backup\Headings.xml.
                    File.Copy(My.Settings.HeadingsPath, .SelectedPath & "\" & My.Computer.FileSystem.GetName(My.Settings.HeadingsPath))
                Catch ex As IOException
                    MsgBox("The Headings file could not be copied to the selected folder.  The error is" & vbLf & vbLf & ex.Message, MsgBoxStyle.Critical)
                    ' Leaving here keeps HeadingsPath on the original file when the copy fails.
                    Exit Sub
                End Try
                ' The file name is taken from HeadingsPath before it is reassigned, so it still
                ' comes from the old path.
                My.Settings.HeadingsPath = .SelectedPath & "\" & My.Computer.FileSystem.GetName(My.Settings.HeadingsPath)
                TextBoxHeadings.Text = My.Settings.HeadingsPath
                Try
                    ' Clearing first stops rows from the old file merging with the rows read from
                    ' the new copy.
                    dsHeadings.Clear()
                    dsHeadings.ReadXml(My.Settings.HeadingsPath)
                    HeadingDataGridView.DataSource = dsHeadings.Tables(0)
                Catch ex As Exception
                    ' By this point the setting already points at the new copy, even if reloading
                    ' it fails.
                    MsgBox("There was a problem opening the selected Headings XML data source.  It may not be the correct file.  The error is" & vbLf & vbLf & ex.Message, MsgBoxStyle.Critical)
                End Try
            End If
        End With
    End Sub

    ''' <summary>
    ''' This follows the same copy, repoint and reload steps as the headings handler, using
    ''' RemotePath and dsRemote.
    ''' </summary>
    Private Sub ButtonCopyRemote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCopyRemote.Click
        With Me.FolderBrowserDialog1
            .Description = "Copy Remote Access Database to Another Folder"
            .ShowNewFolderButton = True
            If .ShowDialog() = DialogResult.OK Then
                'copy the remote access file to the folder
                Try
                    File.Copy(My.Settings.RemotePath, .SelectedPath & "\" & My.Computer.FileSystem.GetName(My.Settings.RemotePath))
                Catch ex As IOException
                    MsgBox("The Remote Access file could not be copied to the selected folder.  The error is" & vbLf & vbLf & ex.Message, MsgBoxStyle.Critical)
                    Exit Sub
                End Try
                My.Settings.RemotePath = .SelectedPath & "\" & My.Computer.FileSystem.GetName(My.Settings.RemotePath)
                TextBoxRemote.Text = My.Settings.RemotePath
                Try
                    dsRemote.Clear()
                    dsRemote.ReadXml(My.Settings.RemotePath)
                    RemoteDataDataGridView.DataSource = dsRemote.Tables(0)
                Catch ex As Exception
                    MsgBox("There was a problem opening the selected Remote Access XML data source.  It may not be the correct file.  The error is" & vbLf & vbLf & ex.Message, MsgBoxStyle.Critical)
                End Try
            End If
        End With
    End Sub

    Private Sub ButtonSaveAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveAdvanced.Click
        ' The relative name resolves against the current working directory, and any existing file
        ' there is replaced.
        Dim sw As StreamWriter = New StreamWriter("Advanced.XML")
        sw.Write(Me.dsAdvanced.GetXml)
        sw.Flush()
        sw.Close()
    End Sub

    ''' <summary>
    ''' Switching options raises this handler once for each button. Both calls read RadioButtonNew,
    ''' so the setting ends up the same.
    ''' </summary>
    Private Sub RadioButtonOldNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonOld.CheckedChanged, RadioButtonNew.CheckedChanged
        If RadioButtonNew.Checked = True Then
            My.Settings.AnalysisForm = "New"
        Else
            My.Settings.AnalysisForm = "Old"
        End If
    End Sub

    Private Sub CurvesDataGridView_UserDeletingRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles CurvesDataGridView.UserDeletingRow
        ' Answering No cancels the delete. Yes lets the grid remove the row.
        If MsgBox("Delete this curves record. Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete Curves") = MsgBoxResult.No Then
            e.Cancel = True
        End If
    End Sub
End Class
