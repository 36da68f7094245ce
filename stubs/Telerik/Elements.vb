' Replacement for the Telerik WinControls ribbon items: buttons, check boxes, drop-down buttons and menu items,
' each shown as a WinForms Button, CheckBox or ToolStripMenuItem.

Namespace Telerik.WinControls.UI

    Public Class RadButtonElement
        Inherits RadElement

        Friend Shared Function NewButton() As Button
            Dim b As New Button With {.AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .FlatStyle = FlatStyle.Flat, .Margin = New Padding(1)}
            b.FlatAppearance.BorderSize = 0
            b.FlatAppearance.MouseOverBackColor = SystemColors.GradientInactiveCaption
            Return b
        End Function

        Friend Overrides Function CreateView() As Control
            Dim b As Button = NewButton()
            AddHandler b.Click, AddressOf RaiseClick
            Return b
        End Function
    End Class

    Public Class ActionButtonElement
        Inherits RadButtonElement
    End Class

    ''' <summary>
    ''' This class carries no data here, unlike Telerik's StateChangedEventArgs, which also gives
    ''' the new ToggleState. A ToggleStateChanged handler must therefore read IsChecked on the
    ''' sender instead.
    ''' </summary>
    Public Class StateChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class RadCheckBoxElement
        Inherits RadElement
        Private _checked As Boolean

        Public Event ToggleStateChanged(sender As Object, args As StateChangedEventArgs)

        ' A change (by click or in code) raises ToggleStateChanged.
        Public Property IsChecked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                If value = _checked Then Exit Property
                _checked = value
                If ctl IsNot Nothing Then CType(ctl, CheckBox).Checked = value
                RaiseEvent ToggleStateChanged(Me, New StateChangedEventArgs)
            End Set
        End Property

        Friend Overrides Function CreateView() As Control
            Dim c As New CheckBox With {.AutoSize = True, .Checked = _checked, .Margin = New Padding(3, 2, 3, 2)}
            AddHandler c.CheckedChanged, Sub() IsChecked = c.Checked
            Return c
        End Function
    End Class

    ' A button that opens a menu of its Items.
    Public Class RadDropDownButtonElement
        Inherits RadElement
        Public ReadOnly Property Items As New RadItemCollection

        Friend Overrides Function CreateView() As Control
            Dim b As Button = RadButtonElement.NewButton()
            Dim menu As New ContextMenuStrip
            For Each e As RadElement In Items
                menu.Items.Add(e.ViewItem)
            Next
            Items.Added = Sub(e) menu.Items.Add(e.ViewItem)
            AddHandler b.Click, Sub(s, e)
                                    RaiseClick(s, e)
                                    menu.Show(b, New Point(0, b.Height))
                                End Sub
            Return b
        End Function

        Friend Overrides Sub Apply()
            MyBase.Apply()
            If ctl IsNot Nothing Then ctl.Text = Text & " " & ChrW(&H25BE)
        End Sub
    End Class

    Public Class RadMenuItem
        Inherits RadElement
        Private _checked As Boolean

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        ' Shown as a check mark.
        Public Property IsChecked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                _checked = value
                Apply()
            End Set
        End Property

        Friend Overrides Function CreateItem() As ToolStripItem
            Dim m As New ToolStripMenuItem
            AddHandler m.Click, AddressOf RaiseClick
            Return m
        End Function

        Friend Overrides Sub Apply()
            MyBase.Apply()
            If itm IsNot Nothing Then CType(itm, ToolStripMenuItem).Checked = _checked
        End Sub
    End Class

    Public Class RadMenuSeparatorItem
        Inherits RadElement

        Friend Overrides Function CreateItem() As ToolStripItem
            Return New ToolStripSeparator
        End Function
    End Class

End Namespace
