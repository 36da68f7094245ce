' A dialog loads a list of remote stations from the XML file at RemotePath into a grid and lets
' the user pick one. On OK, the selected row's name, number, port and baud are copied into shared
' publicEvents fields before the dialog closes. The modem string and the last chosen station are
' kept in application settings, which are saved when the form closes. The edited station list can
' be written back to the same file.
Imports System.IO
Imports System.Data.OleDb


Public Class DialModem
    Dim dsRemote As New Seismograph_Data_Analysis.Remote

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' With no row selected the click does nothing and the dialog stays open.
        If RemoteDataDataGridView.CurrentRow Is Nothing Then Exit Sub
        publicEvents.ModemPort = CInt(RemoteDataDataGridView.CurrentRow.Cells(2).Value)
        ' A port above 255 means TCP rather than a serial port, so 4001 sets UseTCP True and 3
        ' leaves it False.
        publicEvents.UseTCP = (publicEvents.ModemPort > 255)
        publicEvents.ModemName = CStr(RemoteDataDataGridView.CurrentRow.Cells(0).Value)
        My.Settings.LastUsedModem = publicEvents.ModemName
        publicEvents.ModemNumber = CStr(RemoteDataDataGridView.CurrentRow.Cells(1).Value)
        publicEvents.ModemBaud = CInt(RemoteDataDataGridView.CurrentRow.Cells(3).Value)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        My.Settings.ModemString = TextBoxModemString.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialModem_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        RemoteDataDataGridView.Focus()
    End Sub

    Private Sub DialModem_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        My.Settings.Save()
    End Sub

    Private Sub DialModem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            dsRemote.Clear()
            dsRemote.ReadXml(My.Settings.RemotePath)
            RemoteDataBindingSource.DataSource = dsRemote
            RemoteDataBindingSource.Sort = "Code ASC"
            TextBoxModemString.Text = My.Settings.ModemString
            ' Reselects the station last chosen by matching its name against the Code column.
            If My.Settings.LastUsedModem.Length > 0 Then RemoteDataBindingSource.Position = RemoteDataBindingSource.Find("Code", My.Settings.LastUsedModem)
        Catch Ex As Exception
            ' A failure at any step skips the rest, so the modem string and last selection may not
            ' be restored.
            MsgBox("There was a problem reading the Remote Access XML data file.  It will not be loaded.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub ButtonSaveRemote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveRemote.Click
        ' Overwrites the file with the dataset's current contents, including any edits made in the
        ' grid.
        Dim tw As New StreamWriter(My.Settings.RemotePath)

        tw.Write(dsRemote.GetXml())
        tw.Flush()
        tw.Close()
    End Sub

    Private Sub TextBoxModemString_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxModemString.TextChanged
        My.Settings.ModemString = TextBoxModemString.Text
    End Sub
End Class
