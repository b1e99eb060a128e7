Public Class F_検索

End Class
