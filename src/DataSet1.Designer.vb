'''<summary>
'''Typed DataSet of the report headings file (My.Settings.HeadingsPath), written with GetXml and
'''read back with ReadXml. Table "Headings": Code (the short name, up to 25 characters), Heading
'''(the heading lines joined with CR LF, up to 300 characters) and SN (the serial number of the
'''seismograph whose downloaded records get this heading, read with Select("SN = " &amp; n)).
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DataSet1")>  _
Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet
    
    Private tableHeadings As Global.System.Data.DataTable
    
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
    Public ReadOnly Property Headings() As Global.System.Data.DataTable
        Get
            Return Me.tableHeadings
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DataSet1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DataSet1.xsd"
        Me.EnforceConstraints = true
        Me.tableHeadings = New Global.System.Data.DataTable("Headings")
        With Me.tableHeadings.Columns
            .Add("Code", GetType(String)).MaxLength = 25
            .Add("Heading", GetType(String)).MaxLength = 300
            .Add("SN", GetType(Integer))
        End With
        MyBase.Tables.Add(Me.tableHeadings)
    End Sub
End Class
