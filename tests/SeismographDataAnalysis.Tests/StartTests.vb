' M1: the program's own start form, as MyApplication.OnCreateMainForm creates it.
Public Class StartTests

    <Fact>
    Public Sub StartShowsMainFormWithTheCommunicationTabSelected()
        Dim main = Global.Seismograph_Data_Analysis.My.MyProject.Forms.MainForm
        main.Show()
        Application.DoEvents()
        Assert.True(main.IsMdiContainer)
        Dim tabs = main.RadRibbonBar1.RibbonBarElement.TabStripElement
        Assert.Same(main.RadRibbonBarCommandTabCommunication, tabs.SelectedTab)
        Assert.Equal(Telerik.WinControls.ElementVisibility.Collapsed, main.RadRibbonBarCommandTabReview.Visibility)
    End Sub

End Class
