Partial Public Class F_全件集計

    Public Sub New()
        InitializeComponent()
        AddHandler 集計種別について.LinkClicked, AddressOf 集計種別について_LinkClicked
    End Sub

    Private Sub 閉じる_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 閉じる.Click
        Me.Close()
    End Sub

    Private Sub 集計_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 集計.Click
        Dim P As New F_集計中
        P.ShowDialog(Me)
        ' Forms shown with ShowDialog are not disposed when closed.
        P.Dispose()
    End Sub

    Private Sub F_全件集計_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Requires an owner form; without one, Owner is Nothing and this throws.
        TxtPName.Text = Me.Owner.Name
    End Sub

    Private Sub 集計種別について_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub
End Class
