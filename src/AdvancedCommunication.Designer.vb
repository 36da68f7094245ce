<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AdvancedCommunication
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ButtonBrowse As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents SerialTimer As System.Windows.Forms.Timer

    ' Plain layout: a folder bar and a download bar on top, the terminal (TextBox1) and the
    ' download folder grid below.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel() With {.Dock = System.Windows.Forms.DockStyle.Top, .AutoSize = True, .ColumnCount = 5, .RowCount = 1, .Name = "TableLayoutPanel2"}
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel() With {.Dock = System.Windows.Forms.DockStyle.Top, .AutoSize = True, .ColumnCount = 10, .RowCount = 1, .Name = "TableLayoutPanel3"}
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel() With {.Dock = System.Windows.Forms.DockStyle.Fill, .ColumnCount = 2, .RowCount = 2, .Name = "TableLayoutPanel4"}
        Me.Label1 = New System.Windows.Forms.Label() With {.Text = "Download Folder:", .AutoSize = True, .Anchor = System.Windows.Forms.AnchorStyles.Left, .Name = "Label1"}
        Me.TextBoxFolder = New System.Windows.Forms.TextBox() With {.Dock = System.Windows.Forms.DockStyle.Fill, .ReadOnly = True, .Name = "TextBoxFolder"}
        Me.ButtonBrowse = New System.Windows.Forms.Button() With {.Text = "Browse...", .AutoSize = True, .Name = "ButtonBrowse"}
        Me.CheckBoxShowRecordData = New System.Windows.Forms.CheckBox() With {.Text = "Show Record Data", .AutoSize = True, .Anchor = System.Windows.Forms.AnchorStyles.Left, .Name = "CheckBoxShowRecordData"}
        Me.ButtonClose = New System.Windows.Forms.Button() With {.Text = "Close", .AutoSize = True, .Name = "ButtonClose"}
        Me.Label2 = New System.Windows.Forms.Label() With {.Text = "Download events from", .AutoSize = True, .Anchor = System.Windows.Forms.AnchorStyles.Left, .Name = "Label2"}
        Me.TextBoxFrom = New System.Windows.Forms.TextBox() With {.Width = 50, .TextAlign = System.Windows.Forms.HorizontalAlignment.Right, .Name = "TextBoxFrom"}
        Me.Label3 = New System.Windows.Forms.Label() With {.Text = "to", .AutoSize = True, .Anchor = System.Windows.Forms.AnchorStyles.Left, .Name = "Label3"}
        Me.TextBoxTo = New System.Windows.Forms.TextBox() With {.Width = 50, .TextAlign = System.Windows.Forms.HorizontalAlignment.Right, .Name = "TextBoxTo"}
        Me.ButtonRange = New System.Windows.Forms.Button() With {.Text = "Download Range", .AutoSize = True, .Enabled = False, .Name = "ButtonRange"}
        Me.ButtonAll = New System.Windows.Forms.Button() With {.Text = "Download All", .AutoSize = True, .Enabled = False, .Name = "ButtonAll"}
        Me.Label7 = New System.Windows.Forms.Label() With {.Text = "File Code (?):", .AutoSize = True, .Anchor = System.Windows.Forms.AnchorStyles.Left, .Cursor = System.Windows.Forms.Cursors.Help, .Name = "Label7"}
        Me.TextBoxCode = New System.Windows.Forms.TextBox() With {.Width = 120, .Name = "TextBoxCode"}
        Me.Label8 = New System.Windows.Forms.Label() With {.Text = "Serial Number (?):", .AutoSize = True, .Anchor = System.Windows.Forms.AnchorStyles.Left, .Cursor = System.Windows.Forms.Cursors.Help, .Name = "Label8"}
        Me.TextBoxSN = New System.Windows.Forms.TextBox() With {.Width = 70, .TextAlign = System.Windows.Forms.HorizontalAlignment.Right, .Name = "TextBoxSN"}
        Me.Label4 = New System.Windows.Forms.Label() With {.Text = "Terminal (F3 = contact, Esc = stop)", .AutoSize = True, .Name = "Label4"}
        Me.Label5 = New System.Windows.Forms.Label() With {.Text = "Records in the download folder", .AutoSize = True, .Name = "Label5"}
        Me.TextBox1 = New System.Windows.Forms.TextBox() With {.Multiline = True, .ScrollBars = System.Windows.Forms.ScrollBars.Both, .WordWrap = False, .Dock = System.Windows.Forms.DockStyle.Fill, .Font = New System.Drawing.Font("Courier New", 9.0!), .Name = "TextBox1"}
        Me.DataGridViewRecords = New System.Windows.Forms.DataGridView() With {.Dock = System.Windows.Forms.DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AllowUserToResizeRows = False, .ReadOnly = True, .RowHeadersVisible = False, .SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect, .Name = "DataGridViewRecords"}
        Me.ColFile = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Width = 160, .HeaderText = "File", .Name = "ColFile"}
        Me.ColRecord = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Width = 50, .HeaderText = "Record", .Name = "ColRecord"}
        Me.ColDate = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Width = 75, .HeaderText = "Date", .Name = "ColDate"}
        Me.ColTime = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Width = 45, .HeaderText = "Time", .Name = "ColTime"}
        Me.ColPPV = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Width = 50, .HeaderText = "PPV", .Name = "ColPPV"}
        Me.ColAir = New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Width = 40, .HeaderText = "Air", .Name = "ColAir"}
        Me.FileListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox() With {.Visible = False, .Name = "FileListBox1"}
        Me.ListBoxSort = New System.Windows.Forms.ListBox() With {.Visible = False, .Sorted = True, .Name = "ListBoxSort"}
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog() With {.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*", .DefaultExt = "txt"}
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components) With {.Interval = 500}
        Me.TCPTimer = New System.Windows.Forms.Timer(Me.components) With {.Interval = 200}
        ' SerialTimer polls the serial port for the terminal, as SerialPort1.DataReceived is not
        ' raised under Mono.
        Me.SerialTimer = New System.Windows.Forms.Timer(Me.components) With {.Interval = 200, .Enabled = True}
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.docToPrint = New System.Drawing.Printing.PrintDocument()
        CType(Me.DataGridViewRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxFolder, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonBrowse, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBoxShowRecordData, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonClose, 4, 0)
        '
        'TableLayoutPanel3
        '
        For i As Integer = 0 To 9
            Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Next
        Me.TableLayoutPanel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.TextBoxFrom, Me.Label3, Me.TextBoxTo, Me.ButtonRange, Me.ButtonAll, Me.Label7, Me.TextBoxCode, Me.Label8, Me.TextBoxSN})
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label5, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBox1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.DataGridViewRecords, 1, 1)
        '
        'DataGridViewRecords
        '
        Me.ColDate.DefaultCellStyle.Format = "d"
        Me.DataGridViewRecords.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFile, Me.ColRecord, Me.ColDate, Me.ColTime, Me.ColPPV, Me.ColAir})
        '
        'AdvancedCommunication
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 600)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.FileListBox1)
        Me.Controls.Add(Me.ListBoxSort)
        Me.KeyPreview = True
        Me.Name = "AdvancedCommunication"
        Me.Text = "Advanced Communication"
        CType(Me.DataGridViewRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
