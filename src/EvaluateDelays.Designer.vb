<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EvaluateDelays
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EvaluateDelays))
        Me.LabelDescription = New System.Windows.Forms.Label
        Me.LabelStartHoleDelay = New System.Windows.Forms.Label
        Me.TextBoxStartHoleDelay = New System.Windows.Forms.TextBox
        Me.TextBoxEndHoleDelay = New System.Windows.Forms.TextBox
        Me.LabelEndHoleDelay = New System.Windows.Forms.Label
        Me.TextBoxHoleResolution = New System.Windows.Forms.TextBox
        Me.LabelHoleResolution = New System.Windows.Forms.Label
        Me.TextBoxRowResolution = New System.Windows.Forms.TextBox
        Me.LabelRowResolution = New System.Windows.Forms.Label
        Me.TextBoxEndRowDelay = New System.Windows.Forms.TextBox
        Me.LabelEndRowDelay = New System.Windows.Forms.Label
        Me.TextBoxStartRowDelay = New System.Windows.Forms.TextBox
        Me.LabelStartRowDelay = New System.Windows.Forms.Label
        Me.LabelResults = New System.Windows.Forms.Label
        Me.RadioButtonValues = New System.Windows.Forms.RadioButton
        Me.RadioButtonGraphs = New System.Windows.Forms.RadioButton
        Me.RadioButtonColors = New System.Windows.Forms.RadioButton
        Me.ButtonAccept = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.LabelHolesHeader = New System.Windows.Forms.Label
        Me.LabelRowsHeader = New System.Windows.Forms.Label
        Me.LabelDecksHeader = New System.Windows.Forms.Label
        Me.TextBoxDeckResolution = New System.Windows.Forms.TextBox
        Me.LabelDeckResolution = New System.Windows.Forms.Label
        Me.TextBoxEndDeckDelay = New System.Windows.Forms.TextBox
        Me.LabelEndDeckDelay = New System.Windows.Forms.Label
        Me.TextBoxStartDeckDelay = New System.Windows.Forms.TextBox
        Me.LabelStartDeckDelay = New System.Windows.Forms.Label
        Me.TextBoxDecks = New System.Windows.Forms.TextBox
        Me.LabelDecks = New System.Windows.Forms.Label
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.RadioButton3D = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.ColNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColHoles = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxRows = New System.Windows.Forms.TextBox
        Me.ButtonApply = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.LabelMemoryAvailable = New System.Windows.Forms.Label
        Me.LabelMemoryNeeded = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelDescription
        '
        Me.LabelDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDescription.Location = New System.Drawing.Point(13, 9)
        Me.LabelDescription.Name = "LabelDescription"
        Me.LabelDescription.Size = New System.Drawing.Size(346, 84)
        Me.LabelDescription.TabIndex = 0
        Me.LabelDescription.Text = resources.GetString("LabelDescription.Text")
        '
        'LabelStartHoleDelay
        '
        Me.LabelStartHoleDelay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelStartHoleDelay.AutoSize = True
        Me.LabelStartHoleDelay.Location = New System.Drawing.Point(3, 45)
        Me.LabelStartHoleDelay.Name = "LabelStartHoleDelay"
        Me.LabelStartHoleDelay.Size = New System.Drawing.Size(95, 13)
        Me.LabelStartHoleDelay.TabIndex = 3
        Me.LabelStartHoleDelay.Text = "Starting Delay (ms)"
        '
        'TextBoxStartHoleDelay
        '
        Me.TextBoxStartHoleDelay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxStartHoleDelay.Location = New System.Drawing.Point(104, 42)
        Me.TextBoxStartHoleDelay.MaxLength = 3
        Me.TextBoxStartHoleDelay.Name = "TextBoxStartHoleDelay"
        Me.TextBoxStartHoleDelay.Size = New System.Drawing.Size(29, 20)
        Me.TextBoxStartHoleDelay.TabIndex = 4
        Me.TextBoxStartHoleDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxEndHoleDelay
        '
        Me.TextBoxEndHoleDelay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxEndHoleDelay.Location = New System.Drawing.Point(104, 68)
        Me.TextBoxEndHoleDelay.MaxLength = 3
        Me.TextBoxEndHoleDelay.Name = "TextBoxEndHoleDelay"
        Me.TextBoxEndHoleDelay.Size = New System.Drawing.Size(29, 20)
        Me.TextBoxEndHoleDelay.TabIndex = 6
        Me.TextBoxEndHoleDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelEndHoleDelay
        '
        Me.LabelEndHoleDelay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelEndHoleDelay.AutoSize = True
        Me.LabelEndHoleDelay.Location = New System.Drawing.Point(3, 71)
        Me.LabelEndHoleDelay.Name = "LabelEndHoleDelay"
        Me.LabelEndHoleDelay.Size = New System.Drawing.Size(92, 13)
        Me.LabelEndHoleDelay.TabIndex = 5
        Me.LabelEndHoleDelay.Text = "Ending Delay (ms)"
        '
        'TextBoxHoleResolution
        '
        Me.TextBoxHoleResolution.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxHoleResolution.Location = New System.Drawing.Point(104, 94)
        Me.TextBoxHoleResolution.MaxLength = 2
        Me.TextBoxHoleResolution.Name = "TextBoxHoleResolution"
        Me.TextBoxHoleResolution.Size = New System.Drawing.Size(29, 20)
        Me.TextBoxHoleResolution.TabIndex = 8
        Me.TextBoxHoleResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelHoleResolution
        '
        Me.LabelHoleResolution.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelHoleResolution.AutoSize = True
        Me.LabelHoleResolution.Location = New System.Drawing.Point(3, 97)
        Me.LabelHoleResolution.Name = "LabelHoleResolution"
        Me.LabelHoleResolution.Size = New System.Drawing.Size(79, 13)
        Me.LabelHoleResolution.TabIndex = 7
        Me.LabelHoleResolution.Text = "Resolution (ms)"
        '
        'TextBoxRowResolution
        '
        Me.TextBoxRowResolution.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxRowResolution.Location = New System.Drawing.Point(255, 94)
        Me.TextBoxRowResolution.MaxLength = 2
        Me.TextBoxRowResolution.Name = "TextBoxRowResolution"
        Me.TextBoxRowResolution.Size = New System.Drawing.Size(29, 20)
        Me.TextBoxRowResolution.TabIndex = 16
        Me.TextBoxRowResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelRowResolution
        '
        Me.LabelRowResolution.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelRowResolution.AutoSize = True
        Me.LabelRowResolution.Location = New System.Drawing.Point(154, 97)
        Me.LabelRowResolution.Name = "LabelRowResolution"
        Me.LabelRowResolution.Size = New System.Drawing.Size(79, 13)
        Me.LabelRowResolution.TabIndex = 15
        Me.LabelRowResolution.Text = "Resolution (ms)"
        '
        'TextBoxEndRowDelay
        '
        Me.TextBoxEndRowDelay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxEndRowDelay.Location = New System.Drawing.Point(255, 68)
        Me.TextBoxEndRowDelay.MaxLength = 3
        Me.TextBoxEndRowDelay.Name = "TextBoxEndRowDelay"
        Me.TextBoxEndRowDelay.Size = New System.Drawing.Size(29, 20)
        Me.TextBoxEndRowDelay.TabIndex = 14
        Me.TextBoxEndRowDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelEndRowDelay
        '
        Me.LabelEndRowDelay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelEndRowDelay.AutoSize = True
        Me.LabelEndRowDelay.Location = New System.Drawing.Point(154, 71)
        Me.LabelEndRowDelay.Name = "LabelEndRowDelay"
        Me.LabelEndRowDelay.Size = New System.Drawing.Size(92, 13)
        Me.LabelEndRowDelay.TabIndex = 13
        Me.LabelEndRowDelay.Text = "Ending Delay (ms)"
        '
        'TextBoxStartRowDelay
        '
        Me.TextBoxStartRowDelay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxStartRowDelay.Location = New System.Drawing.Point(255, 42)
        Me.TextBoxStartRowDelay.MaxLength = 3
        Me.TextBoxStartRowDelay.Name = "TextBoxStartRowDelay"
        Me.TextBoxStartRowDelay.Size = New System.Drawing.Size(29, 20)
        Me.TextBoxStartRowDelay.TabIndex = 12
        Me.TextBoxStartRowDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelStartRowDelay
        '
        Me.LabelStartRowDelay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelStartRowDelay.AutoSize = True
        Me.LabelStartRowDelay.Location = New System.Drawing.Point(154, 45)
        Me.LabelStartRowDelay.Name = "LabelStartRowDelay"
        Me.LabelStartRowDelay.Size = New System.Drawing.Size(95, 13)
        Me.LabelStartRowDelay.TabIndex = 11
        Me.LabelStartRowDelay.Text = "Starting Delay (ms)"
        '
        'LabelResults
        '
        Me.LabelResults.AutoSize = True
        Me.LabelResults.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelResults.Location = New System.Drawing.Point(456, 0)
        Me.LabelResults.Name = "LabelResults"
        Me.LabelResults.Size = New System.Drawing.Size(111, 13)
        Me.LabelResults.TabIndex = 17
        Me.LabelResults.Text = "Display Results as"
        '
        'RadioButtonValues
        '
        Me.RadioButtonValues.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RadioButtonValues.AutoSize = True
        Me.RadioButtonValues.Location = New System.Drawing.Point(456, 17)
        Me.RadioButtonValues.Name = "RadioButtonValues"
        Me.RadioButtonValues.Size = New System.Drawing.Size(57, 17)
        Me.RadioButtonValues.TabIndex = 18
        Me.RadioButtonValues.Text = "Values"
        Me.RadioButtonValues.UseVisualStyleBackColor = True
        '
        'RadioButtonGraphs
        '
        Me.RadioButtonGraphs.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RadioButtonGraphs.AutoSize = True
        Me.RadioButtonGraphs.Location = New System.Drawing.Point(456, 43)
        Me.RadioButtonGraphs.Name = "RadioButtonGraphs"
        Me.RadioButtonGraphs.Size = New System.Drawing.Size(59, 17)
        Me.RadioButtonGraphs.TabIndex = 19
        Me.RadioButtonGraphs.Text = "Graphs"
        Me.RadioButtonGraphs.UseVisualStyleBackColor = True
        '
        'RadioButtonColors
        '
        Me.RadioButtonColors.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RadioButtonColors.AutoSize = True
        Me.RadioButtonColors.Location = New System.Drawing.Point(456, 69)
        Me.RadioButtonColors.Name = "RadioButtonColors"
        Me.RadioButtonColors.Size = New System.Drawing.Size(54, 17)
        Me.RadioButtonColors.TabIndex = 20
        Me.RadioButtonColors.Text = "Colors"
        Me.RadioButtonColors.UseVisualStyleBackColor = True
        '
        'ButtonAccept
        '
        Me.ButtonAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAccept.AutoSize = True
        Me.ButtonAccept.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonAccept.Location = New System.Drawing.Point(672, 31)
        Me.ButtonAccept.Name = "ButtonAccept"
        Me.ButtonAccept.Size = New System.Drawing.Size(51, 23)
        Me.ButtonAccept.TabIndex = 23
        Me.ButtonAccept.Text = "Accept"
        Me.ButtonAccept.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.AutoSize = True
        Me.ButtonCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonCancel.Location = New System.Drawing.Point(673, 60)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(50, 23)
        Me.ButtonCancel.TabIndex = 24
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelHolesHeader
        '
        Me.LabelHolesHeader.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelHolesHeader.AutoSize = True
        Me.LabelHolesHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHolesHeader.Location = New System.Drawing.Point(3, 0)
        Me.LabelHolesHeader.Name = "LabelHolesHeader"
        Me.LabelHolesHeader.Size = New System.Drawing.Size(90, 13)
        Me.LabelHolesHeader.TabIndex = 25
        Me.LabelHolesHeader.Text = "Holes per Row"
        '
        'LabelRowsHeader
        '
        Me.LabelRowsHeader.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelRowsHeader.AutoSize = True
        Me.LabelRowsHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRowsHeader.Location = New System.Drawing.Point(154, 0)
        Me.LabelRowsHeader.Name = "LabelRowsHeader"
        Me.LabelRowsHeader.Size = New System.Drawing.Size(38, 13)
        Me.LabelRowsHeader.TabIndex = 26
        Me.LabelRowsHeader.Text = "Rows"
        '
        'LabelDecksHeader
        '
        Me.LabelDecksHeader.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelDecksHeader.AutoSize = True
        Me.LabelDecksHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDecksHeader.Location = New System.Drawing.Point(305, 0)
        Me.LabelDecksHeader.Name = "LabelDecksHeader"
        Me.LabelDecksHeader.Size = New System.Drawing.Size(43, 13)
        Me.LabelDecksHeader.TabIndex = 35
        Me.LabelDecksHeader.Text = "Decks"
        '
        'TextBoxDeckResolution
        '
        Me.TextBoxDeckResolution.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxDeckResolution.Location = New System.Drawing.Point(406, 94)
        Me.TextBoxDeckResolution.MaxLength = 2
        Me.TextBoxDeckResolution.Name = "TextBoxDeckResolution"
        Me.TextBoxDeckResolution.Size = New System.Drawing.Size(29, 20)
        Me.TextBoxDeckResolution.TabIndex = 24
        Me.TextBoxDeckResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelDeckResolution
        '
        Me.LabelDeckResolution.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelDeckResolution.AutoSize = True
        Me.LabelDeckResolution.Location = New System.Drawing.Point(305, 97)
        Me.LabelDeckResolution.Name = "LabelDeckResolution"
        Me.LabelDeckResolution.Size = New System.Drawing.Size(79, 13)
        Me.LabelDeckResolution.TabIndex = 33
        Me.LabelDeckResolution.Text = "Resolution (ms)"
        '
        'TextBoxEndDeckDelay
        '
        Me.TextBoxEndDeckDelay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxEndDeckDelay.Location = New System.Drawing.Point(406, 68)
        Me.TextBoxEndDeckDelay.MaxLength = 3
        Me.TextBoxEndDeckDelay.Name = "TextBoxEndDeckDelay"
        Me.TextBoxEndDeckDelay.Size = New System.Drawing.Size(29, 20)
        Me.TextBoxEndDeckDelay.TabIndex = 22
        Me.TextBoxEndDeckDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelEndDeckDelay
        '
        Me.LabelEndDeckDelay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelEndDeckDelay.AutoSize = True
        Me.LabelEndDeckDelay.Location = New System.Drawing.Point(305, 71)
        Me.LabelEndDeckDelay.Name = "LabelEndDeckDelay"
        Me.LabelEndDeckDelay.Size = New System.Drawing.Size(92, 13)
        Me.LabelEndDeckDelay.TabIndex = 31
        Me.LabelEndDeckDelay.Text = "Ending Delay (ms)"
        '
        'TextBoxStartDeckDelay
        '
        Me.TextBoxStartDeckDelay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxStartDeckDelay.Location = New System.Drawing.Point(406, 42)
        Me.TextBoxStartDeckDelay.MaxLength = 3
        Me.TextBoxStartDeckDelay.Name = "TextBoxStartDeckDelay"
        Me.TextBoxStartDeckDelay.Size = New System.Drawing.Size(29, 20)
        Me.TextBoxStartDeckDelay.TabIndex = 20
        Me.TextBoxStartDeckDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelStartDeckDelay
        '
        Me.LabelStartDeckDelay.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelStartDeckDelay.AutoSize = True
        Me.LabelStartDeckDelay.Location = New System.Drawing.Point(305, 45)
        Me.LabelStartDeckDelay.Name = "LabelStartDeckDelay"
        Me.LabelStartDeckDelay.Size = New System.Drawing.Size(95, 13)
        Me.LabelStartDeckDelay.TabIndex = 29
        Me.LabelStartDeckDelay.Text = "Starting Delay (ms)"
        '
        'TextBoxDecks
        '
        Me.TextBoxDecks.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TextBoxDecks.Location = New System.Drawing.Point(406, 16)
        Me.TextBoxDecks.MaxLength = 1
        Me.TextBoxDecks.Name = "TextBoxDecks"
        Me.TextBoxDecks.Size = New System.Drawing.Size(29, 20)
        Me.TextBoxDecks.TabIndex = 18
        Me.TextBoxDecks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelDecks
        '
        Me.LabelDecks.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelDecks.AutoSize = True
        Me.LabelDecks.Location = New System.Drawing.Point(305, 19)
        Me.LabelDecks.Name = "LabelDecks"
        Me.LabelDecks.Size = New System.Drawing.Size(44, 13)
        Me.LabelDecks.TabIndex = 27
        Me.LabelDecks.Text = "Number"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'RadioButton3D
        '
        Me.RadioButton3D.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.RadioButton3D.AutoSize = True
        Me.RadioButton3D.Checked = True
        Me.RadioButton3D.Location = New System.Drawing.Point(456, 95)
        Me.RadioButton3D.Name = "RadioButton3D"
        Me.RadioButton3D.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton3D.TabIndex = 21
        Me.RadioButton3D.TabStop = True
        Me.RadioButton3D.Text = "3D Graphs"
        Me.RadioButton3D.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 12
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelHolesHeader, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RadioButton3D, 9, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelStartHoleDelay, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxDeckResolution, 7, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelDecksHeader, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxEndDeckDelay, 7, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.RadioButtonColors, 9, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelDeckResolution, 6, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.RadioButtonGraphs, 9, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxStartDeckDelay, 7, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelEndHoleDelay, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelResults, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxDecks, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelHoleResolution, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelEndDeckDelay, 6, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxStartHoleDelay, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelStartDeckDelay, 6, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxEndHoleDelay, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxHoleResolution, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelRowsHeader, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelStartRowDelay, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelEndRowDelay, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelRowResolution, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxStartRowDelay, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxEndRowDelay, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxRowResolution, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelDecks, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.RadioButtonValues, 9, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(140, 126)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(585, 117)
        Me.TableLayoutPanel1.TabIndex = 37
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColNumber, Me.ColHoles})
        Me.DataGridView1.Location = New System.Drawing.Point(16, 126)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(118, 117)
        Me.DataGridView1.TabIndex = 38
        '
        'ColNumber
        '
        Me.ColNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNumber.HeaderText = "Row"
        Me.ColNumber.Name = "ColNumber"
        Me.ColNumber.ReadOnly = True
        Me.ColNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColNumber.Width = 35
        '
        'ColHoles
        '
        Me.ColHoles.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColHoles.HeaderText = "Holes"
        Me.ColHoles.Name = "ColHoles"
        Me.ColHoles.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColHoles.Width = 40
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Number of Rows"
        '
        'TextBoxRows
        '
        Me.TextBoxRows.Location = New System.Drawing.Point(105, 99)
        Me.TextBoxRows.MaxLength = 3
        Me.TextBoxRows.Name = "TextBoxRows"
        Me.TextBoxRows.Size = New System.Drawing.Size(29, 20)
        Me.TextBoxRows.TabIndex = 40
        Me.TextBoxRows.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonApply
        '
        Me.ButtonApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonApply.AutoSize = True
        Me.ButtonApply.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonApply.Location = New System.Drawing.Point(140, 97)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(43, 23)
        Me.ButtonApply.TabIndex = 41
        Me.ButtonApply.Text = "Apply"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\HelpandManualProjects\SDAV10\SDAV10.chm"
        '
        'LabelMemoryAvailable
        '
        Me.LabelMemoryAvailable.AutoSize = True
        Me.LabelMemoryAvailable.Location = New System.Drawing.Point(434, 11)
        Me.LabelMemoryAvailable.Name = "LabelMemoryAvailable"
        Me.LabelMemoryAvailable.Size = New System.Drawing.Size(127, 13)
        Me.LabelMemoryAvailable.TabIndex = 42
        Me.LabelMemoryAvailable.Text = "Available Memory: 0000K"
        '
        'LabelMemoryNeeded
        '
        Me.LabelMemoryNeeded.AutoSize = True
        Me.LabelMemoryNeeded.Location = New System.Drawing.Point(434, 31)
        Me.LabelMemoryNeeded.Name = "LabelMemoryNeeded"
        Me.LabelMemoryNeeded.Size = New System.Drawing.Size(171, 13)
        Me.LabelMemoryNeeded.TabIndex = 43
        Me.LabelMemoryNeeded.Text = "Estimated Memory Needed: 0000K"
        '
        'EvaluateDelays
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(735, 255)
        Me.Controls.Add(Me.LabelMemoryNeeded)
        Me.Controls.Add(Me.LabelMemoryAvailable)
        Me.Controls.Add(Me.ButtonApply)
        Me.Controls.Add(Me.TextBoxRows)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonAccept)
        Me.Controls.Add(Me.LabelDescription)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpProvider1.SetHelpKeyword(Me, "820")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.Name = "EvaluateDelays"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Alpha-Blast - Evaluate Delays"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelDescription As System.Windows.Forms.Label
    Friend WithEvents LabelStartHoleDelay As System.Windows.Forms.Label
    Friend WithEvents TextBoxStartHoleDelay As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxEndHoleDelay As System.Windows.Forms.TextBox
    Friend WithEvents LabelEndHoleDelay As System.Windows.Forms.Label
    Friend WithEvents TextBoxHoleResolution As System.Windows.Forms.TextBox
    Friend WithEvents LabelHoleResolution As System.Windows.Forms.Label
    Friend WithEvents TextBoxRowResolution As System.Windows.Forms.TextBox
    Friend WithEvents LabelRowResolution As System.Windows.Forms.Label
    Friend WithEvents TextBoxEndRowDelay As System.Windows.Forms.TextBox
    Friend WithEvents LabelEndRowDelay As System.Windows.Forms.Label
    Friend WithEvents TextBoxStartRowDelay As System.Windows.Forms.TextBox
    Friend WithEvents LabelStartRowDelay As System.Windows.Forms.Label
    Friend WithEvents LabelResults As System.Windows.Forms.Label
    Friend WithEvents RadioButtonValues As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonGraphs As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonColors As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonAccept As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents LabelHolesHeader As System.Windows.Forms.Label
    Friend WithEvents LabelRowsHeader As System.Windows.Forms.Label
    Friend WithEvents LabelDecksHeader As System.Windows.Forms.Label
    Friend WithEvents TextBoxDeckResolution As System.Windows.Forms.TextBox
    Friend WithEvents LabelDeckResolution As System.Windows.Forms.Label
    Friend WithEvents TextBoxEndDeckDelay As System.Windows.Forms.TextBox
    Friend WithEvents LabelEndDeckDelay As System.Windows.Forms.Label
    Friend WithEvents TextBoxStartDeckDelay As System.Windows.Forms.TextBox
    Friend WithEvents LabelStartDeckDelay As System.Windows.Forms.Label
    Friend WithEvents TextBoxDecks As System.Windows.Forms.TextBox
    Friend WithEvents LabelDecks As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents RadioButton3D As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ColNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHoles As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRows As System.Windows.Forms.TextBox
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents LabelMemoryAvailable As System.Windows.Forms.Label
    Friend WithEvents LabelMemoryNeeded As System.Windows.Forms.Label
End Class
