<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ColorBands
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ColorBands))
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.OK_Button = New System.Windows.Forms.Button
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBoxColor1 = New System.Windows.Forms.TextBox
        Me.TextBoxColor2 = New System.Windows.Forms.TextBox
        Me.TextBoxColor3 = New System.Windows.Forms.TextBox
        Me.TextBoxColor4 = New System.Windows.Forms.TextBox
        Me.TextBoxColor5 = New System.Windows.Forms.TextBox
        Me.TextBoxColor6 = New System.Windows.Forms.TextBox
        Me.TextBoxAmp5 = New System.Windows.Forms.TextBox
        Me.TextBoxAmp4 = New System.Windows.Forms.TextBox
        Me.TextBoxAmp3 = New System.Windows.Forms.TextBox
        Me.TextBoxAmp2 = New System.Windows.Forms.TextBox
        Me.TextBoxAmp1 = New System.Windows.Forms.TextBox
        Me.TextBoxHz1 = New System.Windows.Forms.TextBox
        Me.TextBoxHz2 = New System.Windows.Forms.TextBox
        Me.TextBoxHz3 = New System.Windows.Forms.TextBox
        Me.TextBoxHz4 = New System.Windows.Forms.TextBox
        Me.TextBoxHz5 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBoxHL1 = New System.Windows.Forms.TextBox
        Me.TextBoxHL2 = New System.Windows.Forms.TextBox
        Me.TextBoxHL3 = New System.Windows.Forms.TextBox
        Me.TextBoxHL4 = New System.Windows.Forms.TextBox
        Me.TextBoxHL5 = New System.Windows.Forms.TextBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Name = "OK_Button"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.OK_Button, 4, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxColor1, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxColor2, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxColor3, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxColor4, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxColor5, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxColor6, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxAmp5, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxAmp4, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxAmp3, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxAmp2, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxAmp1, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxHz1, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxHz2, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxHz3, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxHz4, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxHz5, 3, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxHL1, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxHL2, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxHL3, 4, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxHL4, 4, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxHL5, 4, 6)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'TextBoxColor1
        '
        resources.ApplyResources(Me.TextBoxColor1, "TextBoxColor1")
        Me.TextBoxColor1.BackColor = System.Drawing.Color.White
        Me.TextBoxColor1.Name = "TextBoxColor1"
        Me.TextBoxColor1.ReadOnly = True
        '
        'TextBoxColor2
        '
        resources.ApplyResources(Me.TextBoxColor2, "TextBoxColor2")
        Me.TextBoxColor2.BackColor = System.Drawing.Color.White
        Me.TextBoxColor2.Name = "TextBoxColor2"
        Me.TextBoxColor2.ReadOnly = True
        '
        'TextBoxColor3
        '
        resources.ApplyResources(Me.TextBoxColor3, "TextBoxColor3")
        Me.TextBoxColor3.BackColor = System.Drawing.Color.White
        Me.TextBoxColor3.Name = "TextBoxColor3"
        Me.TextBoxColor3.ReadOnly = True
        '
        'TextBoxColor4
        '
        resources.ApplyResources(Me.TextBoxColor4, "TextBoxColor4")
        Me.TextBoxColor4.BackColor = System.Drawing.Color.White
        Me.TextBoxColor4.Name = "TextBoxColor4"
        Me.TextBoxColor4.ReadOnly = True
        '
        'TextBoxColor5
        '
        resources.ApplyResources(Me.TextBoxColor5, "TextBoxColor5")
        Me.TextBoxColor5.BackColor = System.Drawing.Color.White
        Me.TextBoxColor5.Name = "TextBoxColor5"
        Me.TextBoxColor5.ReadOnly = True
        '
        'TextBoxColor6
        '
        resources.ApplyResources(Me.TextBoxColor6, "TextBoxColor6")
        Me.TextBoxColor6.BackColor = System.Drawing.Color.White
        Me.TextBoxColor6.Name = "TextBoxColor6"
        Me.TextBoxColor6.ReadOnly = True
        '
        'TextBoxAmp5
        '
        resources.ApplyResources(Me.TextBoxAmp5, "TextBoxAmp5")
        Me.TextBoxAmp5.Name = "TextBoxAmp5"
        '
        'TextBoxAmp4
        '
        resources.ApplyResources(Me.TextBoxAmp4, "TextBoxAmp4")
        Me.TextBoxAmp4.Name = "TextBoxAmp4"
        '
        'TextBoxAmp3
        '
        resources.ApplyResources(Me.TextBoxAmp3, "TextBoxAmp3")
        Me.TextBoxAmp3.Name = "TextBoxAmp3"
        '
        'TextBoxAmp2
        '
        resources.ApplyResources(Me.TextBoxAmp2, "TextBoxAmp2")
        Me.TextBoxAmp2.Name = "TextBoxAmp2"
        '
        'TextBoxAmp1
        '
        resources.ApplyResources(Me.TextBoxAmp1, "TextBoxAmp1")
        Me.TextBoxAmp1.Name = "TextBoxAmp1"
        '
        'TextBoxHz1
        '
        resources.ApplyResources(Me.TextBoxHz1, "TextBoxHz1")
        Me.TextBoxHz1.Name = "TextBoxHz1"
        '
        'TextBoxHz2
        '
        resources.ApplyResources(Me.TextBoxHz2, "TextBoxHz2")
        Me.TextBoxHz2.Name = "TextBoxHz2"
        '
        'TextBoxHz3
        '
        resources.ApplyResources(Me.TextBoxHz3, "TextBoxHz3")
        Me.TextBoxHz3.Name = "TextBoxHz3"
        '
        'TextBoxHz4
        '
        resources.ApplyResources(Me.TextBoxHz4, "TextBoxHz4")
        Me.TextBoxHz4.Name = "TextBoxHz4"
        '
        'TextBoxHz5
        '
        resources.ApplyResources(Me.TextBoxHz5, "TextBoxHz5")
        Me.TextBoxHz5.Name = "TextBoxHz5"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'TextBoxHL1
        '
        resources.ApplyResources(Me.TextBoxHL1, "TextBoxHL1")
        Me.TextBoxHL1.Name = "TextBoxHL1"
        '
        'TextBoxHL2
        '
        resources.ApplyResources(Me.TextBoxHL2, "TextBoxHL2")
        Me.TextBoxHL2.Name = "TextBoxHL2"
        '
        'TextBoxHL3
        '
        resources.ApplyResources(Me.TextBoxHL3, "TextBoxHL3")
        Me.TextBoxHL3.Name = "TextBoxHL3"
        '
        'TextBoxHL4
        '
        resources.ApplyResources(Me.TextBoxHL4, "TextBoxHL4")
        Me.TextBoxHL4.Name = "TextBoxHL4"
        '
        'TextBoxHL5
        '
        resources.ApplyResources(Me.TextBoxHL5, "TextBoxHL5")
        Me.TextBoxHL5.Name = "TextBoxHL5"
        '
        'HelpProvider1
        '
        resources.ApplyResources(Me.HelpProvider1, "HelpProvider1")
        '
        'ColorBands
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.HelpProvider1.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ColorBands"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxColor1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxColor2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxColor3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxColor4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxColor5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxColor6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAmp5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAmp4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAmp3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAmp2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAmp1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHz1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHz2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHz3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHz4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHz5 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBoxHL1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHL2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHL3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHL4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHL5 As System.Windows.Forms.TextBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
