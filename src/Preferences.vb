' Partial declaration of a designer-generated preferences form, holding its control fields and a
' few form-level state fields. Being partial, it merges with the class's other declarations into
' one form type.
Imports System.IO.Ports
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Preferences
    Inherits System.Windows.Forms.Form

    Private mycomponents As System.ComponentModel.IContainer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in this class attach to these controls through Handles clauses, and
    ''' Friend exposes the controls to the rest of the assembly.
    ''' </summary>
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxUnits2 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextBoxRange2 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBoxName2 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxUnits1 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ButtonSaveAdvanced As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonNew As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOld As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Class-level Dim fields are Private and persist for the form instance's lifetime. They start
    ''' at 0, Nothing or False until assigned.
    ''' </summary>
    Dim Criteria_Index As Integer
    Dim Criteria_Title As String
    Dim LastIndex As Integer
    Dim Response As Integer
    Dim DataSaved As Boolean
    ''' <summary>
    ''' Stays Nothing until a bitmap is assigned.
    ''' </summary>
    Dim MyLogo As System.Drawing.Bitmap
End Class
