Partial Public Class ReviewRecords
    ' ReviewRecords.vb
    ' 
    ' Review .txt Data Files using Datagridview

    Private FormLoad As Boolean

    ''' <summary>
    ''' Bound 10 gives eleven slots, indices 0 to 10.
    ''' </summary>
    Private RecordArray(10) As String                   'Array to hold review record data for Datagridview 
    ''' <summary>
    ''' Bound 0 gives one slot; indexing past 0 needs ReDim first.
    ''' </summary>
    Private RecordGraph(0) As Image                     'Array to hold review record graph for Datagridview
    Private RecordImage(0) As Image                     'Array to hold image record graph for Datagridview
    Private OtherNotes(0) As String                     'Assorted field for user entry to screen but not saved to database

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
