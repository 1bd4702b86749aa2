<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmSN
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmSN))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSN = New System.Windows.Forms.TextBox()
        Me.btnSNClose = New System.Windows.Forms.Button()
        Me.btnSNTouroku = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(29, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "シリアルナンバー入力"
        '
        'txtSN
        '
        Me.txtSN.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSN.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSN.Location = New System.Drawing.Point(31, 46)
        Me.txtSN.Name = "txtSN"
        Me.txtSN.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSN.Size = New System.Drawing.Size(308, 20)
        Me.txtSN.TabIndex = 1
        '
        'btnSNClose
        '
        Me.btnSNClose.BackColor = System.Drawing.Color.Gray
        Me.btnSNClose.ForeColor = System.Drawing.Color.White
        Me.btnSNClose.Location = New System.Drawing.Point(266, 72)
        Me.btnSNClose.Name = "btnSNClose"
        Me.btnSNClose.Size = New System.Drawing.Size(73, 29)
        Me.btnSNClose.TabIndex = 2
        Me.btnSNClose.Text = "閉じる(&C)"
        Me.btnSNClose.UseVisualStyleBackColor = False
        '
        'btnSNTouroku
        '
        Me.btnSNTouroku.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnSNTouroku.Location = New System.Drawing.Point(185, 72)
        Me.btnSNTouroku.Name = "btnSNTouroku"
        Me.btnSNTouroku.Size = New System.Drawing.Size(75, 28)
        Me.btnSNTouroku.TabIndex = 3
        Me.btnSNTouroku.Text = "登録(&T)"
        Me.btnSNTouroku.UseVisualStyleBackColor = False
        '
        'fmSN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(369, 116)
        Me.Controls.Add(Me.btnSNTouroku)
        Me.Controls.Add(Me.btnSNClose)
        Me.Controls.Add(Me.txtSN)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fmSN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "シリアルナンバー登録"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSN As System.Windows.Forms.TextBox
    Friend WithEvents btnSNClose As System.Windows.Forms.Button
    Friend WithEvents btnSNTouroku As System.Windows.Forms.Button
End Class
