' Holds the keyboard handling and field declarations for a Windows Forms analysis window. The
' window has text-box/apply-button groups for displacement, acceleration, PVRS, response waveform
' and ponderation settings, a bar graph tab, a record data box and a print document. Arrow keys
' move a shared locator position between Window_Left and Window_Right and redraw it. The redraw
' routine depends on the loaded file's extension, and a velocity or displacement view may be
' redrawn depending on Process_Type. Closing the form resets Process_Type so that no mode stays
' selected.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Math
Imports Super2d3dGraphLibrary

Partial Public Class Analyze_New
    Inherits System.Windows.Forms.Form

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    ''' <summary>
    ''' Each setting pairs a value text box, and sometimes a scale or damping box, with an Apply
    ''' button and a caption label; WithEvents lets handlers bind to them through Handles clauses.
    ''' </summary>
    Friend WithEvents LabelProperties2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDisplacementScale As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ButtonDisplacementApply As System.Windows.Forms.Button
    Friend WithEvents LabelDisplacementText As System.Windows.Forms.Label
    Friend WithEvents TextBoxDisplacement As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAcceleration As System.Windows.Forms.TextBox
    Friend WithEvents ButtonAccelerationApply As System.Windows.Forms.Button
    Friend WithEvents LabelAccelerationText As System.Windows.Forms.Label
    Friend WithEvents TextBoxAccelerationScale As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPVRSDamping As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents ButtonPVRSApply As System.Windows.Forms.Button
    Friend WithEvents LabelPVRSText As System.Windows.Forms.Label
    Friend WithEvents TextBoxResponseWaveformHz As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents LabelResponseWaveformText As System.Windows.Forms.Label
    Friend WithEvents ButtonResponseWaveformApply As System.Windows.Forms.Button
    Friend WithEvents TextBoxResponseWaveformDamping As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TextBoxResponseWaveform As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxResponseWaveformScale As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPonderation As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPonderationApply As System.Windows.Forms.Button
    Friend WithEvents LabelPonderationText As System.Windows.Forms.Label
    Friend WithEvents TextBoxPonderationScale As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents LabelWhatisDifferent As System.Windows.Forms.Label
    Friend WithEvents TabPageBarGraph As System.Windows.Forms.TabPage
    Friend WithEvents ButtonModifyBar As System.Windows.Forms.Button
    Friend WithEvents ButtonListBar As System.Windows.Forms.Button
    Friend WithEvents GroupBoxRecordData As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxRecordData As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button

    ''' <summary>
    ''' Sets Process_Type to 0, which matches neither 200 nor 203 checked in KeyDown, so no velocity
    ''' or displacement redraw stays selected after the form closes.
    ''' </summary>
    Private Sub Analyze_New_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Process_Type = 0
    End Sub
    ''' <summary>
    ''' Right/Up move the locator forward and Left/Down move it back, by 10 with Shift, 100 with
    ''' Control, or 1 otherwise, then the locator and the active view are redrawn.
    ''' </summary>
    Private Sub Analyze_New_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Then
            ' Shift is tested before Control, so Shift+Control moves by 10, not 100.
            If e.Shift = True Then
                ' The step is taken only if it fits whole; for example, with locator at
                ' Window_Right - 5, Shift does nothing while a plain arrow still moves one step.
                If locator < Window_Right - 10 Then locator += 10
                ' LCase makes the extension check case-insensitive, so ".BAR" and ".Mbr" files
                ' also use the bar locator drawing.
                If Not LCase(finf.Extension) = ".bar" And Not LCase(finf.Extension) = ".mbr" Then
                    DrawLocator()
                Else
                    DrawBarLocator()
                End If
            ElseIf e.Control = True Then
                If locator < Window_Right - 100 Then locator += 100
                If Not LCase(finf.Extension) = ".bar" And Not LCase(finf.Extension) = ".mbr" Then
                    DrawLocator()
                Else
                    DrawBarLocator()
                End If
            Else
                If locator < Window_Right Then locator += 1
                If Not LCase(finf.Extension) = ".bar" And Not LCase(finf.Extension) = ".mbr" Then
                    DrawLocator()
                Else
                    DrawBarLocator()
                End If
            End If
            ' Pumps pending window messages so the redrawn locator shows before the next key
            ' repeat is handled.
            My.Application.DoEvents()
        ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Down Then
            If e.Shift = True Then
                If locator > Window_Left + 10 Then locator -= 10
                If Not LCase(finf.Extension) = ".bar" And Not LCase(finf.Extension) = ".mbr" Then
                    DrawLocator()
                Else
                    DrawBarLocator()
                End If
            ElseIf e.Control = True Then
                ' The same whole-step rule applies: locator must be more than 100 above
                ' Window_Left to move back.
                If locator > Window_Left + 100 Then locator -= 100
                If Not LCase(finf.Extension) = ".bar" And Not LCase(finf.Extension) = ".mbr" Then
                    DrawLocator()
                Else
                    DrawBarLocator()
                End If
            Else
                If locator > Window_Left Then locator -= 1
                If Not LCase(finf.Extension) = ".bar" And Not LCase(finf.Extension) = ".mbr" Then
                    DrawLocator()
                Else
                    DrawBarLocator()
                End If
            End If
            My.Application.DoEvents()
        End If
        ' Marks the key as handled so the arrow keys are not also passed on for other processing,
        ' such as focus navigation.
        e.Handled = True
        ' Process_Type 200 redraws velocity and 203 redraws displacement at the new locator; any
        ' other value, including 0 after close, redraws neither.
        If Process_Type = 200 Then
            DrawVelocity()
        ElseIf Process_Type = 203 Then
            DrawDisplacement()
        End If
        My.Application.DoEvents()
    End Sub

#Region "Print File"
    ''' <summary>
    ''' Declared WithEvents so print events of this PrintDocument can be handled through Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents docToPrint As PrintDocument
#End Region

End Class
