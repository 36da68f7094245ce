'''<summary>
'''Typed DataSets of the blast simulation results that ShowSimulations fills with LoadDataRow and
'''shows through ValuesBindingSource / GraphsBindingSource (DataMember "Values", filtered by Signature).
'''ABWValues: the keys and delays, the peak, the three amplitudes, VS, Hz and HL of each component,
'''VSHz and VSHL. ABWGraphs: the same with a waveform image after each amplitude and a frequency
'''image after each HL.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true)>  _
Partial Public Class ABWValues
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New
        Me.DataSetName = "ABWValues"
        Me.Tables.Add(ABWTable(False))
    End Sub

    ''' Columns in the order ShowSimulations loads them, named as its filter rows name them (ResetFilter);
    ''' images only in the graphs table.
    Friend Shared Function ABWTable(ByVal WithImages As Boolean) As Global.System.Data.DataTable
        Dim Table As New Global.System.Data.DataTable("Values")
        With Table.Columns
            .Add("Signature", GetType(String))
            .Add("Hole", GetType(Integer))
            .Add("Row", GetType(Integer))
            .Add("Deck", GetType(Integer))
            .Add("Holes/Delay", GetType(Integer))
            .Add("Peak", GetType(Single))
            For Each Component As String In New String() {"R", "V", "T"}
                .Add(Component, GetType(Single))
                If WithImages Then .Add(Component & " Wave", GetType(Global.System.Drawing.Bitmap))
            Next
            .Add("VS", GetType(Single))
            For Each Component As String In New String() {"R", "V", "T"}
                .Add(Component & "Hz", GetType(Single))
                .Add(Component & "HL", GetType(Single))
                If WithImages Then .Add(Component & " FFT", GetType(Global.System.Drawing.Bitmap))
            Next
            .Add("VSHz", GetType(Single))
            .Add("VSHL", GetType(Single))
        End With
        Return Table
    End Function
End Class

<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true)>  _
Partial Public Class ABWGraphs
    Inherits Global.System.Data.DataSet

    Public Sub New()
        MyBase.New
        Me.DataSetName = "ABWGraphs"
        Me.Tables.Add(ABWValues.ABWTable(True))
    End Sub
End Class
