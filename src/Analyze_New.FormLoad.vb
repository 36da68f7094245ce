' Prepares the analysis form when it loads and reloads a record whenever the record spinner
' changes. Loading restores display choices, the records-per-page layout and print margins from
' saved settings. It also builds a curve menu from an XML file and enables only the text boxes for
' the chosen filter type. The first selected record is fetched last, after the spinner range is
' set. Spinner changes call GetRecord again, first resetting Process_Type to 0 when it lies
' between 60 and 62.
Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

  Private Sub Analyze_New_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    KeyPreview = True
    GroupBoxLocatorData.BringToFront()
    TabControlAnalysis.SelectedTab = TabPageNone

    ' The help file is looked for in the directory the application runs from.
    HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm"

    docToPrint.OriginAtMargins = True

    UseStoredHeadings = True
    WindowState = FormWindowState.Maximized
    GroupBoxLocatorData.Parent = Me

    Process_Type = 0

    ToolStripMenuItemAcoustic.Checked = My.Settings.ShowAcoustic
    ToolStripMenuItemRadial.Checked = My.Settings.ShowRadial
    ToolStripMenuItemVertical.Checked = My.Settings.ShowVertical
    ToolStripMenuItemTransverse.Checked = My.Settings.ShowTransverse
    ToolStripMenuItemVS.Checked = My.Settings.ShowVS

    ' MultiPage starts True and only "1x1" turns it off; an unmatched setting leaves every layout
    ' item unchecked and the per-page counts unchanged.
    MultiPage = True
    ToolStripMenuItem1x1.Checked = False
    ToolStripMenuItem1x2.Checked = False
    ToolStripMenuItem2x2.Checked = False
    ToolStripMenuItem2x3.Checked = False
    ToolStripMenuItem2x4.Checked = False
    ToolStripMenuItem3x3.Checked = False
    ToolStripMenuItem3x4.Checked = False
    ToolStripMenuItem3x5.Checked = False

    Select Case My.Settings.MultiRecord
      Case "1x1" : ToolStripMenuItem1x1.Checked = True : RecordsPerPageX = 1 : RecordsPerPageY = 1 : MultiPage = False
      Case "1x2" : ToolStripMenuItem1x2.Checked = True : RecordsPerPageX = 1 : RecordsPerPageY = 2
      Case "2x2" : ToolStripMenuItem2x2.Checked = True : RecordsPerPageX = 2 : RecordsPerPageY = 2
      Case "2x3" : ToolStripMenuItem2x3.Checked = True : RecordsPerPageX = 2 : RecordsPerPageY = 3
      Case "2x4" : ToolStripMenuItem2x4.Checked = True : RecordsPerPageX = 2 : RecordsPerPageY = 4
      Case "3x3" : ToolStripMenuItem3x3.Checked = True : RecordsPerPageX = 3 : RecordsPerPageY = 3
      Case "3x4" : ToolStripMenuItem3x4.Checked = True : RecordsPerPageX = 3 : RecordsPerPageY = 4
      Case "3x5" : ToolStripMenuItem3x5.Checked = True : RecordsPerPageX = 3 : RecordsPerPageY = 5
    End Select

    ' Emptying the menu first keeps a repeated load from adding duplicate curve entries.
    ToolStripMenuItemCurves.DropDownItems.Clear()
    Dim newcurve As New Curves
    Try
      newcurve.Clear()
      newcurve.ReadXml("VFCurves.xml")
      ' Titles are taken in ascending Index order, and column 1 of each row becomes the menu text.
      Dim CurveRows() As DataRow = newcurve.Titles.Select(Nothing, "Index ASC", DataViewRowState.CurrentRows)
      If CurveRows.Length > 0 Then
        Dim NewMenuItem As New ToolStripMenuItem
        For Each NewRow As DataRow In CurveRows
          NewMenuItem = New ToolStripMenuItem
          AddHandler NewMenuItem.Click, AddressOf SelectCurve_Click
          NewMenuItem.Text = CStr(NewRow(1))
          ToolStripMenuItemCurves.DropDownItems.Add(NewMenuItem)
        Next
      Else
        ' With no titles, or when the file cannot be read (catch below), the stored curve choice
        ' is blanked so no stale name survives.
        My.Settings.SelectedCurve = ""
      End If

    Catch ex As Exception
      My.Settings.SelectedCurve = ""
    End Try

    With docToPrint.DefaultPageSettings
      .Margins.Left = My.Settings.ReportMarginLeft
      .Margins.Right = My.Settings.ReportMarginRight
      .Margins.Bottom = My.Settings.ReportMarginBottom
      .Margins.Top = My.Settings.ReportMarginTop
      .Landscape = My.Settings.ReportLandscape
    End With

    AcousticFilterFrom = 0 : AcousticFilterTo = 0
    SeismicFilterFrom = 0 : SeismicFilterTo = 0
    TextBoxBandPassAcousticFrom.Enabled = False
    TextBoxBandPassAcousticTo.Enabled = False
    TextBoxBandPassSeismicFrom.Enabled = False
    TextBoxBandPassSeismicTo.Enabled = False
    TextBoxHighPassAcoustic.Enabled = False
    TextBoxHighPassSeismic.Enabled = False
    TextBoxLowPassAcoustic.Enabled = False
    TextBoxLowPassSeismic.Enabled = False

    ' Only the chosen filter's boxes are editable; if neither low-pass nor high-pass is checked,
    ' band-pass is assumed.
    If RadioButtonLowPass.Checked Then
      TextBoxLowPassAcoustic.Enabled = True
      TextBoxLowPassSeismic.Enabled = True
    ElseIf RadioButtonHighPass.Checked Then
      TextBoxHighPassAcoustic.Enabled = True
      TextBoxHighPassSeismic.Enabled = True
    Else
      TextBoxBandPassAcousticFrom.Enabled = True
      TextBoxBandPassAcousticTo.Enabled = True
      TextBoxBandPassSeismicFrom.Enabled = True
      TextBoxBandPassSeismicTo.Enabled = True
    End If

    ' The upper bound plus one makes the spinner 1-based, e.g. bounds 0..4 give a maximum of 5; if
    ' Value was not already 1, setting it raises ValueChanged, which also calls GetRecord.
    NumericUpDownRecords.Maximum = SelectedRecords.GetUpperBound(0) + 1
    NumericUpDownRecords.Value = 1
    GetRecord() 'get the first record

    Me.Focus()
    ' This puts the box's top-left corner at the form's centre, e.g. width 1200 gives Left 600.
    GroupBoxLocatorData.Left = CInt(Me.Width / 2)
    GroupBoxLocatorData.Top = CInt(Me.Height / 2)
    GroupBoxLocatorData.BringToFront()
  End Sub

  Private Sub NumericUpDownRecords_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownRecords.ValueChanged
    ' Process_Type values 60 to 62 are dropped back to 0 before the next record is fetched.
    If Process_Type >= 60 And Process_Type <= 62 Then Process_Type = 0
    GetRecord()
  End Sub

End Class
