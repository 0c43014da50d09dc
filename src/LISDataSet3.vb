Partial Class LISDataSet3
    Partial Class RETURNSTATUSDataTable

    End Class

End Class
