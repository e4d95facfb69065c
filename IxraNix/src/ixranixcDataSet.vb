Partial Class ixranixcDataSet
    Partial Public Class PAIEMENTDataTable

    End Class

End Class
