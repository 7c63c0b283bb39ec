<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mFrmMT0313
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblS_DATE = New System.Windows.Forms.Label
        Me.txtS_DATEFrom = New System.Windows.Forms.TextBox
        Me.lblS_DATEKara = New System.Windows.Forms.Label
        Me.txtS_DATETo = New System.Windows.Forms.TextBox
        Me.lblTENPO = New System.Windows.Forms.Label
        Me.txtTENPOFrom = New System.Windows.Forms.TextBox
        Me.lblTENPOKara = New System.Windows.Forms.Label
        Me.txtTENPOTo = New System.Windows.Forms.TextBox
        Me.lblJAN = New System.Windows.Forms.Label
        Me.txtJANFrom = New System.Windows.Forms.TextBox
        Me.lblJANKara = New System.Windows.Forms.Label
        Me.txtJANTo = New System.Windows.Forms.TextBox
        Me.btn表示 = New System.Windows.Forms.Button
        Me.btn終了 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.lblS_DATE.AutoSize = True
        Me.lblS_DATE.Location = New System.Drawing.Point(20, 23)
        Me.lblS_DATE.Name = "lblS_DATE"
        Me.lblS_DATE.Text = "処理日付"
        Me.txtS_DATEFrom.Location = New System.Drawing.Point(110, 20)
        Me.txtS_DATEFrom.Name = "txtS_DATEFrom"
        Me.txtS_DATEFrom.Size = New System.Drawing.Size(140, 23)
        Me.txtS_DATEFrom.TabIndex = 1
        Me.txtS_DATETo.Location = New System.Drawing.Point(280, 20)
        Me.txtS_DATETo.Name = "txtS_DATETo"
        Me.txtS_DATETo.Size = New System.Drawing.Size(140, 23)
        Me.txtS_DATETo.TabIndex = 2
        Me.lblS_DATEKara.AutoSize = True
        Me.lblS_DATEKara.Location = New System.Drawing.Point(255, 23)
        Me.lblS_DATEKara.Name = "lblS_DATEKara"
        Me.lblS_DATEKara.Text = "～"
        Me.lblTENPO.AutoSize = True
        Me.lblTENPO.Location = New System.Drawing.Point(20, 58)
        Me.lblTENPO.Name = "lblTENPO"
        Me.lblTENPO.Text = "店舗"
        Me.txtTENPOFrom.Location = New System.Drawing.Point(110, 55)
        Me.txtTENPOFrom.Name = "txtTENPOFrom"
        Me.txtTENPOFrom.Size = New System.Drawing.Size(140, 23)
        Me.txtTENPOFrom.TabIndex = 3
        Me.txtTENPOTo.Location = New System.Drawing.Point(280, 55)
        Me.txtTENPOTo.Name = "txtTENPOTo"
        Me.txtTENPOTo.Size = New System.Drawing.Size(140, 23)
        Me.txtTENPOTo.TabIndex = 4
        Me.lblTENPOKara.AutoSize = True
        Me.lblTENPOKara.Location = New System.Drawing.Point(255, 58)
        Me.lblTENPOKara.Name = "lblTENPOKara"
        Me.lblTENPOKara.Text = "～"
        Me.lblJAN.AutoSize = True
        Me.lblJAN.Location = New System.Drawing.Point(20, 93)
        Me.lblJAN.Name = "lblJAN"
        Me.lblJAN.Text = "ＪＡＮ"
        Me.txtJANFrom.Location = New System.Drawing.Point(110, 90)
        Me.txtJANFrom.Name = "txtJANFrom"
        Me.txtJANFrom.Size = New System.Drawing.Size(140, 23)
        Me.txtJANFrom.TabIndex = 5
        Me.txtJANTo.Location = New System.Drawing.Point(280, 90)
        Me.txtJANTo.Name = "txtJANTo"
        Me.txtJANTo.Size = New System.Drawing.Size(140, 23)
        Me.txtJANTo.TabIndex = 6
        Me.lblJANKara.AutoSize = True
        Me.lblJANKara.Location = New System.Drawing.Point(255, 93)
        Me.lblJANKara.Name = "lblJANKara"
        Me.lblJANKara.Text = "～"
        Me.btn表示.Location = New System.Drawing.Point(110, 130)
        Me.btn表示.Name = "btn表示"
        Me.btn表示.Size = New System.Drawing.Size(100, 30)
        Me.btn表示.TabIndex = 7
        Me.btn表示.Text = "表示"
        Me.btn終了.Location = New System.Drawing.Point(280, 130)
        Me.btn終了.Name = "btn終了"
        Me.btn終了.Size = New System.Drawing.Size(100, 30)
        Me.btn終了.TabIndex = 8
        Me.btn終了.Text = "終了"
        Me.ClientSize = New System.Drawing.Size(460, 220)
        Me.Controls.Add(Me.lblS_DATE)
        Me.Controls.Add(Me.txtS_DATEFrom)
        Me.Controls.Add(Me.lblS_DATEKara)
        Me.Controls.Add(Me.txtS_DATETo)
        Me.Controls.Add(Me.lblTENPO)
        Me.Controls.Add(Me.txtTENPOFrom)
        Me.Controls.Add(Me.lblTENPOKara)
        Me.Controls.Add(Me.txtTENPOTo)
        Me.Controls.Add(Me.lblJAN)
        Me.Controls.Add(Me.txtJANFrom)
        Me.Controls.Add(Me.lblJANKara)
        Me.Controls.Add(Me.txtJANTo)
        Me.Controls.Add(Me.btn表示)
        Me.Controls.Add(Me.btn終了)
        Me.Name = "mFrmMT0313"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblS_DATE As System.Windows.Forms.Label
    Friend WithEvents txtS_DATEFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblS_DATEKara As System.Windows.Forms.Label
    Friend WithEvents txtS_DATETo As System.Windows.Forms.TextBox
    Friend WithEvents lblTENPO As System.Windows.Forms.Label
    Friend WithEvents txtTENPOFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblTENPOKara As System.Windows.Forms.Label
    Friend WithEvents txtTENPOTo As System.Windows.Forms.TextBox
    Friend WithEvents lblJAN As System.Windows.Forms.Label
    Friend WithEvents txtJANFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblJANKara As System.Windows.Forms.Label
    Friend WithEvents txtJANTo As System.Windows.Forms.TextBox
    Friend WithEvents btn表示 As System.Windows.Forms.Button
    Friend WithEvents btn終了 As System.Windows.Forms.Button

End Class
