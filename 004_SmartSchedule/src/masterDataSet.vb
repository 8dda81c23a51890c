Partial Class masterDataSet
End Class

Partial Class masterDataSet
    Partial Class ScheduleTimeDataTable

    End Class

End Class
