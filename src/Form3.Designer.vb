<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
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
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCohortno_ = New System.Windows.Forms.TextBox()
        Me.txtTel_ = New System.Windows.Forms.TextBox()
        Me.txtEmail_ = New System.Windows.Forms.TextBox()
        Me.txtAddress_ = New System.Windows.Forms.TextBox()
        Me.txtGender_ = New System.Windows.Forms.TextBox()
        Me.txtBirth_ = New System.Windows.Forms.TextBox()
        Me.txtKana_ = New System.Windows.Forms.TextBox()
        Me.txtName_ = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(27, 70)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(352, 36)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "登録者情報を確認する"
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.btnNext.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(908, 570)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(335, 62)
        Me.btnNext.TabIndex = 38
        Me.btnNext.Text = "この内容で登録する"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnPrev
        '
        Me.btnPrev.BackColor = System.Drawing.Color.Gray
        Me.btnPrev.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPrev.ForeColor = System.Drawing.Color.White
        Me.btnPrev.Location = New System.Drawing.Point(34, 570)
        Me.btnPrev.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(243, 62)
        Me.btnPrev.TabIndex = 37
        Me.btnPrev.Text = "修正する"
        Me.btnPrev.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(189, 387)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 24)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "住所"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(55, 517)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(180, 24)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "追加コホート番号"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(135, 474)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(106, 24)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "電話番号"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(100, 431)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(138, 24)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "メールアドレス"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(189, 343)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 24)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "性別"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(135, 300)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 24)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "生年月日"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(202, 252)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 24)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "カナ"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(189, 213)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 24)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "氏名"
        '
        'txtCohortno_
        '
        Me.txtCohortno_.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCohortno_.Location = New System.Drawing.Point(307, 513)
        Me.txtCohortno_.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtCohortno_.Name = "txtCohortno_"
        Me.txtCohortno_.ReadOnly = True
        Me.txtCohortno_.Size = New System.Drawing.Size(236, 31)
        Me.txtCohortno_.TabIndex = 28
        '
        'txtTel_
        '
        Me.txtTel_.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTel_.Location = New System.Drawing.Point(307, 469)
        Me.txtTel_.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtTel_.Name = "txtTel_"
        Me.txtTel_.ReadOnly = True
        Me.txtTel_.Size = New System.Drawing.Size(236, 31)
        Me.txtTel_.TabIndex = 27
        '
        'txtEmail_
        '
        Me.txtEmail_.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEmail_.Location = New System.Drawing.Point(307, 426)
        Me.txtEmail_.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtEmail_.Name = "txtEmail_"
        Me.txtEmail_.ReadOnly = True
        Me.txtEmail_.Size = New System.Drawing.Size(934, 31)
        Me.txtEmail_.TabIndex = 26
        '
        'txtAddress_
        '
        Me.txtAddress_.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAddress_.Location = New System.Drawing.Point(307, 383)
        Me.txtAddress_.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtAddress_.Name = "txtAddress_"
        Me.txtAddress_.ReadOnly = True
        Me.txtAddress_.Size = New System.Drawing.Size(934, 31)
        Me.txtAddress_.TabIndex = 25
        '
        'txtGender_
        '
        Me.txtGender_.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGender_.Location = New System.Drawing.Point(307, 339)
        Me.txtGender_.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtGender_.Name = "txtGender_"
        Me.txtGender_.ReadOnly = True
        Me.txtGender_.Size = New System.Drawing.Size(236, 31)
        Me.txtGender_.TabIndex = 24
        '
        'txtBirth_
        '
        Me.txtBirth_.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBirth_.Location = New System.Drawing.Point(307, 295)
        Me.txtBirth_.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtBirth_.Name = "txtBirth_"
        Me.txtBirth_.ReadOnly = True
        Me.txtBirth_.Size = New System.Drawing.Size(236, 31)
        Me.txtBirth_.TabIndex = 23
        '
        'txtKana_
        '
        Me.txtKana_.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKana_.Location = New System.Drawing.Point(307, 252)
        Me.txtKana_.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtKana_.Name = "txtKana_"
        Me.txtKana_.ReadOnly = True
        Me.txtKana_.Size = New System.Drawing.Size(236, 31)
        Me.txtKana_.TabIndex = 22
        '
        'txtName_
        '
        Me.txtName_.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtName_.Location = New System.Drawing.Point(307, 209)
        Me.txtName_.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtName_.Name = "txtName_"
        Me.txtName_.ReadOnly = True
        Me.txtName_.Size = New System.Drawing.Size(236, 31)
        Me.txtName_.TabIndex = 21
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1260, 52)
        Me.Panel1.TabIndex = 20
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(427, 579)
        Me.Label10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(378, 36)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "利用登録手続き中です。"
        Me.Label10.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(446, 629)
        Me.Label11.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(335, 36)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "しばらくお待ちください...."
        Me.Label11.Visible = False
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1257, 686)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCohortno_)
        Me.Controls.Add(Me.txtTel_)
        Me.Controls.Add(Me.txtEmail_)
        Me.Controls.Add(Me.txtAddress_)
        Me.Controls.Add(Me.txtGender_)
        Me.Controls.Add(Me.txtBirth_)
        Me.Controls.Add(Me.txtKana_)
        Me.Controls.Add(Me.txtName_)
        Me.Controls.Add(Me.Panel1)
        Me.Location = New System.Drawing.Point(-1, -3)
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Name = "Form3"
        Me.Text = "ToMMo入力情報確認画面"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCohortno_ As System.Windows.Forms.TextBox
    Friend WithEvents txtTel_ As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail_ As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress_ As System.Windows.Forms.TextBox
    Friend WithEvents txtGender_ As System.Windows.Forms.TextBox
    Friend WithEvents txtBirth_ As System.Windows.Forms.TextBox
    Friend WithEvents txtKana_ As System.Windows.Forms.TextBox
    Friend WithEvents txtName_ As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
End Class
