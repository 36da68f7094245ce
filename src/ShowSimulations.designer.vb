<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowSimulations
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

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripButtonPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButtonDisplay As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemValues As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemGraphs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemColors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonColors As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripMenuItem3D As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GARNOVIKValues As Seismograph_Data_Analysis.ABWValues
    Friend WithEvents ValuesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ToolStripButtonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonPageSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonHeadings As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStripButtonFont As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ToolStripButtonImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label3D As System.Windows.Forms.Label
    Friend WithEvents ToolStripButtonFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents GraphsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GARNOVIKGraphs As Seismograph_Data_Analysis.ABWGraphs
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Super2d3dGraphTF As Super2d3dGraphLibrary.Super2d3dGraph
    Friend WithEvents Super2d3dGraphRV As Super2d3dGraphLibrary.Super2d3dGraph
    Friend WithEvents Super2d3dGraphVV As Super2d3dGraphLibrary.Super2d3dGraph
    Friend WithEvents Super2d3dGraphTV As Super2d3dGraphLibrary.Super2d3dGraph
    Friend WithEvents Super2d3dGraphRF As Super2d3dGraphLibrary.Super2d3dGraph
    Friend WithEvents Super2d3dGraphVF As Super2d3dGraphLibrary.Super2d3dGraph
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents DataGridViewGraphs As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxFilter As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonCloseFilter As System.Windows.Forms.Button
    Friend WithEvents ButtonResetFilter As System.Windows.Forms.Button
    Friend WithEvents ButtonApplyFilter As System.Windows.Forms.Button
    Friend WithEvents DataGridViewFilter As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextBoxDescription As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBoxHeading As System.Windows.Forms.TextBox
    Friend WithEvents ButtonHeading As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents Panel3d As System.Windows.Forms.Panel
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonFFT As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonCurves As System.Windows.Forms.ToolStripDropDownButton
End Class
