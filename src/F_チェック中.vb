Public Class F_チェック中

End Class
