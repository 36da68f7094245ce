<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SendEMail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SendEMail))
        Me.TextBoxEmailPort = New System.Windows.Forms.TextBox()
        Me.LabelEmailPort = New System.Windows.Forms.Label()
        Me.CheckBoxUseAuthentication = New System.Windows.Forms.CheckBox()
        Me.TextBoxEmailRecipient = New System.Windows.Forms.TextBox()
        Me.LabelEmailRecipient = New System.Windows.Forms.Label()
        Me.TextBoxEmailSender = New System.Windows.Forms.TextBox()
        Me.LabelEmailSender = New System.Windows.Forms.Label()
        Me.TextBoxEmailPassword = New System.Windows.Forms.TextBox()
        Me.LabelEmailPassword = New System.Windows.Forms.Label()
        Me.TextBoxEmailUserName = New System.Windows.Forms.TextBox()
        Me.LabelEmailUserName = New System.Windows.Forms.Label()
        Me.TextBoxSMTP = New System.Windows.Forms.TextBox()
        Me.LabelSMTP = New System.Windows.Forms.Label()
        Me.TextBoxEmailSubject = New System.Windows.Forms.TextBox()
        Me.LabelEmailSubject = New System.Windows.Forms.Label()
        Me.TextBoxEmailBody = New System.Windows.Forms.TextBox()
        Me.LabelEmailBody = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonSend = New System.Windows.Forms.Button()
        Me.LabelEmailAttachments = New System.Windows.Forms.Label()
        Me.TextBoxEmailAttachments = New System.Windows.Forms.TextBox()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBoxEmailPort
        '
        resources.ApplyResources(Me.TextBoxEmailPort, "TextBoxEmailPort")
        Me.TextBoxEmailPort.Name = "TextBoxEmailPort"
        '
        'LabelEmailPort
        '
        resources.ApplyResources(Me.LabelEmailPort, "LabelEmailPort")
        Me.LabelEmailPort.Name = "LabelEmailPort"
        '
        'CheckBoxUseAuthentication
        '
        resources.ApplyResources(Me.CheckBoxUseAuthentication, "CheckBoxUseAuthentication")
        Me.CheckBoxUseAuthentication.Name = "CheckBoxUseAuthentication"
        Me.CheckBoxUseAuthentication.UseVisualStyleBackColor = True
        '
        'TextBoxEmailRecipient
        '
        resources.ApplyResources(Me.TextBoxEmailRecipient, "TextBoxEmailRecipient")
        Me.TextBoxEmailRecipient.Name = "TextBoxEmailRecipient"
        '
        'LabelEmailRecipient
        '
        resources.ApplyResources(Me.LabelEmailRecipient, "LabelEmailRecipient")
        Me.LabelEmailRecipient.Name = "LabelEmailRecipient"
        '
        'TextBoxEmailSender
        '
        resources.ApplyResources(Me.TextBoxEmailSender, "TextBoxEmailSender")
        Me.TextBoxEmailSender.Name = "TextBoxEmailSender"
        '
        'LabelEmailSender
        '
        resources.ApplyResources(Me.LabelEmailSender, "LabelEmailSender")
        Me.LabelEmailSender.Name = "LabelEmailSender"
        '
        'TextBoxEmailPassword
        '
        resources.ApplyResources(Me.TextBoxEmailPassword, "TextBoxEmailPassword")
        Me.TextBoxEmailPassword.Name = "TextBoxEmailPassword"
        '
        'LabelEmailPassword
        '
        resources.ApplyResources(Me.LabelEmailPassword, "LabelEmailPassword")
        Me.LabelEmailPassword.Name = "LabelEmailPassword"
        '
        'TextBoxEmailUserName
        '
        resources.ApplyResources(Me.TextBoxEmailUserName, "TextBoxEmailUserName")
        Me.TextBoxEmailUserName.Name = "TextBoxEmailUserName"
        '
        'LabelEmailUserName
        '
        resources.ApplyResources(Me.LabelEmailUserName, "LabelEmailUserName")
        Me.LabelEmailUserName.Name = "LabelEmailUserName"
        '
        'TextBoxSMTP
        '
        resources.ApplyResources(Me.TextBoxSMTP, "TextBoxSMTP")
        Me.TextBoxSMTP.Name = "TextBoxSMTP"
        '
        'LabelSMTP
        '
        resources.ApplyResources(Me.LabelSMTP, "LabelSMTP")
        Me.LabelSMTP.Name = "LabelSMTP"
        '
        'TextBoxEmailSubject
        '
        resources.ApplyResources(Me.TextBoxEmailSubject, "TextBoxEmailSubject")
        Me.TextBoxEmailSubject.Name = "TextBoxEmailSubject"
        '
        'LabelEmailSubject
        '
        resources.ApplyResources(Me.LabelEmailSubject, "LabelEmailSubject")
        Me.LabelEmailSubject.Name = "LabelEmailSubject"
        '
        'TextBoxEmailBody
        '
        resources.ApplyResources(Me.TextBoxEmailBody, "TextBoxEmailBody")
        Me.TextBoxEmailBody.Name = "TextBoxEmailBody"
        '
        'LabelEmailBody
        '
        resources.ApplyResources(Me.LabelEmailBody, "LabelEmailBody")
        Me.LabelEmailBody.Name = "LabelEmailBody"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.LabelSMTP, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxEmailBody, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxSMTP, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxEmailPassword, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelEmailBody, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelEmailPassword, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelEmailPort, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxEmailUserName, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxEmailSubject, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelEmailUserName, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxEmailPort, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelEmailSubject, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelEmailSender, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxEmailSender, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelEmailRecipient, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxEmailRecipient, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxUseAuthentication, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonSend, 3, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelEmailAttachments, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxEmailAttachments, 1, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ButtonSend
        '
        resources.ApplyResources(Me.ButtonSend, "ButtonSend")
        Me.ButtonSend.Name = "ButtonSend"
        Me.ButtonSend.UseVisualStyleBackColor = True
        '
        'LabelEmailAttachments
        '
        resources.ApplyResources(Me.LabelEmailAttachments, "LabelEmailAttachments")
        Me.LabelEmailAttachments.Name = "LabelEmailAttachments"
        '
        'TextBoxEmailAttachments
        '
        resources.ApplyResources(Me.TextBoxEmailAttachments, "TextBoxEmailAttachments")
        Me.TextBoxEmailAttachments.Name = "TextBoxEmailAttachments"
        Me.TextBoxEmailAttachments.ReadOnly = True
        '
        'HelpProvider1
        '
        resources.ApplyResources(Me.HelpProvider1, "HelpProvider1")
        '
        'SendEMail
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.HelpProvider1.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.Name = "SendEMail"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxEmailPort As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmailPort As System.Windows.Forms.Label
    Friend WithEvents CheckBoxUseAuthentication As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxEmailRecipient As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmailRecipient As System.Windows.Forms.Label
    Friend WithEvents TextBoxEmailSender As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmailSender As System.Windows.Forms.Label
    Friend WithEvents TextBoxEmailPassword As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmailPassword As System.Windows.Forms.Label
    Friend WithEvents TextBoxEmailUserName As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmailUserName As System.Windows.Forms.Label
    Friend WithEvents TextBoxSMTP As System.Windows.Forms.TextBox
    Friend WithEvents LabelSMTP As System.Windows.Forms.Label
    Friend WithEvents TextBoxEmailSubject As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmailSubject As System.Windows.Forms.Label
    Friend WithEvents TextBoxEmailBody As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmailBody As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonSend As System.Windows.Forms.Button
    Friend WithEvents LabelEmailAttachments As System.Windows.Forms.Label
    Friend WithEvents TextBoxEmailAttachments As System.Windows.Forms.TextBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
