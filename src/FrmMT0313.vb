Public Class mFrmMT0313

    Private Sub mFrmMT0313_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = gstrPGMID & " 仕入明細（商品別）"
    End Sub

End Class
