Partial Class MainForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RadRibbonBar1 = New Telerik.WinControls.UI.RadRibbonBar()
        Me.RadRibbonBarChunkSetup = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RRBCommunicationSetup = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunkSimple = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup1 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBDirectContact = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBRemoteContact = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunkTerminal = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RRBAdvancedTerminal = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunkProgram = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RRBUploadSetup = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunkAutoReceive = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RRBAutoReceive = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunk6 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RRBReview = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunk7 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RRBSearch = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunk8 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup2 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBBasicSetup = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBColors = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBLogo = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBMode = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunk9 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RRBComSetup = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunk10 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup3 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBHeadings = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBCurves = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBRemoteAccess = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBSpecialGains = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunk11 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup4 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBSummaryFields = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBAlphaBlast = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunk12 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup5 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBSelectHighlighted = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBSelectAll = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarButtonGroup6 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBClearHighlighted = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBClearAll = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunkProcesses = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup7 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBPrintSetup = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBAnalyze = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBBarVS = New Telerik.WinControls.UI.RadCheckBoxElement()
        Me.RRBBarAcoustic = New Telerik.WinControls.UI.RadCheckBoxElement()
        Me.RadRibbonBarChunk28 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RRBSelectSignatures = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunk29 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup27 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBEvaluateDelays = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBDynamicSimulation = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunk30 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup28 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBImportABWFile = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBImportTiming = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBABWAdvanced = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadMenuItemComSetup = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemConnect = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemCall = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemAdvanced = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemUpload = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem7 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.RadMenuItemReview = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemFind = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem8 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.RadMenuItemPreferences = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem9 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.RadMenuItemAbout = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemClose = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarCommandTabCommunication = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarCommandTabProcessing = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarCommandTabPreferences = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarCommandTabReview = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarCommandTabSimple = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarCommandTabAdvanced = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarCommandTabAnalyze = New Telerik.WinControls.UI.RibbonTab()
        Me.RadRibbonBarCommandTabABW = New Telerik.WinControls.UI.RibbonTab()
        Me.RRBBarParameters = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarButtonGroup29 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBBarList = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarButtonGroupAutoCall = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBChart = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBMemoryClear = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBSaveTerminal = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBPrintTerminal = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunk22 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup18 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBAdvancedUploadSetup = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBUploadSN = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBModemString = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBSensorGain = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.RadMenuItemX1 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemX2 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemX4 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemX8 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarButtonGroup19 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBClearMemory = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBClearLog = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBViewCapture = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBClearCapture = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBReviewSummary = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunkAutoReport = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup20 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBAutoReporting = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.RadMenuItemSetupDialUp = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem1 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.RadMenuItemActivateDialUp = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemActivateDirect = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem2 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.RadMenuItemDeactivateReporting = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem3 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.RadMenuItemIncrementCounter = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemResetCounter = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarChunk24 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup21 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBRefresh = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBReset = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBSetColors = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarButtonGroup22 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBAcoustic = New Telerik.WinControls.UI.RadCheckBoxElement()
        Me.RRBRadial = New Telerik.WinControls.UI.RadCheckBoxElement()
        Me.RRBVertical = New Telerik.WinControls.UI.RadCheckBoxElement()
        Me.RadRibbonBarButtonGroup23 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBTransverse = New Telerik.WinControls.UI.RadCheckBoxElement()
        Me.RRBVectorSum = New Telerik.WinControls.UI.RadCheckBoxElement()
        Me.RRBApply = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunk25 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup24 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBAnalyzePrint = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBPreview = New Telerik.WinControls.UI.ActionButtonElement()
        Me.RRBPageSetup = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBRecordsPerPage = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.RRBSaveImages = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.RRBFonts = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.RadMenuItem1x1 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem1x2 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem2x2 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem2x3 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem2x4 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem3x3 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem3x4 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItem3x5 = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemBMP = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemEMF = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemEXIF = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemGIF = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemJPEG = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemPNG = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemTIFF = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemWMF = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemHeading = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemSetupData = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemGraph = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarChunk26 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup25 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBBasicAnalyses = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.RadMenuItemStandard = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemFFT = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemCurves = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem4 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.RadMenuItemFilter = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemCompare = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemAnimate = New Telerik.WinControls.UI.RadMenuItem()
        Me.RRBSpecialAnalyses = New Telerik.WinControls.UI.RadDropDownButtonElement()
        Me.RadMenuItemDisplacement = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemAcceleration = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem5 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.RadMenuItemResponseSpectra = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuItemResponseWaveform = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadMenuSeparatorItem6 = New Telerik.WinControls.UI.RadMenuSeparatorItem()
        Me.RadMenuItemPonderation = New Telerik.WinControls.UI.RadMenuItem()
        Me.RadRibbonBarChunk27 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RRBBarColors = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarButtonGroup26 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBBarSeismic = New Telerik.WinControls.UI.RadCheckBoxElement()
        Me.RRBSummarize = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBExcel = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBStoreHeadings = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBSaveasText = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarButtonGroup8 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBMergeBargraph = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBCombineCurves = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunkProperties = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RRBProperties = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunkView = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup9 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBLoadGraphics = New Telerik.WinControls.UI.RadCheckBoxElement()
        Me.RRBThumbnails = New Telerik.WinControls.UI.RadCheckBoxElement()
        Me.RRBGraphicsWindow = New Telerik.WinControls.UI.RadCheckBoxElement()
        Me.RadRibbonBarChunkManage = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup10 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBDelete = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBCopy = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBMove = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunkEmail = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup11 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBEmailCurrent = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBEmailSelected = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunk18 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup12 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBDownloadAll = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBDownloadSelected = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunk19 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup13 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBSimpleSelect = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBClearSelections = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunk20 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RRBReviewRecord = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarChunk21 = New Telerik.WinControls.UI.RadRibbonBarGroup()
        Me.RadRibbonBarButtonGroup14 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBAdvancedSetup = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBAdvancedContact = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarButtonGroup15 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBAdvancedRemote = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBHangUp = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarButtonGroup16 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.RRBTimeLog = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBManualTrigger = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBResetSeismograph = New Telerik.WinControls.UI.RadButtonElement()
        Me.RRBUploadComments = New Telerik.WinControls.UI.RadButtonElement()
        Me.RadRibbonBarButtonGroup17 = New Telerik.WinControls.UI.RadRibbonBarButtonGroup()
        Me.Office2007BlackTheme1 = New Telerik.WinControls.Themes.Office2007BlackTheme()
        Me.Office2007BlackTheme2 = New Telerik.WinControls.Themes.Office2007BlackTheme()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.AutoCallTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadRibbonBarCommandTabCommunication
        '
        Me.RRBCommunicationSetup.Name = "RRBCommunicationSetup"
        Me.RRBCommunicationSetup.Text = "Communication Setup"
        Me.RadRibbonBarChunkSetup.Name = "RadRibbonBarChunkSetup"
        Me.RadRibbonBarChunkSetup.Text = "Setup"
        Me.RadRibbonBarChunkSetup.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBCommunicationSetup})
        Me.RRBDirectContact.Name = "RRBDirectContact"
        Me.RRBDirectContact.Text = "Direct Contact"
        Me.RRBRemoteContact.Name = "RRBRemoteContact"
        Me.RRBRemoteContact.Text = "Remote Contact"
        Me.RadRibbonBarButtonGroup1.Name = "RadRibbonBarButtonGroup1"
        Me.RadRibbonBarButtonGroup1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup1.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBDirectContact, Me.RRBRemoteContact})
        Me.RadRibbonBarChunkSimple.Name = "RadRibbonBarChunkSimple"
        Me.RadRibbonBarChunkSimple.Text = "Contact"
        Me.RadRibbonBarChunkSimple.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup1})
        Me.RRBAdvancedTerminal.Name = "RRBAdvancedTerminal"
        Me.RRBAdvancedTerminal.Text = "Advanced Terminal"
        Me.RadRibbonBarChunkTerminal.Name = "RadRibbonBarChunkTerminal"
        Me.RadRibbonBarChunkTerminal.Text = "Terminal"
        Me.RadRibbonBarChunkTerminal.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBAdvancedTerminal})
        Me.RRBUploadSetup.Name = "RRBUploadSetup"
        Me.RRBUploadSetup.Text = "Upload Setup"
        Me.RRBMemoryClear.Name = "RRBMemoryClear"
        Me.RRBMemoryClear.Text = "Clear Memory"
        Me.RadRibbonBarChunkProgram.Name = "RadRibbonBarChunkProgram"
        Me.RadRibbonBarChunkProgram.Text = "Program"
        Me.RadRibbonBarChunkProgram.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBUploadSetup, Me.RRBMemoryClear})
        Me.RRBAutoReceive.Name = "RRBAutoReceive"
        Me.RRBAutoReceive.Text = "Auto Receive"
        Me.RadRibbonBarButtonGroupAutoCall.Name = "RadRibbonBarButtonGroupAutoCall"
        Me.RadRibbonBarButtonGroupAutoCall.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroupAutoCall.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBAutoReceive})
        Me.RadRibbonBarChunkAutoReceive.Name = "RadRibbonBarChunkAutoReceive"
        Me.RadRibbonBarChunkAutoReceive.Text = "Auto Receive"
        Me.RadRibbonBarChunkAutoReceive.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroupAutoCall})
        Me.RadRibbonBarCommandTabCommunication.Name = "RadRibbonBarCommandTabCommunication"
        Me.RadRibbonBarCommandTabCommunication.Text = "Communication"
        Me.RadRibbonBarCommandTabCommunication.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarChunkSetup, Me.RadRibbonBarChunkSimple, Me.RadRibbonBarChunkTerminal, Me.RadRibbonBarChunkProgram, Me.RadRibbonBarChunkAutoReceive})
        '
        'RadRibbonBarCommandTabProcessing
        '
        Me.RRBReview.Name = "RRBReview"
        Me.RRBReview.Text = "Review Records"
        Me.RadRibbonBarChunk6.Name = "RadRibbonBarChunk6"
        Me.RadRibbonBarChunk6.Text = "Review"
        Me.RadRibbonBarChunk6.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBReview})
        Me.RRBSearch.Name = "RRBSearch"
        Me.RRBSearch.Text = "Find Records"
        Me.RadRibbonBarChunk7.Name = "RadRibbonBarChunk7"
        Me.RadRibbonBarChunk7.Text = "Find"
        Me.RadRibbonBarChunk7.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBSearch})
        Me.RadRibbonBarCommandTabProcessing.Name = "RadRibbonBarCommandTabProcessing"
        Me.RadRibbonBarCommandTabProcessing.Text = "Processing"
        Me.RadRibbonBarCommandTabProcessing.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarChunk6, Me.RadRibbonBarChunk7})
        '
        'RadRibbonBarCommandTabPreferences
        '
        Me.RRBBasicSetup.Name = "RRBBasicSetup"
        Me.RRBBasicSetup.Text = "Basic Setup"
        Me.RRBColors.Name = "RRBColors"
        Me.RRBColors.Text = "Colors"
        Me.RRBLogo.Name = "RRBLogo"
        Me.RRBLogo.Text = "Logo"
        Me.RRBMode.Name = "RRBMode"
        Me.RRBMode.Text = "Program Mode"
        Me.RadRibbonBarButtonGroup2.Name = "RadRibbonBarButtonGroup2"
        Me.RadRibbonBarButtonGroup2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup2.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBBasicSetup, Me.RRBColors, Me.RRBLogo, Me.RRBMode})
        Me.RadRibbonBarChunk8.Name = "RadRibbonBarChunk8"
        Me.RadRibbonBarChunk8.Text = "General"
        Me.RadRibbonBarChunk8.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup2})
        Me.RRBComSetup.Name = "RRBComSetup"
        Me.RRBComSetup.Text = "Com Setup"
        Me.RadRibbonBarChunk9.Name = "RadRibbonBarChunk9"
        Me.RadRibbonBarChunk9.Text = "Communication"
        Me.RadRibbonBarChunk9.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBComSetup})
        Me.RRBHeadings.Name = "RRBHeadings"
        Me.RRBHeadings.Text = "Headings"
        Me.RRBCurves.Name = "RRBCurves"
        Me.RRBCurves.Text = "Curves"
        Me.RRBRemoteAccess.Name = "RRBRemoteAccess"
        Me.RRBRemoteAccess.Text = "Remote Access"
        Me.RRBSpecialGains.Name = "RRBSpecialGains"
        Me.RRBSpecialGains.Text = "Special Gains"
        Me.RadRibbonBarButtonGroup3.Name = "RadRibbonBarButtonGroup3"
        Me.RadRibbonBarButtonGroup3.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup3.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBHeadings, Me.RRBCurves, Me.RRBRemoteAccess, Me.RRBSpecialGains})
        Me.RadRibbonBarChunk10.Name = "RadRibbonBarChunk10"
        Me.RadRibbonBarChunk10.Text = "Data"
        Me.RadRibbonBarChunk10.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup3})
        Me.RRBSummaryFields.Name = "RRBSummaryFields"
        Me.RRBSummaryFields.Text = "Summary Fields"
        Me.RRBAlphaBlast.Name = "RRBAlphaBlast"
        Me.RRBAlphaBlast.Text = "Alpha-Blast"
        Me.RadRibbonBarButtonGroup4.Name = "RadRibbonBarButtonGroup4"
        Me.RadRibbonBarButtonGroup4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup4.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBSummaryFields, Me.RRBAlphaBlast})
        Me.RadRibbonBarChunk11.Name = "RadRibbonBarChunk11"
        Me.RadRibbonBarChunk11.Text = "Other"
        Me.RadRibbonBarChunk11.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup4})
        Me.RadRibbonBarCommandTabPreferences.Name = "RadRibbonBarCommandTabPreferences"
        Me.RadRibbonBarCommandTabPreferences.Text = "Preferences"
        Me.RadRibbonBarCommandTabPreferences.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarChunk8, Me.RadRibbonBarChunk9, Me.RadRibbonBarChunk10, Me.RadRibbonBarChunk11})
        '
        'RadRibbonBarCommandTabReview
        '
        Me.RRBSelectHighlighted.Name = "RRBSelectHighlighted"
        Me.RRBSelectHighlighted.Text = "Select Highlighted"
        Me.RRBSelectAll.Name = "RRBSelectAll"
        Me.RRBSelectAll.Text = "Select All"
        Me.RadRibbonBarButtonGroup5.Name = "RadRibbonBarButtonGroup5"
        Me.RadRibbonBarButtonGroup5.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup5.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBSelectHighlighted, Me.RRBSelectAll})
        Me.RRBClearHighlighted.Name = "RRBClearHighlighted"
        Me.RRBClearHighlighted.Text = "Clear Highlighted"
        Me.RRBClearAll.Name = "RRBClearAll"
        Me.RRBClearAll.Text = "Clear All"
        Me.RadRibbonBarButtonGroup6.Name = "RadRibbonBarButtonGroup6"
        Me.RadRibbonBarButtonGroup6.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup6.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBClearHighlighted, Me.RRBClearAll})
        Me.RadRibbonBarChunk12.Name = "RadRibbonBarChunk12"
        Me.RadRibbonBarChunk12.Text = "Select"
        Me.RadRibbonBarChunk12.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup5, Me.RadRibbonBarButtonGroup6})
        Me.RRBPrintSetup.Name = "RRBPrintSetup"
        Me.RRBPrintSetup.Text = "Print"
        Me.RRBAnalyze.Name = "RRBAnalyze"
        Me.RRBAnalyze.Text = "Analyze"
        Me.RRBSummarize.Name = "RRBSummarize"
        Me.RRBSummarize.Text = "Summarize"
        Me.RRBExcel.Name = "RRBExcel"
        Me.RRBExcel.Text = "Excel"
        Me.RRBStoreHeadings.Name = "RRBStoreHeadings"
        Me.RRBStoreHeadings.Text = "Store Headings"
        Me.RRBSaveasText.Name = "RRBSaveasText"
        Me.RRBSaveasText.Text = "Save as Text"
        Me.RadRibbonBarButtonGroup7.Name = "RadRibbonBarButtonGroup7"
        Me.RadRibbonBarButtonGroup7.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup7.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBPrintSetup, Me.RRBAnalyze, Me.RRBSummarize, Me.RRBExcel, Me.RRBStoreHeadings, Me.RRBSaveasText})
        Me.RRBMergeBargraph.Name = "RRBMergeBargraph"
        Me.RRBMergeBargraph.Text = "Merge Bar Graphs"
        Me.RRBCombineCurves.Name = "RRBCombineCurves"
        Me.RRBCombineCurves.Text = "Combine Curves"
        Me.RRBChart.Name = "RRBChart"
        Me.RRBChart.Text = "Chart"
        Me.RadRibbonBarButtonGroup8.Name = "RadRibbonBarButtonGroup8"
        Me.RadRibbonBarButtonGroup8.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup8.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBMergeBargraph, Me.RRBCombineCurves, Me.RRBChart})
        Me.RadRibbonBarChunkProcesses.Name = "RadRibbonBarChunkProcesses"
        Me.RadRibbonBarChunkProcesses.Text = "Process"
        Me.RadRibbonBarChunkProcesses.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup7, Me.RadRibbonBarButtonGroup8})
        Me.RRBProperties.Name = "RRBProperties"
        Me.RRBProperties.Text = "Properties"
        Me.RadRibbonBarChunkProperties.Name = "RadRibbonBarChunkProperties"
        Me.RadRibbonBarChunkProperties.Text = "Properties"
        Me.RadRibbonBarChunkProperties.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBProperties})
        Me.RRBLoadGraphics.Name = "RRBLoadGraphics"
        Me.RRBLoadGraphics.Text = "Load Graphics"
        Me.RRBThumbnails.Name = "RRBThumbnails"
        Me.RRBThumbnails.Text = "Thumbnails"
        Me.RRBGraphicsWindow.Name = "RRBGraphicsWindow"
        Me.RRBGraphicsWindow.Text = "Graphics Window"
        Me.RadRibbonBarButtonGroup9.Name = "RadRibbonBarButtonGroup9"
        Me.RadRibbonBarButtonGroup9.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup9.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBLoadGraphics, Me.RRBThumbnails, Me.RRBGraphicsWindow})
        Me.RadRibbonBarChunkView.Name = "RadRibbonBarChunkView"
        Me.RadRibbonBarChunkView.Text = "View"
        Me.RadRibbonBarChunkView.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup9})
        Me.RRBDelete.Name = "RRBDelete"
        Me.RRBDelete.Text = "Delete"
        Me.RRBCopy.Name = "RRBCopy"
        Me.RRBCopy.Text = "Copy"
        Me.RRBMove.Name = "RRBMove"
        Me.RRBMove.Text = "Move"
        Me.RadRibbonBarButtonGroup10.Name = "RadRibbonBarButtonGroup10"
        Me.RadRibbonBarButtonGroup10.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup10.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBDelete, Me.RRBCopy, Me.RRBMove})
        Me.RadRibbonBarChunkManage.Name = "RadRibbonBarChunkManage"
        Me.RadRibbonBarChunkManage.Text = "Manage"
        Me.RadRibbonBarChunkManage.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup10})
        Me.RRBEmailCurrent.Name = "RRBEmailCurrent"
        Me.RRBEmailCurrent.Text = "E-mail Current"
        Me.RRBEmailSelected.Name = "RRBEmailSelected"
        Me.RRBEmailSelected.Text = "E-mail Selected"
        Me.RadRibbonBarButtonGroup11.Name = "RadRibbonBarButtonGroup11"
        Me.RadRibbonBarButtonGroup11.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup11.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBEmailCurrent, Me.RRBEmailSelected})
        Me.RadRibbonBarChunkEmail.Name = "RadRibbonBarChunkEmail"
        Me.RadRibbonBarChunkEmail.Text = "E-mail"
        Me.RadRibbonBarChunkEmail.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup11})
        Me.RadRibbonBarCommandTabReview.Name = "RadRibbonBarCommandTabReview"
        Me.RadRibbonBarCommandTabReview.Text = "Review"
        Me.RadRibbonBarCommandTabReview.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarChunk12, Me.RadRibbonBarChunkProcesses, Me.RadRibbonBarChunkProperties, Me.RadRibbonBarChunkView, Me.RadRibbonBarChunkManage, Me.RadRibbonBarChunkEmail})
        '
        'RadRibbonBarCommandTabSimple
        '
        Me.RRBDownloadAll.Name = "RRBDownloadAll"
        Me.RRBDownloadAll.Text = "Download All"
        Me.RRBDownloadSelected.Name = "RRBDownloadSelected"
        Me.RRBDownloadSelected.Text = "Download Selected"
        Me.RadRibbonBarButtonGroup12.Name = "RadRibbonBarButtonGroup12"
        Me.RadRibbonBarButtonGroup12.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup12.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBDownloadAll, Me.RRBDownloadSelected})
        Me.RadRibbonBarChunk18.Name = "RadRibbonBarChunk18"
        Me.RadRibbonBarChunk18.Text = "Download"
        Me.RadRibbonBarChunk18.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup12})
        Me.RRBSimpleSelect.Name = "RRBSimpleSelect"
        Me.RRBSimpleSelect.Text = "Select Highlighted"
        Me.RRBClearSelections.Name = "RRBClearSelections"
        Me.RRBClearSelections.Text = "Clear Selections"
        Me.RadRibbonBarButtonGroup13.Name = "RadRibbonBarButtonGroup13"
        Me.RadRibbonBarButtonGroup13.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup13.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBSimpleSelect, Me.RRBClearSelections})
        Me.RadRibbonBarChunk19.Name = "RadRibbonBarChunk19"
        Me.RadRibbonBarChunk19.Text = "Select"
        Me.RadRibbonBarChunk19.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup13})
        Me.RRBReviewRecord.Name = "RRBReviewRecord"
        Me.RRBReviewRecord.Text = "Preview Record"
        Me.RadRibbonBarChunk20.Name = "RadRibbonBarChunk20"
        Me.RadRibbonBarChunk20.Text = "Preview"
        Me.RadRibbonBarChunk20.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBReviewRecord})
        Me.RadRibbonBarCommandTabSimple.Name = "RadRibbonBarCommandTabSimple"
        Me.RadRibbonBarCommandTabSimple.Text = "Download"
        Me.RadRibbonBarCommandTabSimple.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarChunk18, Me.RadRibbonBarChunk19, Me.RadRibbonBarChunk20})
        '
        'RadRibbonBarCommandTabAdvanced
        '
        Me.RRBAdvancedSetup.Name = "RRBAdvancedSetup"
        Me.RRBAdvancedSetup.Text = "Setup"
        Me.RRBAdvancedContact.Name = "RRBAdvancedContact"
        Me.RRBAdvancedContact.Text = "Contact"
        Me.RadRibbonBarButtonGroup14.Name = "RadRibbonBarButtonGroup14"
        Me.RadRibbonBarButtonGroup14.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup14.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBAdvancedSetup, Me.RRBAdvancedContact})
        Me.RRBAdvancedRemote.Name = "RRBAdvancedRemote"
        Me.RRBAdvancedRemote.Text = "Call"
        Me.RRBHangUp.Name = "RRBHangUp"
        Me.RRBHangUp.Text = "Hang Up"
        Me.RadRibbonBarButtonGroup15.Name = "RadRibbonBarButtonGroup15"
        Me.RadRibbonBarButtonGroup15.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup15.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBAdvancedRemote, Me.RRBHangUp})
        Me.RRBTimeLog.Name = "RRBTimeLog"
        Me.RRBTimeLog.Text = "Time Log"
        Me.RRBManualTrigger.Name = "RRBManualTrigger"
        Me.RRBManualTrigger.Text = "Manual Trigger"
        Me.RRBResetSeismograph.Name = "RRBResetSeismograph"
        Me.RRBResetSeismograph.Text = "Reset Unit"
        Me.RRBUploadComments.Name = "RRBUploadComments"
        Me.RRBUploadComments.Text = "Upload Comments"
        Me.RadRibbonBarButtonGroup16.Name = "RadRibbonBarButtonGroup16"
        Me.RadRibbonBarButtonGroup16.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup16.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBTimeLog, Me.RRBManualTrigger, Me.RRBResetSeismograph, Me.RRBUploadComments})
        Me.RRBSaveTerminal.Name = "RRBSaveTerminal"
        Me.RRBSaveTerminal.Text = "Save Text"
        Me.RRBPrintTerminal.Name = "RRBPrintTerminal"
        Me.RRBPrintTerminal.Text = "Print Text"
        Me.RadRibbonBarButtonGroup17.Name = "RadRibbonBarButtonGroup17"
        Me.RadRibbonBarButtonGroup17.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup17.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBSaveTerminal, Me.RRBPrintTerminal})
        Me.RadRibbonBarChunk21.Name = "RadRibbonBarChunk21"
        Me.RadRibbonBarChunk21.Text = "Terminal"
        Me.RadRibbonBarChunk21.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup14, Me.RadRibbonBarButtonGroup15, Me.RadRibbonBarButtonGroup16, Me.RadRibbonBarButtonGroup17})
        Me.RRBAdvancedUploadSetup.Name = "RRBAdvancedUploadSetup"
        Me.RRBAdvancedUploadSetup.Text = "Upload Setup"
        Me.RRBUploadSN.Name = "RRBUploadSN"
        Me.RRBUploadSN.Text = "Upload Serial Number"
        Me.RRBModemString.Name = "RRBModemString"
        Me.RRBModemString.Text = "Modem String"
        Me.RadMenuItemX1.Name = "RadMenuItemX1"
        Me.RadMenuItemX1.Text = "X1"
        Me.RadMenuItemX2.Name = "RadMenuItemX2"
        Me.RadMenuItemX2.Text = "X2"
        Me.RadMenuItemX4.Name = "RadMenuItemX4"
        Me.RadMenuItemX4.Text = "X4"
        Me.RadMenuItemX8.Name = "RadMenuItemX8"
        Me.RadMenuItemX8.Text = "X8"
        Me.RRBSensorGain.Name = "RRBSensorGain"
        Me.RRBSensorGain.Text = "Sensor Gain"
        Me.RRBSensorGain.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadMenuItemX1, Me.RadMenuItemX2, Me.RadMenuItemX4, Me.RadMenuItemX8})
        Me.RadRibbonBarButtonGroup18.Name = "RadRibbonBarButtonGroup18"
        Me.RadRibbonBarButtonGroup18.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup18.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBAdvancedUploadSetup, Me.RRBUploadSN, Me.RRBModemString, Me.RRBSensorGain})
        Me.RRBClearMemory.Name = "RRBClearMemory"
        Me.RRBClearMemory.Text = "Clear Memory"
        Me.RRBClearLog.Name = "RRBClearLog"
        Me.RRBClearLog.Text = "Clear Log"
        Me.RRBViewCapture.Name = "RRBViewCapture"
        Me.RRBViewCapture.Text = "View Capture"
        Me.RRBClearCapture.Name = "RRBClearCapture"
        Me.RRBClearCapture.Text = "Clear Capture"
        Me.RRBReviewSummary.Name = "RRBReviewSummary"
        Me.RRBReviewSummary.Text = "Review Summary"
        Me.RadRibbonBarButtonGroup19.Name = "RadRibbonBarButtonGroup19"
        Me.RadRibbonBarButtonGroup19.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup19.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBClearMemory, Me.RRBClearLog, Me.RRBViewCapture, Me.RRBClearCapture, Me.RRBReviewSummary})
        Me.RadRibbonBarChunk22.Name = "RadRibbonBarChunk22"
        Me.RadRibbonBarChunk22.Text = "Seismograph"
        Me.RadRibbonBarChunk22.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup18, Me.RadRibbonBarButtonGroup19})
        Me.RadMenuItemSetupDialUp.Name = "RadMenuItemSetupDialUp"
        Me.RadMenuItemSetupDialUp.Text = "Set Up Dial-Up"
        Me.RadMenuSeparatorItem1.Name = "RadMenuSeparatorItem1"
        Me.RadMenuItemActivateDialUp.Name = "RadMenuItemActivateDialUp"
        Me.RadMenuItemActivateDialUp.Text = "Activate Dial-Up"
        Me.RadMenuItemActivateDirect.Name = "RadMenuItemActivateDirect"
        Me.RadMenuItemActivateDirect.Text = "Activate Direct"
        Me.RadMenuSeparatorItem2.Name = "RadMenuSeparatorItem2"
        Me.RadMenuItemDeactivateReporting.Name = "RadMenuItemDeactivateReporting"
        Me.RadMenuItemDeactivateReporting.Text = "Deactivate Reporting"
        Me.RadMenuSeparatorItem3.Name = "RadMenuSeparatorItem3"
        Me.RadMenuItemIncrementCounter.Name = "RadMenuItemIncrementCounter"
        Me.RadMenuItemIncrementCounter.Text = "Increment Counter"
        Me.RadMenuItemResetCounter.Name = "RadMenuItemResetCounter"
        Me.RadMenuItemResetCounter.Text = "Reset Counter"
        Me.RRBAutoReporting.Name = "RRBAutoReporting"
        Me.RRBAutoReporting.Text = "Auto Reporting"
        Me.RRBAutoReporting.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadMenuItemSetupDialUp, Me.RadMenuSeparatorItem1, Me.RadMenuItemActivateDialUp, Me.RadMenuItemActivateDirect, Me.RadMenuSeparatorItem2, Me.RadMenuItemDeactivateReporting, Me.RadMenuSeparatorItem3, Me.RadMenuItemIncrementCounter, Me.RadMenuItemResetCounter})
        Me.RadRibbonBarButtonGroup20.Name = "RadRibbonBarButtonGroup20"
        Me.RadRibbonBarButtonGroup20.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup20.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBAutoReporting})
        Me.RadRibbonBarChunkAutoReport.Name = "RadRibbonBarChunkAutoReport"
        Me.RadRibbonBarChunkAutoReport.Text = "Auto Reporting"
        Me.RadRibbonBarChunkAutoReport.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup20})
        Me.RadRibbonBarCommandTabAdvanced.Name = "RadRibbonBarCommandTabAdvanced"
        Me.RadRibbonBarCommandTabAdvanced.Text = "Advanced"
        Me.RadRibbonBarCommandTabAdvanced.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarChunk21, Me.RadRibbonBarChunk22, Me.RadRibbonBarChunkAutoReport})
        '
        'RadRibbonBarCommandTabAnalyze
        '
        Me.RRBRefresh.Name = "RRBRefresh"
        Me.RRBRefresh.Text = "Refresh"
        Me.RRBReset.Name = "RRBReset"
        Me.RRBReset.Text = "Reset"
        Me.RRBSetColors.Name = "RRBSetColors"
        Me.RRBSetColors.Text = "Colors"
        Me.RadRibbonBarButtonGroup21.Name = "RadRibbonBarButtonGroup21"
        Me.RadRibbonBarButtonGroup21.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup21.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBRefresh, Me.RRBReset, Me.RRBSetColors})
        Me.RRBAcoustic.Name = "RRBAcoustic"
        Me.RRBAcoustic.Text = "Acoustic"
        Me.RRBRadial.Name = "RRBRadial"
        Me.RRBRadial.Text = "Radial"
        Me.RRBVertical.Name = "RRBVertical"
        Me.RRBVertical.Text = "Vertical"
        Me.RadRibbonBarButtonGroup22.Name = "RadRibbonBarButtonGroup22"
        Me.RadRibbonBarButtonGroup22.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup22.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBAcoustic, Me.RRBRadial, Me.RRBVertical})
        Me.RRBTransverse.Name = "RRBTransverse"
        Me.RRBTransverse.Text = "Transverse"
        Me.RRBVectorSum.Name = "RRBVectorSum"
        Me.RRBVectorSum.Text = "Vector Sum"
        Me.RRBApply.Name = "RRBApply"
        Me.RRBApply.Text = "Apply"
        Me.RadRibbonBarButtonGroup23.Name = "RadRibbonBarButtonGroup23"
        Me.RadRibbonBarButtonGroup23.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup23.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBTransverse, Me.RRBVectorSum, Me.RRBApply})
        Me.RadRibbonBarChunk24.Name = "RadRibbonBarChunk24"
        Me.RadRibbonBarChunk24.Text = "View"
        Me.RadRibbonBarChunk24.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup21, Me.RadRibbonBarButtonGroup22, Me.RadRibbonBarButtonGroup23})
        Me.RRBAnalyzePrint.Name = "RRBAnalyzePrint"
        Me.RRBAnalyzePrint.Text = "Print"
        Me.RRBPreview.Name = "RRBPreview"
        Me.RRBPreview.Text = "Preview"
        Me.RRBPageSetup.Name = "RRBPageSetup"
        Me.RRBPageSetup.Text = "Page Setup"
        Me.RadMenuItem1x1.Name = "RadMenuItem1x1"
        Me.RadMenuItem1x1.Text = "1x1"
        Me.RadMenuItem1x2.Name = "RadMenuItem1x2"
        Me.RadMenuItem1x2.Text = "1x2"
        Me.RadMenuItem2x2.Name = "RadMenuItem2x2"
        Me.RadMenuItem2x2.Text = "2x2"
        Me.RadMenuItem2x3.Name = "RadMenuItem2x3"
        Me.RadMenuItem2x3.Text = "2x3"
        Me.RadMenuItem2x4.Name = "RadMenuItem2x4"
        Me.RadMenuItem2x4.Text = "2x4"
        Me.RadMenuItem3x3.Name = "RadMenuItem3x3"
        Me.RadMenuItem3x3.Text = "3x3"
        Me.RadMenuItem3x4.Name = "RadMenuItem3x4"
        Me.RadMenuItem3x4.Text = "3x4"
        Me.RadMenuItem3x5.Name = "RadMenuItem3x5"
        Me.RadMenuItem3x5.Text = "3x5"
        Me.RRBRecordsPerPage.Name = "RRBRecordsPerPage"
        Me.RRBRecordsPerPage.Text = "Records per Page"
        Me.RRBRecordsPerPage.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadMenuItem1x1, Me.RadMenuItem1x2, Me.RadMenuItem2x2, Me.RadMenuItem2x3, Me.RadMenuItem2x4, Me.RadMenuItem3x3, Me.RadMenuItem3x4, Me.RadMenuItem3x5})
        Me.RadMenuItemBMP.Name = "RadMenuItemBMP"
        Me.RadMenuItemBMP.Text = "BMP"
        Me.RadMenuItemEMF.Name = "RadMenuItemEMF"
        Me.RadMenuItemEMF.Text = "EMF"
        Me.RadMenuItemEXIF.Name = "RadMenuItemEXIF"
        Me.RadMenuItemEXIF.Text = "EXIF"
        Me.RadMenuItemGIF.Name = "RadMenuItemGIF"
        Me.RadMenuItemGIF.Text = "GIF"
        Me.RadMenuItemJPEG.Name = "RadMenuItemJPEG"
        Me.RadMenuItemJPEG.Text = "JPEG"
        Me.RadMenuItemPNG.Name = "RadMenuItemPNG"
        Me.RadMenuItemPNG.Text = "PNG"
        Me.RadMenuItemTIFF.Name = "RadMenuItemTIFF"
        Me.RadMenuItemTIFF.Text = "TIFF"
        Me.RadMenuItemWMF.Name = "RadMenuItemWMF"
        Me.RadMenuItemWMF.Text = "WMF"
        Me.RRBSaveImages.Name = "RRBSaveImages"
        Me.RRBSaveImages.Text = "Save Image"
        Me.RRBSaveImages.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadMenuItemBMP, Me.RadMenuItemEMF, Me.RadMenuItemEXIF, Me.RadMenuItemGIF, Me.RadMenuItemJPEG, Me.RadMenuItemPNG, Me.RadMenuItemTIFF, Me.RadMenuItemWMF})
        Me.RadMenuItemHeading.Name = "RadMenuItemHeading"
        Me.RadMenuItemHeading.Text = "Heading"
        Me.RadMenuItemSetupData.Name = "RadMenuItemSetupData"
        Me.RadMenuItemSetupData.Text = "Setup Data"
        Me.RadMenuItemGraph.Name = "RadMenuItemGraph"
        Me.RadMenuItemGraph.Text = "Graph"
        Me.RRBFonts.Name = "RRBFonts"
        Me.RRBFonts.Text = "Fonts"
        Me.RRBFonts.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadMenuItemHeading, Me.RadMenuItemSetupData, Me.RadMenuItemGraph})
        Me.RadRibbonBarButtonGroup24.Name = "RadRibbonBarButtonGroup24"
        Me.RadRibbonBarButtonGroup24.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup24.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBAnalyzePrint, Me.RRBPreview, Me.RRBPageSetup, Me.RRBRecordsPerPage, Me.RRBSaveImages, Me.RRBFonts})
        Me.RadRibbonBarChunk25.Name = "RadRibbonBarChunk25"
        Me.RadRibbonBarChunk25.Text = "Print"
        Me.RadRibbonBarChunk25.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup24})
        Me.RadMenuItemStandard.Name = "RadMenuItemStandard"
        Me.RadMenuItemStandard.Text = "Standard"
        Me.RadMenuItemFFT.Name = "RadMenuItemFFT"
        Me.RadMenuItemFFT.Text = "FFT"
        Me.RadMenuItemCurves.Name = "RadMenuItemCurves"
        Me.RadMenuItemCurves.Text = "Curves"
        Me.RadMenuSeparatorItem4.Name = "RadMenuSeparatorItem4"
        Me.RadMenuItemFilter.Name = "RadMenuItemFilter"
        Me.RadMenuItemFilter.Text = "Filter"
        Me.RadMenuItemCompare.Name = "RadMenuItemCompare"
        Me.RadMenuItemCompare.Text = "Compare"
        Me.RadMenuItemAnimate.Name = "RadMenuItemAnimate"
        Me.RadMenuItemAnimate.Text = "Animate"
        Me.RRBBasicAnalyses.Name = "RRBBasicAnalyses"
        Me.RRBBasicAnalyses.Text = "Basic Analyses"
        Me.RRBBasicAnalyses.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadMenuItemStandard, Me.RadMenuItemFFT, Me.RadMenuItemCurves, Me.RadMenuSeparatorItem4, Me.RadMenuItemFilter, Me.RadMenuItemCompare, Me.RadMenuItemAnimate})
        Me.RadMenuItemDisplacement.Name = "RadMenuItemDisplacement"
        Me.RadMenuItemDisplacement.Text = "Displacement"
        Me.RadMenuItemAcceleration.Name = "RadMenuItemAcceleration"
        Me.RadMenuItemAcceleration.Text = "Acceleration"
        Me.RadMenuSeparatorItem5.Name = "RadMenuSeparatorItem5"
        Me.RadMenuItemResponseSpectra.Name = "RadMenuItemResponseSpectra"
        Me.RadMenuItemResponseSpectra.Text = "Response Spectra"
        Me.RadMenuItemResponseWaveform.Name = "RadMenuItemResponseWaveform"
        Me.RadMenuItemResponseWaveform.Text = "Response Waveform"
        Me.RadMenuSeparatorItem6.Name = "RadMenuSeparatorItem6"
        Me.RadMenuItemPonderation.Name = "RadMenuItemPonderation"
        Me.RadMenuItemPonderation.Text = "Ponderation"
        Me.RRBSpecialAnalyses.Name = "RRBSpecialAnalyses"
        Me.RRBSpecialAnalyses.Text = "Special Analyses"
        Me.RRBSpecialAnalyses.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadMenuItemDisplacement, Me.RadMenuItemAcceleration, Me.RadMenuSeparatorItem5, Me.RadMenuItemResponseSpectra, Me.RadMenuItemResponseWaveform, Me.RadMenuSeparatorItem6, Me.RadMenuItemPonderation})
        Me.RadRibbonBarButtonGroup25.Name = "RadRibbonBarButtonGroup25"
        Me.RadRibbonBarButtonGroup25.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup25.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBBasicAnalyses, Me.RRBSpecialAnalyses})
        Me.RadRibbonBarChunk26.Name = "RadRibbonBarChunk26"
        Me.RadRibbonBarChunk26.Text = "Analyses"
        Me.RadRibbonBarChunk26.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup25})
        Me.RRBBarColors.Name = "RRBBarColors"
        Me.RRBBarColors.Text = "Colors"
        Me.RRBBarSeismic.Name = "RRBBarSeismic"
        Me.RRBBarSeismic.Text = "Seismic"
        Me.RRBBarAcoustic.Name = "RRBBarAcoustic"
        Me.RRBBarAcoustic.Text = "Acoustic"
        Me.RRBBarVS.Name = "RRBBarVS"
        Me.RRBBarVS.Text = "Vector Sum"
        Me.RadRibbonBarButtonGroup26.Name = "RadRibbonBarButtonGroup26"
        Me.RadRibbonBarButtonGroup26.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup26.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBBarSeismic, Me.RRBBarAcoustic, Me.RRBBarVS})
        Me.RRBBarParameters.Name = "RRBBarParameters"
        Me.RRBBarParameters.Text = "Parameters"
        Me.RRBBarList.Name = "RRBBarList"
        Me.RRBBarList.Text = "Peak List"
        Me.RadRibbonBarButtonGroup29.Name = "RadRibbonBarButtonGroup29"
        Me.RadRibbonBarButtonGroup29.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup29.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBBarParameters, Me.RRBBarList})
        Me.RadRibbonBarChunk27.Name = "RadRibbonBarChunk27"
        Me.RadRibbonBarChunk27.Text = "Bar Graph"
        Me.RadRibbonBarChunk27.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBBarColors, Me.RadRibbonBarButtonGroup26, Me.RadRibbonBarButtonGroup29})
        Me.RadRibbonBarCommandTabAnalyze.Name = "RadRibbonBarCommandTabAnalyze"
        Me.RadRibbonBarCommandTabAnalyze.Text = "Analyze"
        Me.RadRibbonBarCommandTabAnalyze.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarChunk24, Me.RadRibbonBarChunk25, Me.RadRibbonBarChunk26, Me.RadRibbonBarChunk27})
        '
        'RadRibbonBarCommandTabABW
        '
        Me.RRBSelectSignatures.Name = "RRBSelectSignatures"
        Me.RRBSelectSignatures.Text = "Select Signatures"
        Me.RadRibbonBarChunk28.Name = "RadRibbonBarChunk28"
        Me.RadRibbonBarChunk28.Text = "Signatures"
        Me.RadRibbonBarChunk28.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBSelectSignatures})
        Me.RRBEvaluateDelays.Name = "RRBEvaluateDelays"
        Me.RRBEvaluateDelays.Text = "Evaluate Delays"
        Me.RRBDynamicSimulation.Name = "RRBDynamicSimulation"
        Me.RRBDynamicSimulation.Text = "Dynamic Simulation"
        Me.RadRibbonBarButtonGroup27.Name = "RadRibbonBarButtonGroup27"
        Me.RadRibbonBarButtonGroup27.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup27.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBEvaluateDelays, Me.RRBDynamicSimulation})
        Me.RadRibbonBarChunk29.Name = "RadRibbonBarChunk29"
        Me.RadRibbonBarChunk29.Text = "Simulation"
        Me.RadRibbonBarChunk29.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup27})
        Me.RRBImportABWFile.Name = "RRBImportABWFile"
        Me.RRBImportABWFile.Text = "Import ABW File"
        Me.RRBImportTiming.Name = "RRBImportTiming"
        Me.RRBImportTiming.Text = "Import Timing"
        Me.RRBABWAdvanced.Name = "RRBABWAdvanced"
        Me.RRBABWAdvanced.Text = "Advanced"
        Me.RadRibbonBarButtonGroup28.Name = "RadRibbonBarButtonGroup28"
        Me.RadRibbonBarButtonGroup28.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RadRibbonBarButtonGroup28.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RRBImportABWFile, Me.RRBImportTiming, Me.RRBABWAdvanced})
        Me.RadRibbonBarChunk30.Name = "RadRibbonBarChunk30"
        Me.RadRibbonBarChunk30.Text = "Import"
        Me.RadRibbonBarChunk30.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarButtonGroup28})
        Me.RadRibbonBarCommandTabABW.Name = "RadRibbonBarCommandTabABW"
        Me.RadRibbonBarCommandTabABW.Text = "Alpha-Blast"
        Me.RadRibbonBarCommandTabABW.Items.AddRange(New Telerik.WinControls.RadElement() {Me.RadRibbonBarChunk28, Me.RadRibbonBarChunk29, Me.RadRibbonBarChunk30})
        '
        'Application menu
        '
        Me.RadMenuItemComSetup.Name = "RadMenuItemComSetup"
        Me.RadMenuItemComSetup.Text = "Communication Setup"
        Me.RadMenuItemConnect.Name = "RadMenuItemConnect"
        Me.RadMenuItemConnect.Text = "Connect"
        Me.RadMenuItemCall.Name = "RadMenuItemCall"
        Me.RadMenuItemCall.Text = "Call"
        Me.RadMenuItemAdvanced.Name = "RadMenuItemAdvanced"
        Me.RadMenuItemAdvanced.Text = "Advanced Terminal"
        Me.RadMenuItemUpload.Name = "RadMenuItemUpload"
        Me.RadMenuItemUpload.Text = "Upload Setup"
        Me.RadMenuSeparatorItem7.Name = "RadMenuSeparatorItem7"
        Me.RadMenuItemReview.Name = "RadMenuItemReview"
        Me.RadMenuItemReview.Text = "Review Records"
        Me.RadMenuItemFind.Name = "RadMenuItemFind"
        Me.RadMenuItemFind.Text = "Find Records"
        Me.RadMenuSeparatorItem8.Name = "RadMenuSeparatorItem8"
        Me.RadMenuItemPreferences.Name = "RadMenuItemPreferences"
        Me.RadMenuItemPreferences.Text = "Preferences"
        Me.RadMenuSeparatorItem9.Name = "RadMenuSeparatorItem9"
        Me.RadMenuItemAbout.Name = "RadMenuItemAbout"
        Me.RadMenuItemAbout.Text = "About"
        Me.RadMenuItemClose.Name = "RadMenuItemClose"
        Me.RadMenuItemClose.Text = "Close"
        '
        'RadRibbonBar1
        '
        Me.RadRibbonBar1.Name = "RadRibbonBar1"
        Me.RadRibbonBar1.Text = "Seismograph Data Analysis"
        Me.RadRibbonBar1.CommandTabs.AddRange(New Telerik.WinControls.UI.RibbonTab() {Me.RadRibbonBarCommandTabCommunication, Me.RadRibbonBarCommandTabProcessing, Me.RadRibbonBarCommandTabPreferences, Me.RadRibbonBarCommandTabReview, Me.RadRibbonBarCommandTabSimple, Me.RadRibbonBarCommandTabAdvanced, Me.RadRibbonBarCommandTabAnalyze, Me.RadRibbonBarCommandTabABW})
        Me.RadRibbonBar1.StartMenuItems.AddRange(New Telerik.WinControls.RadElement() {Me.RadMenuItemComSetup, Me.RadMenuItemConnect, Me.RadMenuItemCall, Me.RadMenuItemAdvanced, Me.RadMenuItemUpload, Me.RadMenuSeparatorItem7, Me.RadMenuItemReview, Me.RadMenuItemFind, Me.RadMenuSeparatorItem8, Me.RadMenuItemPreferences, Me.RadMenuSeparatorItem9, Me.RadMenuItemAbout, Me.RadMenuItemClose})
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = ""
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.RadRibbonBar1)
        Me.IsMdiContainer = True
        Me.Name = "MainForm"
        Me.Text = "Seismograph Data Analysis"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents RRBSaveTerminal As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBPrintTerminal As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk22 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup18 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBAdvancedUploadSetup As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBUploadSN As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBModemString As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBSensorGain As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents RadMenuItemX1 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItemX2 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItemX4 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItemX8 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadRibbonBarButtonGroup19 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBClearMemory As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBClearLog As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBViewCapture As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBClearCapture As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBReviewSummary As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunkAutoReport As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup20 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBAutoReporting As Telerik.WinControls.UI.RadDropDownButtonElement
    Friend WithEvents RadMenuItemSetupDialUp As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem1 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents RadMenuItemActivateDialUp As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItemActivateDirect As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem2 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents RadMenuItemDeactivateReporting As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuSeparatorItem3 As Telerik.WinControls.UI.RadMenuSeparatorItem
    Friend WithEvents RadMenuItemIncrementCounter As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadMenuItemResetCounter As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents RadRibbonBarChunk24 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup21 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBRefresh As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBReset As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBSetColors As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarButtonGroup22 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBAcoustic As Telerik.WinControls.UI.RadCheckBoxElement
    Friend WithEvents RRBRadial As Telerik.WinControls.UI.RadCheckBoxElement
    Friend WithEvents RRBVertical As Telerik.WinControls.UI.RadCheckBoxElement
    Friend WithEvents RadRibbonBarButtonGroup23 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBTransverse As Telerik.WinControls.UI.RadCheckBoxElement
    Friend WithEvents RRBVectorSum As Telerik.WinControls.UI.RadCheckBoxElement
    Friend WithEvents RRBApply As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk25 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup24 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
End Class
