Imports System.Data
Imports System.Data.SqlClient

Public Class SelectRemoteIDs

    Dim conn As New SqlConnection
    Private dtClients As New DataTable
    Private bsClients As New BindingSource
    Private daClients As New SqlDataAdapter

    Private dtStations As New DataTable
    Private bsStations As New BindingSource
    Private daStations As New SqlDataAdapter
    Dim CurrentID As String
    Dim Failed As Boolean

    Private Sub ButtonAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAccept.Click
        ' Client ID is column 0 of Clients and station ID is column 1 of Stations, so both depend
        ' on the column order SELECT * returns.
        If DataGridViewClients.CurrentRow Is Nothing OrElse DataGridViewStations.CurrentRow Is Nothing Then Exit Sub
        My.Settings.RemoteClientID = DataGridViewClients.CurrentRow.Cells(0).Value
        My.Settings.RemoteStationID = DataGridViewStations.CurrentRow.Cells(1).Value
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub SelectRemoteIDs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DataGridViewClients.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewStations.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Failed = False
        LoadDataFromDB()
        ' LoadDataFromDB sets Failed on any error of this login (the form is reused, so it is
        ' cleared first). Stopping here keeps CurrentRow from being read off an empty grid.
        If Failed Then
            Me.Close()
            Exit Sub
        End If

        PopulateDataGridViewClients()
        'Select the ClientID associated with the current row
        If DataGridViewClients.CurrentRow IsNot Nothing Then
            CurrentID = DataGridViewClients.CurrentRow.Cells(0).Value
        End If

        'Select Stations for the current client
        Dim sql = "SELECT * FROM Stations WHERE ClientID = @ClientID"
        daStations = New SqlDataAdapter(sql, conn)
        daStations.SelectCommand.Parameters.AddWithValue("@ClientID", If(CurrentID, ""))
        PopulateStations()

    End Sub

    ''' <summary>
    ''' The connection is closed in Finally. Later Fill calls open and close it themselves, so the
    ''' station queries still run.
    ''' </summary>
    Private Sub LoadDataFromDB()
        Dim connectionStr As String = "Data Source=" & My.Settings.RemoteDataSource & ";" & _
        "Initial Catalog=" & My.Settings.RemoteCatalog & ";User ID=" & My.Settings.RemoteUser & ";" & _
        "Password=" & My.Settings.RemotePassword

        conn.ConnectionString = connectionStr
        Try

            conn.Open()

            ' Popuate the clients data 
            daClients = New SqlDataAdapter("select * from Clients", conn)
            Dim builder1 = New SqlCommandBuilder(daClients)
            ' Fill adds to the rows already in a table, so the table is cleared first.
            dtClients.Clear()
            daClients.Fill(dtClients)


        Catch ex As SqlException
            MessageBox.Show("Connect to database failed" & ex.Message)
            Failed = True
            conn.Close()
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Load data encounters error!" & ex.Message)
            Failed = True
            conn.Close()
            Me.DialogResult = DialogResult.Cancel
            Me.Close()

        Finally
            conn.Close()
        End Try
    End Sub


    Private Sub PopulateDataGridViewClients()
        ' Associate the Clients Table with the Clients BindingSource
        bsClients.DataSource = dtClients
        ' Associate the DataGridView with the Clients BindingSource
        DataGridViewClients.DataSource = bsClients

    End Sub
    Private Sub PopulateStations()
        Try
            Dim builder1 = New SqlCommandBuilder(daStations)
            ' Clearing first stops one client's stations piling onto the previous client's. If the
            ' query fails, the table stays empty.
            dtStations.Clear()
            daStations.Fill(dtStations)
            ' Associate the Stations Table with the Stations BindingSource
            bsStations.DataSource = dtStations
            ' Associate the DataGridView with the Stations BindingSource
            DataGridViewStations.DataSource = bsStations
        Catch ex As Exception
            MessageBox.Show("Load stations encounters error!" & ex.Message)
        End Try

    End Sub

    Private Sub DataGridViewClients_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewClients.RowEnter
        'Select the ClientID associated with the current row
        CurrentID = DataGridViewClients.Rows(e.RowIndex).Cells(0).Value
        Try

            'Select Stations for the current client
            Dim sql = "SELECT * FROM Stations WHERE ClientID = @ClientID"
            daStations = New SqlDataAdapter(sql, conn)
            daStations.SelectCommand.Parameters.AddWithValue("@ClientID", If(CurrentID, ""))
            PopulateStations()
        Catch ex As Exception

        End Try

    End Sub
End Class
