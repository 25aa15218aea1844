Partial Public Class PrimaryDataset
End Class
