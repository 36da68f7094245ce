'''<summary>
'''Typed DataSet of the special seismograph gains file (Gains.XML), written with GetXml and read
'''back with ReadXml. Table "GainsTable": SerialNumber (four digits, zero padded, as the records
'''give it, e.g. "0123") and Gain (the transducer gain that replaces the header multiplier).
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlRootAttribute("Gains")>  _
Partial Public Class Gains
    Inherits Global.System.Data.DataSet
    
    Private tableGainsTable As Global.System.Data.DataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property GainsTable() As Global.System.Data.DataTable
        Get
            Return Me.tableGainsTable
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "Gains"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/Gains.xsd"
        Me.EnforceConstraints = true
        Me.tableGainsTable = New Global.System.Data.DataTable("GainsTable")
        With Me.tableGainsTable.Columns
            .Add("SerialNumber", GetType(String))
            .Add("Gain", GetType(Double))
        End With
        MyBase.Tables.Add(Me.tableGainsTable)
    End Sub
End Class
