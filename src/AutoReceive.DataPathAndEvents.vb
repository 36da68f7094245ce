' Handles the form's data-folder, grid, print, connection and SMS-folder controls, and declares
' two delegate types. The records file AutoReceive.xml feeds dsAutoReceive and the events file
' AutoReceiveEvents.xml feeds dsEvents. Both are read from My.Settings.AutoReceiveDataPath, and
' each file path is built by appending the file name directly to that setting, so the setting must
' end in a backslash. Changing the folder reloads both datasets, and any file that cannot be read
' is recreated. The form-level row variable dr is reused when a new records file is built.
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.ComponentModel
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports Super2d3dGraphLibrary
Imports Microsoft.Win32
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class AutoReceive
    Inherits System.Windows.Forms.Form

    Private Sub ButtonBrowse_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonBrowse.Click
        With FolderBrowserDialog1
            .Description = "Select location for AutoReceive data file."
            .ShowNewFolderButton = True
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' SelectedPath has no trailing backslash while the stored setting has one, so "\"
                ' is appended before comparing; choosing D:\Data when the setting is D:\Data\
                ' counts as no change and nothing happens.
                If .SelectedPath & "\" <> My.Settings.AutoReceiveDataPath Then
                    ' The style flags combine as OkCancel (1) Or AbortRetryIgnore (2) = 3, which
                    ' is the YesNoCancel value, so Yes, No and Cancel buttons appear with a
                    ' question icon; Cancel matches no Case and leaves the path unchanged.
                    Select Case MsgBox("You have changed the AutoReceive data path. Do you want to copy the current data to this path?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question)
                        Case MsgBoxResult.Yes
                            Try
                                ' File.Copy is called without overwrite, so it throws when the
                                ' target file already exists; if the first copy throws, the second
                                ' is not attempted, and the path still switches below.
                                File.Copy(My.Settings.AutoReceiveDataPath & "AutoReceive.xml", .SelectedPath & "\AutoReceive.xml")
                                File.Copy(My.Settings.AutoReceiveDataPath & "AutoReceiveEvents.xml", .SelectedPath & "\AutoReceiveEvents.xml")
                            Catch ex As Exception
                                MsgBox("The existing xml file could not be copied.  A new file will be created.", MsgBoxStyle.Information)
                            End Try
                            ' The path is stored with the trailing backslash that every later
                            ' file-name concatenation depends on.
                            My.Settings.AutoReceiveDataPath = .SelectedPath & "\"
                            TextBox1.Text = My.Settings.AutoReceiveDataPath
                            Try
                                dsAutoReceive.Clear()
                                ' Only a failure to read AutoReceive.xml lands in this catch, which
                                ' replaces it with a one-row file.
                                dsAutoReceive.ReadXml(My.Settings.AutoReceiveDataPath & "AutoReceive.xml")            'Load the project records
                            Catch ex As Exception
                                dsAutoReceive.Clear()
                                ' The recovery path first creates or empties the file with a bare
                                ' XmlWriter. It then writes the dataset XML holding one record,
                                ' with SN "0" and DataFolder set to the new path, and reads it
                                ' back, so dsAutoReceive ends up holding exactly that row.
                                Dim filename = My.Settings.AutoReceiveDataPath & "AutoReceive.xml"
                                Dim w1 As System.Xml.XmlWriter
                                w1 = System.Xml.XmlWriter.Create(filename)      'a writer with no permissions to get the basic file open time down
                                w1.Close()
                                ' dr is the form-level field, so this overwrites whatever row it
                                ' last referenced.
                                dr = dsAutoReceive.Records.NewRow   'Add a record to the new table
                                dr.Item("SN") = "0"
                                dr.Item("DataFolder") = My.Settings.AutoReceiveDataPath
                                dsAutoReceive.Records.Rows.Add(dr)
                                Dim sw As StreamWriter = New StreamWriter(filename)
                                sw.Write(dsAutoReceive.GetXml)
                                sw.Flush() 'otherwise you are risking losing stuff in your buffer
                                sw.Close()
                                dsAutoReceive.Clear()
                                dsAutoReceive.ReadXml(My.Settings.AutoReceiveDataPath & "AutoReceive.xml")            'Load the project records
                            End Try
                            Try
                                dsEvents.Clear()
                                dsEvents.ReadXml(My.Settings.AutoReceiveDataPath & "AutoReceiveEvents.xml")            'Load the project records
                            Catch ex As Exception
                                ' A missing or unreadable events file is written anew with no
                                ' events, and dsEvents stays empty.
                                dsEvents.Clear()
                                File.WriteAllText(My.Settings.AutoReceiveDataPath & "AutoReceiveEvents.xml", dsEvents.GetXml)
                            End Try

                        ' No switches to the new folder without copying. Files already there are
                        ' loaded, and each one missing or unreadable is recreated as above.
                        Case MsgBoxResult.No
                            ' Unlike the Yes branch, this outer Try also catches failures inside
                            ' the recovery steps, reports them and leaves the handler; by then the
                            ' new path has already been stored.
                            Try
                                My.Settings.AutoReceiveDataPath = .SelectedPath & "\"
                                TextBox1.Text = My.Settings.AutoReceiveDataPath
                                Try
                                    dsAutoReceive.Clear()
                                    dsAutoReceive.ReadXml(My.Settings.AutoReceiveDataPath & "AutoReceive.xml")            'Load the project records
                                Catch ex As Exception
                                    dsAutoReceive.Clear()
                                    Dim filename = My.Settings.AutoReceiveDataPath & "AutoReceive.xml"
                                    Dim w1 As System.Xml.XmlWriter
                                    w1 = System.Xml.XmlWriter.Create(filename)      'a writer with no permissions to get the basic file open time down
                                    w1.Close()
                                    dr = dsAutoReceive.Records.NewRow   'Add a record to the new table
                                    dr.Item("SN") = "0"
                                    dr.Item("DataFolder") = My.Settings.AutoReceiveDataPath
                                    dsAutoReceive.Records.Rows.Add(dr)
                                    Dim sw As StreamWriter = New StreamWriter(filename)
                                    sw.Write(dsAutoReceive.GetXml)
                                    sw.Flush() 'otherwise you are risking losing stuff in your buffer
                                    sw.Close()
                                    dsAutoReceive.Clear()
                                    dsAutoReceive.ReadXml(My.Settings.AutoReceiveDataPath & "AutoReceive.xml")            'Load the project records
                                End Try
                                Try
                                    dsEvents.Clear()
                                    dsEvents.ReadXml(My.Settings.AutoReceiveDataPath & "AutoReceiveEvents.xml")            'Load the project records
                                Catch ex As Exception
                                    dsEvents.Clear()
                                    File.WriteAllText(My.Settings.AutoReceiveDataPath & "AutoReceiveEvents.xml", dsEvents.GetXml)
                                End Try
                            Catch ex As Exception
                                MsgBox("There was an error creating the new data set. Close the form and repopen.", MsgBoxStyle.Exclamation)
                                Exit Sub
                            End Try
                    End Select
                End If
            End If
        End With
    End Sub

    Private Sub DataGridViewEvents_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles DataGridViewEvents.SortCompare
        ' Try to sort based on the cells in the current column.

        If e.Column.Index = 2 Then
            ' Both cells in column 2 must hold values CDate can convert, because the comparison is
            ' done as dates rather than as displayed text.
            e.SortResult = Date.Compare(CDate(e.CellValue1), CDate(e.CellValue2))
        Else
            ' Every other column compares as text, so "10" sorts before "9" because '1' comes
            ' before '9'.
            e.SortResult = String.Compare(CStr(e.CellValue1), CStr(e.CellValue2))
        End If
        ' Rows that tie on the sorted column are ordered by their column 3 values, also compared
        ' as strings.
        If e.SortResult = 0 Then
            ' Ties are broken on column 3 (Radial) of this grid.
            e.SortResult = String.Compare(DataGridViewEvents.Rows(e.RowIndex1).Cells(3).Value, DataGridViewEvents.Rows(e.RowIndex2).Cells(3).Value)
        End If
        ' Setting Handled makes the grid use SortResult instead of its own default comparison.
        e.Handled = True
    End Sub

    Private Sub ButtonPrint_Click_1(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonPrint.Click
        PrintDialog1.Document = PrintEvents
        If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' PageNumber is a form field that is reset to 0 before Print raises the PrintEvents
            ' page events, so a second print job does not continue the count from the first.
            PageNumber = 0
            PrintEvents.Print()
        End If
    End Sub

    Private Sub CheckBoxEmailImage_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxEmailImage.CheckedChanged
        If CheckBoxEmailImage.Checked Then
            ' Emailing an image forces image creation on; unchecking email leaves image creation
            ' as it was.
            CheckBoxCreateImages.Checked = True
        End If
    End Sub

    Private Sub ButtonOpenConnection_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonOpenConnection.Click
        ' SaveData runs once before the dialog and again after it, so the second call runs after
        ' the ID text boxes may have changed.
        Call SaveData()
        My.Settings.RemoteDataSource = TextBoxDataServer.Text
        My.Settings.RemoteCatalog = TextBoxDatabase.Text
        My.Settings.RemoteUser = TextBoxDataUser.Text
        My.Settings.RemotePassword = TextBoxDataPassword.Text
        ' The remote connection values are persisted before SelectRemoteIDs opens.
        My.Settings.Save()
        If SelectRemoteIDs.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The client and station IDs are read from My.Settings, not from the dialog itself.
            TextBoxClientID.Text = My.Settings.RemoteClientID
            TextBoxStationID.Text = My.Settings.RemoteStationID
        End If
        Call SaveData()
    End Sub

    Private Sub ButtonSaveSMS_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonSaveSMS.Click
        ' The browser opens at the folder currently shown in the text box.
        FolderBrowserDialog1.SelectedPath = TextBoxSaveSMS.Text
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A trailing backslash is added only when missing: C:\Sms becomes C:\Sms\, while a
            ' drive root such as C:\ is kept as it is.
            If Microsoft.VisualBasic.Right(FolderBrowserDialog1.SelectedPath, 1) <> "\" Then
                TextBoxSaveSMS.Text = FolderBrowserDialog1.SelectedPath & "\"
            Else
                TextBoxSaveSMS.Text = FolderBrowserDialog1.SelectedPath
            End If
        End If
    End Sub

    Private Sub ButtonClearData_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButtonClearData.Click
        dsEvents.Clear()
        ' The events file is reloaded from disk first, so any in-memory edits to dsEvents are
        ' discarded before deletion.
        dsEvents.ReadXml(My.Settings.AutoReceiveDataPath & "AutoReceiveEvents.xml")            'Load the project records
        ' Select() returns an array of the rows, so deleting rows inside the loop does not change
        ' the collection being enumerated.
        For Each dr As DataRow In dsEvents.Tables(0).Select
            If dr("SN") = TextBoxSN.Text Then
                dr.Delete()
            End If
        Next
        ' AcceptChanges removes the rows marked deleted from the table; only the in-memory table
        ' changes here, and the file on disk is not rewritten.
        dsEvents.Tables(0).AcceptChanges()
        DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' The parameter order sets the order in which any call through this delegate must pass its
    ''' values: serial number, description, event, date, then the radial, vertical, transverse and
    ''' acoustic readings, then notes.
    ''' </summary>
    Private Delegate Sub SetGridInvoker(ByVal arSN As Integer, _
                                  ByVal arDescription As String, _
                                  ByVal arEvent As Integer, _
                                  ByVal arDate As Date, _
                                  ByVal arRadial As Single, _
                                  ByVal arVertical As Single, _
                                  ByVal arTransverse As Single, _
                                  ByVal arAcoustic As Single, _
                                  ByVal arNotes As String)      'Used to mark events viewed in the datagridview1
    ''' <summary>
    ''' This delegate is Public, unlike SetGridInvoker, so code outside this class can also declare
    ''' variables of it; it takes a single string.
    ''' </summary>
    Public Delegate Sub SetTextCallback(ByVal [text] As String)
End Class
