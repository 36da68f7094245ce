' Manages a records review window shown inside the main form: it switches ribbon tabs as the
' window gains focus or closes, prepares the data folder and file list on load, and applies view
' settings. Load sets FormLoad and starts Timer1 at 500 ms. Activated restarts that timer only
' once FormLoad is set, so activation before Load only moves the ribbon and focus. Ctrl+Shift+F12
' opens CDCAccess, and RemoteClientData follows only when that returns OK.
Imports Excel = Microsoft.Office.Interop.Excel


Partial Public Class ReviewRecords
    Inherits System.Windows.Forms.Form

    Private Sub ReviewRecords_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabReview")
        DataGridView1.Focus()
        ' FormLoad is still False until Load has run, so the timer is not started before the file
        ' list and data folder exist.
        If FormLoad = False Then
            Exit Sub
        End If
        Timer1.Interval = 500
        Timer1.Enabled = True
    End Sub

    Private Sub ReviewRecords_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' The Processing tab is selected first as the default, then replaced by the tab matching
        ' whichever MDI child is now active.
        MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabReview").Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabProcessing")
        ' Saving here persists the DataPath normalised in Load.
        My.Settings.Save()
        Try
            ' Any exception here, such as when no MDI child remains active, is ignored and the
            ' Processing tab stays selected.
            Select Case MainForm.ActiveMdiChild.Name
                Case "AdvancedCommunication"
                    MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabAdvanced")
                Case "Communication"
                    MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabSimple")
                Case "Preferences"
                    MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabPreferences")
                Case "ShowSignatures", "ShowSimulations"
                    MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabABW")
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ReviewRecords_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus
        DataGridView1.Focus()
    End Sub

    Private Sub ReviewRecords_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' All three conditions must hold, so F12 alone or with only one modifier does nothing.
        If e.Control And e.Shift And (e.KeyCode = Keys.F12) Then
            Dim ShowRegister As DialogResult
            ShowRegister = CDCAccess.ShowDialog
            If ShowRegister = Windows.Forms.DialogResult.OK Then
                RemoteClientData.ShowDialog()
            End If
        End If
    End Sub
    Private Sub ReviewRecords_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm"
        ' An empty path, including one cleared after a failed folder listing below, falls back to
        ' the application folder.
        If Len(My.Settings.DataPath) = 0 Then
            My.Settings.DataPath = My.Application.Info.DirectoryPath
        End If

        ' A path such as C:\Data becomes C:\Data\ so file names can be appended directly.
        If Not Microsoft.VisualBasic.Right(My.Settings.DataPath, 1) = "\" Then
            My.Settings.DataPath = My.Settings.DataPath & "\"
        End If
        ' Mono maps the "\" of a full path only, so a data folder given relative to the working
        ' folder is made a full path.
        My.Settings.DataPath = IO.Path.GetFullPath(My.Settings.DataPath)
        ' KeyPreview lets the form's KeyDown see the shortcut before the focused grid consumes it.
        Me.KeyPreview = True
        FormLoad = True
        DataGridView1.Rows.Clear()

        NumberSelected = 0
        SelectedRecords = Nothing
        StatusStrip1.Items.Item(0).Text = "Records Shown: 0"
        StatusStrip1.Items.Item(1).Text = "Records Selected: 0"

        ' -- check for german
        If InStr(System.Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then

        End If

        ' Several extensions are separated by semicolons, so only files of these types are listed.
        FileListBox1.Pattern = "*.dta;*.dtb;*.dte;*.dts;*.bar;*.mbr"

        Try
            FileListBox1.Path = My.Settings.DataPath
            TextBoxFolder.Text = My.Settings.DataPath
        Catch ex As Exception
            ' Clearing the setting makes the next Load fall back to the application folder.
            My.Settings.DataPath = ""
        End Try
        ' Mono activates an MDI child before its Load, so the timer is started here too.
        Timer1.Interval = 500
        Timer1.Enabled = True

    End Sub
    Public Sub SetupView()
        ' Column 11 is shown only when ViewThumbnails is set, and the graph picture only when
        ' ViewGraph is set.
        If My.Settings.ViewThumbnails = False Then
            DataGridView1.Columns(11).Visible = False
        Else
            DataGridView1.Columns(11).Visible = True
        End If
        If My.Settings.ViewGraph = False Then
            PictureBoxReview.Visible = False
        Else
            PictureBoxReview.Visible = True
        End If
        DataGridView1.Focus()
    End Sub
End Class
