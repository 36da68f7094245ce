Imports System.Management
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AutoReceive
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that any method with a matching Handles clause receives their events.
    ''' Each stays Nothing until assigned, which by designer convention happens in
    ''' InitializeComponent when the constructor runs.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ListBoxIP As System.Windows.Forms.ListBox
    Friend WithEvents ListBoxPort As System.Windows.Forms.ListBox
    Friend WithEvents ButtonClearGrid As System.Windows.Forms.Button
    Friend WithEvents ButtonPrintGrid As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveGrid As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripButtonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonSaveText As System.Windows.Forms.Button
    Friend WithEvents ButtonPrintText As System.Windows.Forms.Button
    Friend WithEvents ButtonClearText As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonBrowse As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewEvents As System.Windows.Forms.DataGridView
    Friend WithEvents EventDataBindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' This designer-held instance is a separate object from dsEvents, even though both have the
    ''' AutoReceiveData type.
    ''' </summary>
    Friend WithEvents AutoReceiveData As Seismograph_Data_Analysis.AutoReceiveData
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    Friend WithEvents ColSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNotes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents CheckBoxEmailImage As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxUploadData As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDataServer As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDataPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDataUser As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOpenConnection As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxClientID As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBoxStationID As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDatabase As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ButtonSaveSMS As System.Windows.Forms.Button
    Friend WithEvents TextBoxSaveSMS As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxSaveSMS As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonClearData As System.Windows.Forms.Button

    ''' <summary>
    ''' The connection is created with no connection string, so one must be assigned before Open is
    ''' called. One connection object serves the whole lifetime of the form.
    ''' </summary>
    Private conn As SqlClient.SqlConnection = New SqlClient.SqlConnection
    ''' <summary>
    ''' The dataset is built by the field initializer, so it exists before InitializeComponent runs.
    ''' </summary>
    Private dsAutoReceive As AutoReceiveDataSet = New AutoReceiveDataSet
    ''' <summary>
    ''' The listener starts as Nothing. It must be created and started before any connection can be
    ''' accepted.
    ''' </summary>
    <ThreadStatic> Private tcpListen As System.Net.Sockets.TcpListener
    ''' <summary>
    ''' The flag defaults to False until code sets it.
    ''' </summary>
    Private IsActive As Boolean
    ''' <summary>
    ''' The field is typed as Object, so whatever is stored here must be cast, or used late-bound,
    ''' before its members are reached.
    ''' </summary>
    Private SerialStream As Object



    ''' <summary>
    ''' Three separate print documents are declared WithEvents, so each can have its own PrintPage
    ''' handler. Field initializers create them, so they exist before InitializeComponent runs.
    ''' </summary>
    Dim WithEvents docToPrint As New Printing.PrintDocument
    Dim WithEvents PrintText As New Printing.PrintDocument
    Dim WithEvents PrintEvents As New Printing.PrintDocument
    ''' <summary>
    ''' One page counter serves all three print documents. It starts at 0, so a job that spans
    ''' several pages must begin from a known value.
    ''' </summary>
    Dim PageNumber As Integer
    ''' <summary>
    ''' FromSerial defaults to False, and the two port names below are Nothing until assigned.
    ''' </summary>
    Private FromSerial As Boolean
    Private AutoSerialPort As String
    Private SMSSerialPort As String
    ''' <summary>
    ''' The row holder stays Nothing until a row is assigned, so code that uses it must check for
    ''' Nothing first.
    ''' </summary>
    <ThreadStatic> Private dr As DataRow = Nothing
    ''' <summary>
    ''' The initializer gives dsEvents its own AutoReceiveData instance, separate from the
    ''' AutoReceiveData field.
    ''' </summary>
    <ThreadStatic> Private dsEvents As AutoReceiveData = New AutoReceiveData
    ''' <summary>
    ''' SendSMS and SendEmail both start as False.
    ''' </summary>
    <ThreadStatic> Private SendSMS As Boolean
    <ThreadStatic> Private SendEmail As Boolean
    ''' <summary>
    ''' The byte buffer is Nothing until an array is assigned to it, so reading its Length before
    ''' then throws.
    ''' </summary>
    <ThreadStatic> Private uploadImage() As Byte

    ''' <summary>
    ''' Any setup that touches controls must come after InitializeComponent, because the control
    ''' fields are Nothing until it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
