''' <summary>
''' Shows the identifiers and agency names of the record being registered and stores the user's
''' overwrite choice in the shared iUwagaki before closing: 2 for this record, 3 for all, 4 for no,
''' 5 to cancel registration. Focus starts on the cancel button.
''' </summary>
Public Class F_上書き確認
    Private Sub F_上書き確認_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        管理コード.Text = K_KANRINO
        管理機関名_上段.Text = K_KIKAN_N
        管理機関名_下段.Text = K_KIKAN_N2
        管理機関コード.Text = K_KANRINO_4_10

        登録を中止.Select()
    End Sub

    Private Sub はい_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles はい.Click
        ' With iRegKind 0 the choice takes effect at once, and with 1 it needs an OK confirmation;
        ' any other value leaves the dialog open and iUwagaki unchanged.
        If iRegKind = 0 Then
            iUwagaki = 2
            Me.Close()
        ElseIf iRegKind = 1 Then
            Dim ans As Integer = MsgBox("本当によろしいですか？", MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation)
            ' Cancel keeps the dialog open.
            If ans = MsgBoxResult.Ok Then
                iUwagaki = 2
                Me.Close()
            End If
        End If
    End Sub

    Private Sub すべて上書き_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles すべて上書き.Click
        If iRegKind = 0 Then
            iUwagaki = 3
            Me.Close()
        ElseIf iRegKind = 1 Then
            Dim ans As Integer = MsgBox("本当によろしいですか？", MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation)
            If ans = MsgBoxResult.Ok Then
                iUwagaki = 3
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Declining and cancelling never ask for confirmation.
    ''' </summary>
    Private Sub いいえ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles いいえ.Click
        iUwagaki = 4
        Me.Close()
    End Sub

    Private Sub 登録を中止_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 登録を中止.Click
        iUwagaki = 5
        Me.Close()
    End Sub
End Class
