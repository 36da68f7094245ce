Imports Telerik.WinControls.UI
Imports Telerik.WinControls

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents RRBSummarize As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBExcel As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBStoreHeadings As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBSaveasText As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarButtonGroup8 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBMergeBargraph As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBCombineCurves As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunkProperties As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RRBProperties As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunkView As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup9 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBLoadGraphics As Telerik.WinControls.UI.RadCheckBoxElement
    Friend WithEvents RRBThumbnails As Telerik.WinControls.UI.RadCheckBoxElement
    Friend WithEvents RRBGraphicsWindow As Telerik.WinControls.UI.RadCheckBoxElement
    Friend WithEvents RadRibbonBarChunkManage As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup10 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBDelete As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBCopy As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBMove As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunkEmail As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup11 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBEmailCurrent As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBEmailSelected As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk18 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup12 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBDownloadAll As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBDownloadSelected As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk19 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup13 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBSimpleSelect As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBClearSelections As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk20 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RRBReviewRecord As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarChunk21 As Telerik.WinControls.UI.RadRibbonBarGroup
    Friend WithEvents RadRibbonBarButtonGroup14 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBAdvancedSetup As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBAdvancedContact As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarButtonGroup15 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBAdvancedRemote As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBHangUp As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarButtonGroup16 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
    Friend WithEvents RRBTimeLog As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBManualTrigger As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBResetSeismograph As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RRBUploadComments As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadRibbonBarButtonGroup17 As Telerik.WinControls.UI.RadRibbonBarButtonGroup
End Class
