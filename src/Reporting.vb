Partial Public Class Reporting
    Partial Class RationDataTable

    End Class

End Class
