Partial Class AdvancedDataSet
    Partial Class RecordsDataTable

    End Class

End Class
