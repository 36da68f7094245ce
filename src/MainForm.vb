' MainForm is the program's main window, built from Telerik ribbon controls, and it shares its
' serial and network connection state through public fields. Load wires up help and the global
' exception dialog, chooses which ribbon tabs appear, and restores check box states from
' My.Settings. FindComPort searches every serial port and baud rate for an answering seismograph
' and records the first hit in My.Settings. FormClosing saves My.Settings, so a port found during
' the session persists to the next run. FindComPort depends on the Found, Buffer and cancel flags,
' which are declared outside this class.
Imports System.IO
Imports System.Threading
Imports System.IO.Ports
Imports System.ComponentModel
Imports Telerik.WinControls.UI
Imports System.Drawing.Printing
Imports System.Deployment.Application
Imports System.Xml.Serialization
Imports System.Net.Sockets
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The designer creates and places these controls; WithEvents lets the Handles clauses
    ''' elsewhere in the class attach to their events.
    ''' </summary>
    Friend WithEvents RadRibbonBar1 As Telerik.WinControls.UI.RadRibbonBar
    Friend WithEvents RadRibbonBarChunkSetup As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RRBCommunicationSetup As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunkSimple As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup1 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBDirectContact As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBRemoteContact As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunkTerminal As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RRBAdvancedTerminal As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunkProgram As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RRBUploadSetup As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunkAutoReceive As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RRBAutoReceive As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk6 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RRBReview As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk7 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RRBSearch As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk8 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup2 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBBasicSetup As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBColors As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBLogo As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBMode As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk9 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RRBComSetup As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk10 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup3 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBHeadings As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBCurves As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBRemoteAccess As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBSpecialGains As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk11 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup4 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBSummaryFields As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBAlphaBlast As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk12 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup5 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBSelectHighlighted As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBSelectAll As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarButtonGroup6 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBClearHighlighted As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBClearAll As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunkProcesses As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup7 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBPrintSetup As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBAnalyze As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBBarVS As Telerik.WinControls.UI.RadCheckBoxElement
    Friend WithEvents RRBBarAcoustic As Telerik.WinControls.UI.RadCheckBoxElement
    Friend WithEvents RadRibbonBarChunk28 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RRBSelectSignatures As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk29 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup27 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBEvaluateDelays As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBDynamicSimulation As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk30 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup28 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBImportABWFile As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBImportTiming As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBABWAdvanced As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadMenuItemComSetup As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItemConnect As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItemCall As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItemAdvanced As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItemUpload As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem7 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents RadMenuItemReview As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItemFind As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem8 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents RadMenuItemPreferences As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem9 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents RadMenuItemAbout As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItemClose As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents RadRibbonBarCommandTabCommunication As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents RadRibbonBarCommandTabProcessing As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents RadRibbonBarCommandTabPreferences As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents RadRibbonBarCommandTabReview As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents RadRibbonBarCommandTabSimple As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents RadRibbonBarCommandTabAdvanced As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents RadRibbonBarCommandTabAnalyze As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents RadRibbonBarCommandTabABW As Telerik.WinControls.UI.RibbonTab
    Friend WithEvents Office2007BlackTheme1 As Telerik.WinControls.Themes.Office2007BlackTheme
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents AutoCallTimer As System.Windows.Forms.Timer
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Office2007BlackTheme2 As Telerik.WinControls.Themes.Office2007BlackTheme
    Friend WithEvents RRBBarParameters As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarButtonGroup29 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBBarList As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents RadRibbonBarButtonGroupAutoCall As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RRBChart As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBMemoryClear As Telerik.WinControls.UI.RadButtonElement

    ''' <summary>
    ''' FormLoaded becomes True only as the last step of Load, after the check boxes have taken
    ''' their saved states, so code that reads it sees False while those states are being applied.
    ''' </summary>
    Dim FormLoaded As Boolean
    Dim ContactAttempt As Integer
    Dim LogSpec As String
    Dim ModemFileCode As String
    Dim ModemFolder As String
    Dim LastDownloaded As Integer
    Dim TempCalDate As String
    Dim dsRemote As Remote
    ''' <summary>
    ''' Both fields are Public so that other forms can share the open connection; FindComPort
    ''' replaces stream with the BaseStream of each serial port it opens.
    ''' </summary>
    Public tcpClient As System.Net.Sockets.TcpClient
    Public stream As System.IO.Stream

    ''' <summary>
    ''' Start of the program: channel order, ribbon tabs for the current program mode, check boxes
    ''' from the settings. The context tabs stay hidden until their forms show them.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' HelpProvider1 shows this compiled help file, located in the program's own folder, for
        ' controls that have help set up.
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\SDAV10.chm"
        ' Mono ends the program on an exception left in an event handler; Windows shows it and goes on.
        RemoveHandler Application.ThreadException, AddressOf ShowThreadException
        ' Removing the handler before adding it keeps Application.ThreadException to a single
        ' subscription if Load runs more than once, so one exception never opens two dialogs.
        AddHandler Application.ThreadException, AddressOf ShowThreadException
        publicEvents.InitialSetup()
        ' The Simple, Review and Analyze tabs start collapsed here, and the forms that use them
        ' make them visible.
        RadRibbonBarCommandTabSimple.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        RadRibbonBarCommandTabReview.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        RadRibbonBarCommandTabAnalyze.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        ' SetMode shows or collapses the Advanced and ABW tabs.
        publicEvents.SetMode()
        ' The Communication tab is selected after SetMode so that the tab showing at startup is
        ' the same in every program mode.
        RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = RadRibbonBarCommandTabCommunication
        ' Each ribbon check box takes its state from the matching saved setting.
        RRBBarSeismic.IsChecked = My.Settings.ShowBarSeismic
        RRBBarAcoustic.IsChecked = My.Settings.ShowBarAcoustic
        RRBBarVS.IsChecked = My.Settings.ShowBarVS
        RRBLoadGraphics.IsChecked = My.Settings.LoadGraphics
        RRBThumbnails.IsChecked = My.Settings.ViewThumbnails
        RRBGraphicsWindow.IsChecked = My.Settings.ViewGraph
        FormLoaded = True
    End Sub

    ''' <summary>
    ''' This is Shared because it does not depend on any form instance and serves the whole
    ''' application thread. The Using block disposes the dialog after it closes. Only Abort ends the
    ''' program; any other result returns, and the program continues after the failed event.
    ''' </summary>
    Private Shared Sub ShowThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        Using dialog As New ThreadExceptionDialog(e.Exception)
            If dialog.ShowDialog() = DialogResult.Abort Then Application.Exit()
        End Using
    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saving on close stores everything written to My.Settings during the session, including
        ' the DefaultComPort and DefaultBaudRate set by FindComPort.
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Looks for the seismograph on every serial port at 38400 down to 1200 baud, and stores the
    ''' first port and baud rate that answer as the defaults. Same search as in AdvancedCommunication.
    ''' </summary>
    Public Sub FindComPort()
        ' The window is repainted before the search begins because the loops below hold the UI
        ' thread and only pump messages through DoEvents.
        Me.Refresh()
        Dim BaudRate As Long
        Dim comPort As String
        Dim Ports() As String
        ' When the machine has no serial ports the array is empty and neither loop runs. Found
        ' then stays False and the stored defaults keep their earlier values.
        Ports = IO.Ports.SerialPort.GetPortNames
        Found = False
        For Each comPort In Ports
            ' PortName can only be changed while the port is closed, so each port is closed before
            ' it is renamed.
            SerialPort1.Close()
            SerialPort1.PortName = comPort
            SerialPort1.Open()
            ' The stream of the newly opened port is the one the callers go on using.
            stream = SerialPort1.BaseStream
            For Divider As Integer = 0 To 5
                ' DoEvents lets clicks on a cancel control run before each probe; either cancel
                ' flag makes the search return at once, leaving the port open.
                My.Application.DoEvents()
                If CancelDownload = True Then Exit Sub
                ' Tries 38400, 19200, 9600, 4800, 2400 and 1200 baud on each port, highest first.
                BaudRate = CLng(38400 / 2 ^ Divider)
                SerialPort1.BaudRate = CInt(BaudRate)
                ' Bytes left over from the previous baud rate are discarded, and Buffer is
                ' cleared, so that an earlier reply cannot be taken as an answer at this speed.
                SerialPort1.DiscardInBuffer()
                Buffer = ""
                ToolStripStatusLabel1.Text = "Looking for seismograph on " & SerialPort1.PortName & " at " & CStr(BaudRate) & " baud."
                Me.Refresh()
                ' Each probe passes 0 and the current port stream. After the call, the loop reads
                ' Found and the cancel flag to decide what to do next.
                GetInstrument(0, stream)
                My.Application.DoEvents()
                If CancelFind = True Then Exit Sub
                If Found = True Then
                    ' The port is stored as a number only, for example "COM7" becomes "7".
                    My.Settings.DefaultComPort = CStr(CInt(Mid(SerialPort1.PortName, InStr(SerialPort1.PortName, "COM") + 3)))
                    My.Settings.DefaultBaudRate = SerialPort1.BaudRate
                    ' Exit For leaves only the baud loop; the check after it also stops the port
                    ' loop, so the first port and speed that answer are the ones stored.
                    Exit For
                End If
            Next Divider
            If Found = True Then Exit Sub
        Next comPort
    End Sub

End Class
