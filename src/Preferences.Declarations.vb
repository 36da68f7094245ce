' Sets up the Preferences form with its dataset fields, keeps three user settings unchanged while
' the designer builds the form, and on disposal frees mycomponents before the base form cleans up.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports Seismograph_Data_Analysis.Common
Imports Seismograph_Data_Analysis.DAOClass
Imports Telerik.WinControls


Partial Public Class Preferences
    Inherits Form

#Region "Declares"

    Dim dsHeadings As New Seismograph_Data_Analysis.DataSet1
    Dim dsCurves As New Seismograph_Data_Analysis.Curves
    Dim dsRemote As New Remote
    Dim dsGains As New Gains
    Dim dsAdvanced As New AdvancedDataSet
    ''' <summary>
    ''' VB arrays declare the upper index, so this holds 256 characters, indices 0 through 255.
    ''' </summary>
    Private CodeKeyArray(255) As Char

#End Region

    Public Sub New()
        ' The designer's checked boxes raise their handlers, which would overwrite these settings.
        Dim dtr As Boolean = My.Settings.EnableDTR, filter As Boolean = My.Settings.FilterABW, analysis As String = My.Settings.AnalysisForm
        InitializeComponent()
        My.Settings.EnableDTR = dtr
        My.Settings.FilterABW = filter
        My.Settings.AnalysisForm = analysis
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not on a finalizer call where
            ' disposing is False.
            If disposing AndAlso mycomponents IsNot Nothing Then
                mycomponents.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if mycomponents.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
