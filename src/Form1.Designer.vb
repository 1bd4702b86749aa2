<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.txtStartTime = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEndTime = New System.Windows.Forms.TextBox()
        Me.txtKekka = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnClipBdCopy = New System.Windows.Forms.Button()
        Me.keisanKekka = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.grpForm = New System.Windows.Forms.GroupBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョンVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.シリアルナンバー登録SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.lblNokori = New System.Windows.Forms.Label()
        Me.lblTouroku = New System.Windows.Forms.Label()
        Me.grpForm.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtStartTime
        '
        Me.txtStartTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStartTime.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStartTime.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtStartTime.Location = New System.Drawing.Point(104, 35)
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtStartTime.Size = New System.Drawing.Size(200, 26)
        Me.txtStartTime.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "開始日＆時刻："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "終了日＆時刻："
        '
        'txtEndTime
        '
        Me.txtEndTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEndTime.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEndTime.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEndTime.Location = New System.Drawing.Point(104, 63)
        Me.txtEndTime.Name = "txtEndTime"
        Me.txtEndTime.Size = New System.Drawing.Size(200, 26)
        Me.txtEndTime.TabIndex = 3
        '
        'txtKekka
        '
        Me.txtKekka.BackColor = System.Drawing.Color.SpringGreen
        Me.txtKekka.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKekka.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKekka.Location = New System.Drawing.Point(104, 93)
        Me.txtKekka.Name = "txtKekka"
        Me.txtKekka.Size = New System.Drawing.Size(473, 23)
        Me.txtKekka.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "経過時間(結果)："
        '
        'btnClipBdCopy
        '
        Me.btnClipBdCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnClipBdCopy.Location = New System.Drawing.Point(405, 117)
        Me.btnClipBdCopy.Name = "btnClipBdCopy"
        Me.btnClipBdCopy.Size = New System.Drawing.Size(172, 32)
        Me.btnClipBdCopy.TabIndex = 6
        Me.btnClipBdCopy.Text = "経過時間(結果)をCOPY（&P）"
        Me.btnClipBdCopy.UseVisualStyleBackColor = False
        '
        'keisanKekka
        '
        Me.keisanKekka.BackColor = System.Drawing.Color.Blue
        Me.keisanKekka.ForeColor = System.Drawing.Color.White
        Me.keisanKekka.Location = New System.Drawing.Point(308, 63)
        Me.keisanKekka.Name = "keisanKekka"
        Me.keisanKekka.Size = New System.Drawing.Size(75, 26)
        Me.keisanKekka.TabIndex = 7
        Me.keisanKekka.Text = "計算(&K)"
        Me.keisanKekka.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(496, 160)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 30)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "終了(&X)"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'grpForm
        '
        Me.grpForm.Controls.Add(Me.RadioButton2)
        Me.grpForm.Controls.Add(Me.RadioButton1)
        Me.grpForm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpForm.Location = New System.Drawing.Point(389, 48)
        Me.grpForm.Name = "grpForm"
        Me.grpForm.Size = New System.Drawing.Size(180, 39)
        Me.grpForm.TabIndex = 9
        Me.grpForm.TabStop = False
        Me.grpForm.Text = "入力形式"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(98, 16)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "年/月/日"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(16, 16)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "月/日/年"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(151, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "形式01 ： 09/29/10 10:22:30 "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 12)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "形式03 ： 10:22:30"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(159, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "形式02 ： 2010/09/29 17:07:30"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 127)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(204, 63)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "入力形式 サンプル例"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.ヘルプHToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(589, 24)
        Me.MenuStrip1.TabIndex = 15
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.終了XToolStripMenuItem})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        '終了XToolStripMenuItem
        '
        Me.終了XToolStripMenuItem.Name = "終了XToolStripMenuItem"
        Me.終了XToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.終了XToolStripMenuItem.Text = "終了(&X)"
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.バージョンVToolStripMenuItem, Me.シリアルナンバー登録SToolStripMenuItem})
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'バージョンVToolStripMenuItem
        '
        Me.バージョンVToolStripMenuItem.Name = "バージョンVToolStripMenuItem"
        Me.バージョンVToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.バージョンVToolStripMenuItem.Text = "バージョン(&V)"
        '
        'シリアルナンバー登録SToolStripMenuItem
        '
        Me.シリアルナンバー登録SToolStripMenuItem.Name = "シリアルナンバー登録SToolStripMenuItem"
        Me.シリアルナンバー登録SToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.シリアルナンバー登録SToolStripMenuItem.Text = "シリアルナンバー登録(&S)"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(405, 160)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(77, 30)
        Me.btnClear.TabIndex = 16
        Me.btnClear.Text = "クリア(&C)"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'lblNokori
        '
        Me.lblNokori.AutoSize = True
        Me.lblNokori.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNokori.ForeColor = System.Drawing.Color.Blue
        Me.lblNokori.Location = New System.Drawing.Point(277, 168)
        Me.lblNokori.Name = "lblNokori"
        Me.lblNokori.Size = New System.Drawing.Size(106, 13)
        Me.lblNokori.TabIndex = 17
        Me.lblNokori.Text = "残り起動可能回数"
        '
        'lblTouroku
        '
        Me.lblTouroku.AutoSize = True
        Me.lblTouroku.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTouroku.Location = New System.Drawing.Point(484, 32)
        Me.lblTouroku.Name = "lblTouroku"
        Me.lblTouroku.Size = New System.Drawing.Size(39, 13)
        Me.lblTouroku.TabIndex = 18
        Me.lblTouroku.Text = "        "
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(589, 196)
        Me.Controls.Add(Me.lblTouroku)
        Me.Controls.Add(Me.lblNokori)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpForm)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.keisanKekka)
        Me.Controls.Add(Me.btnClipBdCopy)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtKekka)
        Me.Controls.Add(Me.txtEndTime)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtStartTime)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "r時間差分計算機 Ver1.0.1"
        Me.TopMost = True
        Me.grpForm.ResumeLayout(False)
        Me.grpForm.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtStartTime As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEndTime As System.Windows.Forms.TextBox
    Friend WithEvents txtKekka As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnClipBdCopy As System.Windows.Forms.Button
    Friend WithEvents keisanKekka As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents grpForm As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents バージョンVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents シリアルナンバー登録SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents lblNokori As System.Windows.Forms.Label
    Friend WithEvents lblTouroku As System.Windows.Forms.Label

End Class
