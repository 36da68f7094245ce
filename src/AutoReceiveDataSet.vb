Partial Class AutoReceiveDataSet

    Partial Class RecordsDataTable
    End Class

End Class
