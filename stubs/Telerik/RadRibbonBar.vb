' Replacement for the Telerik WinControls ribbon: RadRibbonBar (a tab strip with an application menu
' button above one page per tab), its tabs, groups and button groups, built on WinForms.

Namespace Telerik.WinControls.UI

    ' Items of a tab, group, drop-down or ribbon; tells its owner (Added) of each new item.
    Public Class RadItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RadElement)
        Friend Added As Action(Of RadElement)

        Public Sub AddRange(ParamArray items As RadElement())
            For Each e As RadElement In items
                Add(e)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As RadElement
            Get
                For Each e As RadElement In Me
                    If e.Name = name Then Return e
                Next
                Return Nothing
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As RadElement)
            MyBase.InsertItem(index, item)
            If Added IsNot Nothing Then Added(item)
        End Sub
    End Class

    Public Class RadRibbonBar
        Inherits Control
        Private ReadOnly strip As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top}
        Private ReadOnly appButton As New ToolStripDropDownButton("File") With {.ShowDropDownArrow = False}
        Private ReadOnly title As New ToolStripLabel With {.Alignment = ToolStripItemAlignment.Right}
        Private ReadOnly body As New Panel With {.Dock = DockStyle.Fill}
        Friend Selected As RibbonTab

        Public ReadOnly Property CommandTabs As New RadItemCollection
        Public ReadOnly Property StartMenuItems As New RadItemCollection
        Public ReadOnly Property RibbonBarElement As RadRibbonBarElement

        Public Sub New()
            Dock = DockStyle.Top
            strip.Items.Add(appButton)
            strip.Items.Add(title)
            Controls.Add(body)
            Controls.Add(strip)
            RibbonBarElement = New RadRibbonBarElement(Me)
            CommandTabs.Added = AddressOf AddTab
            StartMenuItems.Added = Sub(e) appButton.DropDownItems.Add(e.ViewItem)
            FitHeight()
        End Sub

        Private Sub AddTab(e As RadElement)
            Dim t As RibbonTab = CType(e, RibbonTab)
            strip.Items.Add(t.ViewItem)
            t.ViewControl.Visible = False
            body.Controls.Add(t.ViewControl)
            AddHandler t.ViewControl.SizeChanged, Sub() FitHeight()
            t.Ribbon = Me
            t.Apply()
            FitHeight()
        End Sub

        Friend Sub SelectTab(t As RibbonTab)
            Selected = t
            For Each x As RibbonTab In CommandTabs
                CType(x.ViewItem, ToolStripButton).Checked = x Is t
                x.ViewControl.Visible = x Is t
            Next
            FitHeight()
        End Sub

        ' A tab was shown or collapsed: keep a shown tab selected.
        Friend Sub TabChanged(t As RibbonTab)
            If t.Visibility <> ElementVisibility.Visible AndAlso t Is Selected Then
                SelectTab(Nothing)
                For Each x As RibbonTab In CommandTabs
                    If x.Visibility = ElementVisibility.Visible Then SelectTab(x) : Exit For
                Next
            ElseIf t.Visibility = ElementVisibility.Visible AndAlso Selected Is Nothing Then
                SelectTab(t)
            End If
        End Sub

        ' Height = tab strip + the tallest tab page.
        Private Sub FitHeight()
            Dim h As Integer = 60
            For Each t As RibbonTab In CommandTabs
                h = Math.Max(h, t.ViewControl.GetPreferredSize(Size.Empty).Height)
            Next
            Height = strip.GetPreferredSize(Size.Empty).Height + h + 2
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            FitHeight()
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            title.Text = Text
        End Sub
    End Class

    Public Class RadRibbonBarElement
        Public ReadOnly Property TabStripElement As RadTabStripElement

        Friend Sub New(bar As RadRibbonBar)
            TabStripElement = New RadTabStripElement(bar)
        End Sub
    End Class

    Public Class RadTabStripElement
        Private ReadOnly bar As RadRibbonBar

        Friend Sub New(bar As RadRibbonBar)
            Me.bar = bar
        End Sub

        Public ReadOnly Property Items As RadItemCollection
            Get
                Return bar.CommandTabs
            End Get
        End Property

        Public Property SelectedTab As RadElement
            Get
                Return bar.Selected
            End Get
            Set(value As RadElement)
                bar.SelectTab(CType(value, RibbonTab))
            End Set
        End Property
    End Class

    ' A tab: a header button in the ribbon's strip and a page of groups.
    Public Class RibbonTab
        Inherits RadElement
        Friend Ribbon As RadRibbonBar
        Public ReadOnly Property Items As New RadItemCollection

        Friend Overrides Function CreateView() As Control
            Dim page As New FlowLayoutPanel With {.WrapContents = False, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .Location = Point.Empty}
            Attach(page, Items)
            Return page
        End Function

        Friend Overrides Function CreateItem() As ToolStripItem
            Dim header As New ToolStripButton
            AddHandler header.Click, Sub() Ribbon.SelectTab(Me)
            Return header
        End Function

        Friend Overrides Sub Apply()
            If itm IsNot Nothing Then
                itm.Visible = Visibility = ElementVisibility.Visible
                itm.Enabled = Enabled
                itm.Text = Text
            End If
            If ctl IsNot Nothing Then ctl.Enabled = Enabled
            If Ribbon IsNot Nothing Then Ribbon.TabChanged(Me)
        End Sub
    End Class

    ' A group: its items in a row, its Text as a caption below them.
    Public Class RadRibbonBarGroup
        Inherits RadElement
        Private caption As Label
        Public ReadOnly Property Items As New RadItemCollection

        Friend Overrides Function CreateView() As Control
            Dim outer As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoSize = True,
                .AutoSizeMode = AutoSizeMode.GrowAndShrink, .Margin = New Padding(0, 2, 2, 0), .Padding = New Padding(2, 0, 4, 0)}
            Dim inner As New FlowLayoutPanel With {.WrapContents = False, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .Margin = Padding.Empty}
            inner.MinimumSize = New Size(0, 3 * (inner.Font.Height + 10)) ' room for three rows, so captions line up
            caption = New Label With {.AutoSize = True, .ForeColor = SystemColors.GrayText, .Anchor = AnchorStyles.None, .Margin = New Padding(0, 2, 0, 2)}
            outer.Controls.Add(inner)
            outer.Controls.Add(caption)
            AddHandler outer.Paint, Sub(s, e) e.Graphics.DrawLine(SystemPens.ControlDark, outer.Width - 1, 4, outer.Width - 1, outer.Height - 4)
            Attach(inner, Items)
            Return outer
        End Function

        Friend Overrides Sub Apply()
            MyBase.Apply()
            If caption IsNot Nothing Then caption.Text = Text
        End Sub
    End Class

    ' Items stacked vertically or side by side.
    Public Class RadRibbonBarButtonGroup
        Inherits RadElement
        Private _orientation As Orientation = Orientation.Horizontal
        Public ReadOnly Property Items As New RadItemCollection

        Public Property Orientation As Orientation
            Get
                Return _orientation
            End Get
            Set(value As Orientation)
                _orientation = value
                Apply()
            End Set
        End Property

        Friend Overrides Function CreateView() As Control
            Dim panel As New FlowLayoutPanel With {.WrapContents = False, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .Margin = Padding.Empty}
            Attach(panel, Items)
            Return panel
        End Function

        Friend Overrides Sub Apply()
            MyBase.Apply()
            If ctl IsNot Nothing Then CType(ctl, FlowLayoutPanel).FlowDirection = If(_orientation = Orientation.Vertical, FlowDirection.TopDown, FlowDirection.LeftToRight)
        End Sub
    End Class

    ''' <summary>
    ''' This class derives straight from Form and adds nothing, unlike Telerik's RadForm, which
    ''' draws its own themed title bar and borders. A form built on it looks like a plain WinForms
    ''' window.
    ''' </summary>
    Public Class RadForm
        Inherits Form
    End Class

End Namespace
