<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindRecords
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FindRecords))
        Me.LabelRoot = New System.Windows.Forms.Label
        Me.TextBoxFolder = New System.Windows.Forms.TextBox
        Me.ButtonBrowse = New System.Windows.Forms.Button
        Me.LabelSN = New System.Windows.Forms.Label
        Me.TextBoxSN = New System.Windows.Forms.TextBox
        Me.TextBoxFileName = New System.Windows.Forms.TextBox
        Me.LabelFileName = New System.Windows.Forms.Label
        Me.TextBoxHeading = New System.Windows.Forms.TextBox
        Me.LabelHeading = New System.Windows.Forms.Label
        Me.TextBoxComments = New System.Windows.Forms.TextBox
        Me.LabelComments = New System.Windows.Forms.Label
        Me.LabelDate = New System.Windows.Forms.Label
        Me.RadioButtonDateFrom = New System.Windows.Forms.RadioButton
        Me.RadioButtonDateAll = New System.Windows.Forms.RadioButton
        Me.PanelDateRange = New System.Windows.Forms.Panel
        Me.TextBoxDateTo = New System.Windows.Forms.TextBox
        Me.TextBoxDateFrom = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TextBoxTimeTo = New System.Windows.Forms.TextBox
        Me.TextBoxTimeFrom = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.RadioButtonTimeFrom = New System.Windows.Forms.RadioButton
        Me.RadioButtonTimeAll = New System.Windows.Forms.RadioButton
        Me.LabelTimeRange = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TextBoxSeismicTo = New System.Windows.Forms.TextBox
        Me.TextBoxSeismicFrom = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.RadioButtonSeismicFrom = New System.Windows.Forms.RadioButton
        Me.RadioButtonSeismicAll = New System.Windows.Forms.RadioButton
        Me.LabelSeismicRange = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TextBoxAcousticTo = New System.Windows.Forms.TextBox
        Me.TextBoxAcousticFrom = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.RadioButtonAcousticFrom = New System.Windows.Forms.RadioButton
        Me.RadioButtonAcousticAll = New System.Windows.Forms.RadioButton
        Me.LabelAcousticRange = New System.Windows.Forms.Label
        Me.LabelFile = New System.Windows.Forms.Label
        Me.CheckBoxWaveform = New System.Windows.Forms.CheckBox
        Me.CheckBoxBargraph = New System.Windows.Forms.CheckBox
        Me.ButtonStart = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.CheckBoxSubdirectories = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBoxMaxRecords = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.PanelDateRange.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelRoot
        '
        resources.ApplyResources(Me.LabelRoot, "LabelRoot")
        Me.LabelRoot.Name = "LabelRoot"
        '
        'TextBoxFolder
        '
        resources.ApplyResources(Me.TextBoxFolder, "TextBoxFolder")
        Me.TextBoxFolder.Name = "TextBoxFolder"
        Me.TextBoxFolder.ReadOnly = True
        '
        'ButtonBrowse
        '
        resources.ApplyResources(Me.ButtonBrowse, "ButtonBrowse")
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.UseVisualStyleBackColor = True
        '
        'LabelSN
        '
        resources.ApplyResources(Me.LabelSN, "LabelSN")
        Me.LabelSN.Name = "LabelSN"
        '
        'TextBoxSN
        '
        resources.ApplyResources(Me.TextBoxSN, "TextBoxSN")
        Me.TextBoxSN.Name = "TextBoxSN"
        '
        'TextBoxFileName
        '
        resources.ApplyResources(Me.TextBoxFileName, "TextBoxFileName")
        Me.TextBoxFileName.Name = "TextBoxFileName"
        '
        'LabelFileName
        '
        resources.ApplyResources(Me.LabelFileName, "LabelFileName")
        Me.LabelFileName.Name = "LabelFileName"
        '
        'TextBoxHeading
        '
        resources.ApplyResources(Me.TextBoxHeading, "TextBoxHeading")
        Me.TextBoxHeading.Name = "TextBoxHeading"
        '
        'LabelHeading
        '
        resources.ApplyResources(Me.LabelHeading, "LabelHeading")
        Me.LabelHeading.Name = "LabelHeading"
        '
        'TextBoxComments
        '
        resources.ApplyResources(Me.TextBoxComments, "TextBoxComments")
        Me.TextBoxComments.Name = "TextBoxComments"
        '
        'LabelComments
        '
        resources.ApplyResources(Me.LabelComments, "LabelComments")
        Me.LabelComments.Name = "LabelComments"
        '
        'LabelDate
        '
        resources.ApplyResources(Me.LabelDate, "LabelDate")
        Me.LabelDate.Name = "LabelDate"
        '
        'RadioButtonDateFrom
        '
        resources.ApplyResources(Me.RadioButtonDateFrom, "RadioButtonDateFrom")
        Me.RadioButtonDateFrom.Name = "RadioButtonDateFrom"
        Me.RadioButtonDateFrom.UseVisualStyleBackColor = True
        '
        'RadioButtonDateAll
        '
        resources.ApplyResources(Me.RadioButtonDateAll, "RadioButtonDateAll")
        Me.RadioButtonDateAll.Checked = True
        Me.RadioButtonDateAll.Name = "RadioButtonDateAll"
        Me.RadioButtonDateAll.TabStop = True
        Me.RadioButtonDateAll.UseVisualStyleBackColor = True
        '
        'PanelDateRange
        '
        resources.ApplyResources(Me.PanelDateRange, "PanelDateRange")
        Me.PanelDateRange.Controls.Add(Me.TextBoxDateTo)
        Me.PanelDateRange.Controls.Add(Me.TextBoxDateFrom)
        Me.PanelDateRange.Controls.Add(Me.Label1)
        Me.PanelDateRange.Controls.Add(Me.RadioButtonDateFrom)
        Me.PanelDateRange.Controls.Add(Me.RadioButtonDateAll)
        Me.PanelDateRange.Name = "PanelDateRange"
        '
        'TextBoxDateTo
        '
        resources.ApplyResources(Me.TextBoxDateTo, "TextBoxDateTo")
        Me.TextBoxDateTo.Name = "TextBoxDateTo"
        '
        'TextBoxDateFrom
        '
        resources.ApplyResources(Me.TextBoxDateFrom, "TextBoxDateFrom")
        Me.TextBoxDateFrom.Name = "TextBoxDateFrom"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.TextBoxTimeTo)
        Me.Panel1.Controls.Add(Me.TextBoxTimeFrom)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.RadioButtonTimeFrom)
        Me.Panel1.Controls.Add(Me.RadioButtonTimeAll)
        Me.Panel1.Name = "Panel1"
        '
        'TextBoxTimeTo
        '
        resources.ApplyResources(Me.TextBoxTimeTo, "TextBoxTimeTo")
        Me.TextBoxTimeTo.Name = "TextBoxTimeTo"
        '
        'TextBoxTimeFrom
        '
        resources.ApplyResources(Me.TextBoxTimeFrom, "TextBoxTimeFrom")
        Me.TextBoxTimeFrom.Name = "TextBoxTimeFrom"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'RadioButtonTimeFrom
        '
        resources.ApplyResources(Me.RadioButtonTimeFrom, "RadioButtonTimeFrom")
        Me.RadioButtonTimeFrom.Name = "RadioButtonTimeFrom"
        Me.RadioButtonTimeFrom.UseVisualStyleBackColor = True
        '
        'RadioButtonTimeAll
        '
        resources.ApplyResources(Me.RadioButtonTimeAll, "RadioButtonTimeAll")
        Me.RadioButtonTimeAll.Checked = True
        Me.RadioButtonTimeAll.Name = "RadioButtonTimeAll"
        Me.RadioButtonTimeAll.TabStop = True
        Me.RadioButtonTimeAll.UseVisualStyleBackColor = True
        '
        'LabelTimeRange
        '
        resources.ApplyResources(Me.LabelTimeRange, "LabelTimeRange")
        Me.LabelTimeRange.Name = "LabelTimeRange"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.TextBoxSeismicTo)
        Me.Panel2.Controls.Add(Me.TextBoxSeismicFrom)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.RadioButtonSeismicFrom)
        Me.Panel2.Controls.Add(Me.RadioButtonSeismicAll)
        Me.Panel2.Name = "Panel2"
        '
        'TextBoxSeismicTo
        '
        resources.ApplyResources(Me.TextBoxSeismicTo, "TextBoxSeismicTo")
        Me.TextBoxSeismicTo.Name = "TextBoxSeismicTo"
        '
        'TextBoxSeismicFrom
        '
        resources.ApplyResources(Me.TextBoxSeismicFrom, "TextBoxSeismicFrom")
        Me.TextBoxSeismicFrom.Name = "TextBoxSeismicFrom"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'RadioButtonSeismicFrom
        '
        resources.ApplyResources(Me.RadioButtonSeismicFrom, "RadioButtonSeismicFrom")
        Me.RadioButtonSeismicFrom.Name = "RadioButtonSeismicFrom"
        Me.RadioButtonSeismicFrom.UseVisualStyleBackColor = True
        '
        'RadioButtonSeismicAll
        '
        resources.ApplyResources(Me.RadioButtonSeismicAll, "RadioButtonSeismicAll")
        Me.RadioButtonSeismicAll.Checked = True
        Me.RadioButtonSeismicAll.Name = "RadioButtonSeismicAll"
        Me.RadioButtonSeismicAll.TabStop = True
        Me.RadioButtonSeismicAll.UseVisualStyleBackColor = True
        '
        'LabelSeismicRange
        '
        resources.ApplyResources(Me.LabelSeismicRange, "LabelSeismicRange")
        Me.LabelSeismicRange.Name = "LabelSeismicRange"
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.TextBoxAcousticTo)
        Me.Panel3.Controls.Add(Me.TextBoxAcousticFrom)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.RadioButtonAcousticFrom)
        Me.Panel3.Controls.Add(Me.RadioButtonAcousticAll)
        Me.Panel3.Name = "Panel3"
        '
        'TextBoxAcousticTo
        '
        resources.ApplyResources(Me.TextBoxAcousticTo, "TextBoxAcousticTo")
        Me.TextBoxAcousticTo.Name = "TextBoxAcousticTo"
        '
        'TextBoxAcousticFrom
        '
        resources.ApplyResources(Me.TextBoxAcousticFrom, "TextBoxAcousticFrom")
        Me.TextBoxAcousticFrom.Name = "TextBoxAcousticFrom"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'RadioButtonAcousticFrom
        '
        resources.ApplyResources(Me.RadioButtonAcousticFrom, "RadioButtonAcousticFrom")
        Me.RadioButtonAcousticFrom.Name = "RadioButtonAcousticFrom"
        Me.RadioButtonAcousticFrom.UseVisualStyleBackColor = True
        '
        'RadioButtonAcousticAll
        '
        resources.ApplyResources(Me.RadioButtonAcousticAll, "RadioButtonAcousticAll")
        Me.RadioButtonAcousticAll.Checked = True
        Me.RadioButtonAcousticAll.Name = "RadioButtonAcousticAll"
        Me.RadioButtonAcousticAll.TabStop = True
        Me.RadioButtonAcousticAll.UseVisualStyleBackColor = True
        '
        'LabelAcousticRange
        '
        resources.ApplyResources(Me.LabelAcousticRange, "LabelAcousticRange")
        Me.LabelAcousticRange.Name = "LabelAcousticRange"
        '
        'LabelFile
        '
        resources.ApplyResources(Me.LabelFile, "LabelFile")
        Me.LabelFile.Name = "LabelFile"
        '
        'CheckBoxWaveform
        '
        resources.ApplyResources(Me.CheckBoxWaveform, "CheckBoxWaveform")
        Me.CheckBoxWaveform.Checked = True
        Me.CheckBoxWaveform.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxWaveform.Name = "CheckBoxWaveform"
        Me.CheckBoxWaveform.UseVisualStyleBackColor = True
        '
        'CheckBoxBargraph
        '
        resources.ApplyResources(Me.CheckBoxBargraph, "CheckBoxBargraph")
        Me.CheckBoxBargraph.Name = "CheckBoxBargraph"
        Me.CheckBoxBargraph.UseVisualStyleBackColor = True
        '
        'ButtonStart
        '
        resources.ApplyResources(Me.ButtonStart, "ButtonStart")
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        resources.ApplyResources(Me.ButtonCancel, "ButtonCancel")
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        '
        'CheckBoxSubdirectories
        '
        resources.ApplyResources(Me.CheckBoxSubdirectories, "CheckBoxSubdirectories")
        Me.CheckBoxSubdirectories.Checked = True
        Me.CheckBoxSubdirectories.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSubdirectories.Name = "CheckBoxSubdirectories"
        Me.CheckBoxSubdirectories.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.LabelRoot, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxSubdirectories, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxFolder, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonBrowse, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxMaxRecords, 1, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'TextBoxMaxRecords
        '
        resources.ApplyResources(Me.TextBoxMaxRecords, "TextBoxMaxRecords")
        Me.TextBoxMaxRecords.Name = "TextBoxMaxRecords"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelFile, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelSN, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxSN, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelFileName, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelAcousticRange, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxFileName, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelHeading, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelSeismicRange, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxHeading, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelComments, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxComments, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelTimeRange, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelDate, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.PanelDateRange, 1, 5)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.CheckBoxWaveform)
        Me.Panel4.Controls.Add(Me.CheckBoxBargraph)
        Me.Panel4.Name = "Panel4"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonStart, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonCancel, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'HelpProvider1
        '
        resources.ApplyResources(Me.HelpProvider1, "HelpProvider1")
        '
        'FindRecords
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.TextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.HelpProvider1.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Name = "FindRecords"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.PanelDateRange.ResumeLayout(False)
        Me.PanelDateRange.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelRoot As System.Windows.Forms.Label
    Friend WithEvents TextBoxFolder As System.Windows.Forms.TextBox
    Friend WithEvents ButtonBrowse As System.Windows.Forms.Button
    Friend WithEvents LabelSN As System.Windows.Forms.Label
    Friend WithEvents TextBoxSN As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFileName As System.Windows.Forms.TextBox
    Friend WithEvents LabelFileName As System.Windows.Forms.Label
    Friend WithEvents TextBoxHeading As System.Windows.Forms.TextBox
    Friend WithEvents LabelHeading As System.Windows.Forms.Label
    Friend WithEvents TextBoxComments As System.Windows.Forms.TextBox
    Friend WithEvents LabelComments As System.Windows.Forms.Label
    Friend WithEvents LabelDate As System.Windows.Forms.Label
    Friend WithEvents RadioButtonDateFrom As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDateAll As System.Windows.Forms.RadioButton
    Friend WithEvents PanelDateRange As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonTimeFrom As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTimeAll As System.Windows.Forms.RadioButton
    Friend WithEvents LabelTimeRange As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxSeismicTo As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSeismicFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonSeismicFrom As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSeismicAll As System.Windows.Forms.RadioButton
    Friend WithEvents LabelSeismicRange As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TextBoxAcousticTo As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAcousticFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonAcousticFrom As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAcousticAll As System.Windows.Forms.RadioButton
    Friend WithEvents LabelAcousticRange As System.Windows.Forms.Label
    Friend WithEvents LabelFile As System.Windows.Forms.Label
    Friend WithEvents CheckBoxWaveform As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxBargraph As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonStart As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxSubdirectories As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBoxDateTo As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDateFrom As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTimeTo As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTimeFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMaxRecords As System.Windows.Forms.TextBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
