' 代替: ファンクションキーパネル cntFkeyPanel (外部ライブラリ) の最小の代替。
' 進捗バーのみを持つパネル。
Namespace cntFkeyPanel
    Public Class cntFkeyPanel
        Inherits Panel

        '0 = 最大値, 1 = 現在値
        Public mcntFPintPbar(1) As Integer
        Private mpgbBar As New ProgressBar

        Public Sub New()
            Me.Height = mpgbBar.Height
            mpgbBar.Dock = DockStyle.Fill
            Me.Controls.Add(mpgbBar)
        End Sub

        '進捗バーの再表示
        Public Sub cntsubFP_Disp(ByVal intMode As Integer)
            mpgbBar.Maximum = mcntFPintPbar(0)
            mpgbBar.Value = Math.Min(mcntFPintPbar(1), mcntFPintPbar(0))
            mpgbBar.Refresh()
        End Sub
    End Class
End Namespace
