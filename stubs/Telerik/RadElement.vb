' Replacement for the Telerik WinControls library (base element, visibility, theme, imported namespaces).
' Each element keeps its state and shows it on a plain WinForms control or menu item, created when first needed.

Namespace Telerik.WinControls

    Public Enum ElementVisibility
        Visible
        Hidden
        Collapsed
    End Enum

    Public Class RadElement
        Private _text As String = ""
        Private _enabled As Boolean = True
        Private _visibility As ElementVisibility = ElementVisibility.Visible
        Private _image As Image
        Protected ctl As Control
        Protected itm As ToolStripItem

        Public Property Name As String = ""
        Public Property Tag As Object

        Public Event Click(sender As Object, e As EventArgs)

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                Apply()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Apply()
            End Set
        End Property

        Public Property Visibility As ElementVisibility
            Get
                Return _visibility
            End Get
            Set(value As ElementVisibility)
                _visibility = value
                Apply()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Apply()
            End Set
        End Property

        ' The control showing this element on a ribbon (buttons, check boxes, groups, tab pages).
        Friend ReadOnly Property ViewControl As Control
            Get
                If ctl Is Nothing Then
                    ctl = CreateView()
                    Apply()
                End If
                Return ctl
            End Get
        End Property

        ' The item showing this element in a menu or tab strip.
        Friend ReadOnly Property ViewItem As ToolStripItem
            Get
                If itm Is Nothing Then
                    itm = CreateItem()
                    Apply()
                End If
                Return itm
            End Get
        End Property

        Friend Overridable Function CreateView() As Control
            Return Nothing
        End Function

        Friend Overridable Function CreateItem() As ToolStripItem
            Return Nothing
        End Function

        Friend Sub RaiseClick(sender As Object, e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        ' Clicks the element from code, as a user's click does.
        Public Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        ' Shows the element's state on its control / item (if they exist yet).
        Friend Overridable Sub Apply()
            Dim shown As Boolean = _visibility = ElementVisibility.Visible
            If ctl IsNot Nothing Then
                ctl.Visible = shown
                ctl.Enabled = _enabled
                If TypeOf ctl Is ButtonBase Then
                    ctl.Text = _text
                    CType(ctl, ButtonBase).Image = _image
                    CType(ctl, ButtonBase).TextImageRelation = If(_image Is Nothing, TextImageRelation.Overlay, TextImageRelation.ImageAboveText)
                End If
            End If
            If itm IsNot Nothing Then
                itm.Visible = shown
                itm.Enabled = _enabled
                itm.Text = _text
                itm.Image = _image
            End If
        End Sub

        ' Puts the controls of the items on host, now and whenever an item is added later.
        Friend Shared Sub Attach(host As Control, items As Telerik.WinControls.UI.RadItemCollection)
            For Each e As RadElement In items
                host.Controls.Add(e.ViewControl)
            Next
            items.Added = Sub(e) host.Controls.Add(e.ViewControl)
        End Sub
    End Class

End Namespace

Namespace Telerik.WinControls.Themes
    ' Theme component: has no effect here.
    Public Class Office2007BlackTheme
        Inherits System.ComponentModel.Component
    End Class
End Namespace

' Namespaces that some files only import.
Namespace Telerik.WinControls.UI.Docking
    Friend Module DockingNamespace
    End Module
End Namespace
Namespace Telerik.WinControls.UI.Export
    Friend Module UIExportNamespace
    End Module
End Namespace
Namespace Telerik.WinControls.Styles
    Friend Module StylesNamespace
    End Module
End Namespace
Namespace Telerik.WinControls.Primitives
    Friend Module PrimitivesNamespace
    End Module
End Namespace
Namespace Telerik.WinControls.Export
    Friend Module ExportNamespace
    End Module
End Namespace
Namespace Telerik.WinControls.Enumerations
    Friend Module EnumerationsNamespace
    End Module
End Namespace
Namespace Telerik.WinControls.Data
    Friend Module DataNamespace
    End Module
End Namespace
Namespace Telerik.WinChart
    Friend Module WinChartNamespace
    End Module
End Namespace
