''' <summary>
''' When loaded, sets itself as a top-level window rather than one hosted inside another control.
''' </summary>
Public Class LocatorData

    Private Sub LocatorData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopLevel = True
    End Sub

End Class
