Public Class F_集計中

End Class
