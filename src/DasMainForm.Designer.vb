Partial Class DasMainForm
    Inherits Telerik.WinControls.UI.RadForm

    Friend WithEvents RadFormComponent1 As Telerik.WinControls.Themes.Office2007BlackTheme
End Class
