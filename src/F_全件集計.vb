Partial Public Class F_全件集計

    Public Sub New()
        InitializeComponent()
        ' 集計種別について_LinkClicked has no Handles clause, so it is attached here; without this line
        ' the link does nothing.
        AddHandler 集計種別について.LinkClicked, AddressOf 集計種別について_LinkClicked
    End Sub

    Private Sub 閉じる_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 閉じる.Click
        Me.Close()
    End Sub

    Private Sub 集計_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 集計.Click
        Dim P As New F_集計中
        ' ShowDialog blocks until the dialog closes, so the Dispose below runs only after F_集計中
        ' has finished, and passing Me makes this form its owner.
        P.ShowDialog(Me)
        ' Forms shown with ShowDialog are not disposed when closed.
        P.Dispose()
    End Sub

    Private Sub F_全件集計_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Requires an owner form; without one, Owner is Nothing and this throws.
        TxtPName.Text = Me.Owner.Name
    End Sub

    Private Sub 集計種別について_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' The help text says that choosing a road type filters by the third digit of the
        ' management number, using codes 1 to 5.
        MsgBox("登録されているすべての箇所を、災害種別とＨ１８評価ごとに集計します。" & vbCrLf & _
            "道路種別を選ぶと、管理番号の３桁目がその種別のコードである箇所だけを集計します。" & vbCrLf & vbCrLf & _
            "1：都道府県（政令指定都市）" & vbCrLf & "2：直轄国道" & vbCrLf & "3：各日本高速道路株式会社（旧JH）" & vbCrLf & _
            "4：本州四国連絡高速株式会社" & vbCrLf & "5：都市高速道路", MsgBoxStyle.Information)
    End Sub
End Class
