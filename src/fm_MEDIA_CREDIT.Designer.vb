<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm_MEDIA_CREDIT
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm_MEDIA_CREDIT))
        Me.lab_kessaikin = New System.Windows.Forms.Label()
        Me.txt_Kingaku = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_seqNO = New System.Windows.Forms.TextBox()
        Me.cmd_shuryo = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txt_mes = New System.Windows.Forms.TextBox()
        Me.txt_securityLimit = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmd_JpoCredit02 = New System.Windows.Forms.Button()
        Me.cmd_JpoCredit01 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chk_TrainingMode = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmd_Unionpay = New System.Windows.Forms.Button()
        Me.lab_credit = New System.Windows.Forms.Label()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.txt_Kingaku_hyouji = New System.Windows.Forms.TextBox()
        Me.cmd_Credit01 = New System.Windows.Forms.Button()
        Me.lab_Credit01 = New System.Windows.Forms.Label()
        Me.lab_testmode = New System.Windows.Forms.Label()
        Me.Timer_close = New System.Windows.Forms.Timer(Me.components)
        Me.AxOPOSCAT = New AxOposCAT_VescaCO.AxOPOSCAT_VESCA()
        Me.cmd_printretry = New System.Windows.Forms.Button()
        Me.progbar = New poscad.ucProg()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxOPOSCAT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lab_kessaikin
        '
        Me.lab_kessaikin.AutoSize = True
        Me.lab_kessaikin.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lab_kessaikin.Location = New System.Drawing.Point(74, 12)
        Me.lab_kessaikin.Name = "lab_kessaikin"
        Me.lab_kessaikin.Size = New System.Drawing.Size(160, 19)
        Me.lab_kessaikin.TabIndex = 26
        Me.lab_kessaikin.Text = "決済金額（税込み）"
        '
        'txt_Kingaku
        '
        Me.txt_Kingaku.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_Kingaku.Location = New System.Drawing.Point(435, 291)
        Me.txt_Kingaku.Name = "txt_Kingaku"
        Me.txt_Kingaku.Size = New System.Drawing.Size(150, 26)
        Me.txt_Kingaku.TabIndex = 25
        Me.txt_Kingaku.Text = "1"
        Me.txt_Kingaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_Kingaku.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(711, 378)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 12)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "SequenceNumber"
        Me.Label1.Visible = False
        '
        'txt_seqNO
        '
        Me.txt_seqNO.Location = New System.Drawing.Point(738, 393)
        Me.txt_seqNO.Name = "txt_seqNO"
        Me.txt_seqNO.Size = New System.Drawing.Size(84, 19)
        Me.txt_seqNO.TabIndex = 23
        Me.txt_seqNO.Text = "1"
        Me.txt_seqNO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_seqNO.Visible = False
        '
        'cmd_shuryo
        '
        Me.cmd_shuryo.BackColor = System.Drawing.Color.Pink
        Me.cmd_shuryo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_shuryo.FlatAppearance.BorderSize = 2
        Me.cmd_shuryo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PaleVioletRed
        Me.cmd_shuryo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_shuryo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_shuryo.Location = New System.Drawing.Point(520, 198)
        Me.cmd_shuryo.Name = "cmd_shuryo"
        Me.cmd_shuryo.Size = New System.Drawing.Size(179, 69)
        Me.cmd_shuryo.TabIndex = 28
        Me.cmd_shuryo.Text = "閉じる"
        Me.cmd_shuryo.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'txt_mes
        '
        Me.txt_mes.BackColor = System.Drawing.SystemColors.Window
        Me.txt_mes.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_mes.Location = New System.Drawing.Point(7, 323)
        Me.txt_mes.Multiline = True
        Me.txt_mes.Name = "txt_mes"
        Me.txt_mes.Size = New System.Drawing.Size(518, 104)
        Me.txt_mes.TabIndex = 30
        '
        'txt_securityLimit
        '
        Me.txt_securityLimit.Location = New System.Drawing.Point(334, 297)
        Me.txt_securityLimit.Name = "txt_securityLimit"
        Me.txt_securityLimit.Size = New System.Drawing.Size(84, 19)
        Me.txt_securityLimit.TabIndex = 31
        Me.txt_securityLimit.Text = "15000"
        Me.txt_securityLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_securityLimit.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(307, 282)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 12)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "securityLimit"
        Me.Label2.Visible = False
        '
        'cmd_JpoCredit02
        '
        Me.cmd_JpoCredit02.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_JpoCredit02.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_JpoCredit02.FlatAppearance.BorderSize = 2
        Me.cmd_JpoCredit02.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_JpoCredit02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_JpoCredit02.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_JpoCredit02.Location = New System.Drawing.Point(77, 202)
        Me.cmd_JpoCredit02.Name = "cmd_JpoCredit02"
        Me.cmd_JpoCredit02.Size = New System.Drawing.Size(17, 69)
        Me.cmd_JpoCredit02.TabIndex = 34
        Me.cmd_JpoCredit02.Text = "クレジット　２回目" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(JPOCredit)"
        Me.cmd_JpoCredit02.UseVisualStyleBackColor = False
        Me.cmd_JpoCredit02.Visible = False
        '
        'cmd_JpoCredit01
        '
        Me.cmd_JpoCredit01.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_JpoCredit01.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_JpoCredit01.FlatAppearance.BorderSize = 2
        Me.cmd_JpoCredit01.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_JpoCredit01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_JpoCredit01.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_JpoCredit01.Location = New System.Drawing.Point(77, 73)
        Me.cmd_JpoCredit01.Name = "cmd_JpoCredit01"
        Me.cmd_JpoCredit01.Size = New System.Drawing.Size(17, 69)
        Me.cmd_JpoCredit01.TabIndex = 33
        Me.cmd_JpoCredit01.Text = "クレジット　１回目" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(JPOCredit)"
        Me.cmd_JpoCredit01.UseVisualStyleBackColor = False
        Me.cmd_JpoCredit01.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 302)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 16)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "メッセージ"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(78, 148)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 41)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 36
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'chk_TrainingMode
        '
        Me.chk_TrainingMode.AutoSize = True
        Me.chk_TrainingMode.Location = New System.Drawing.Point(531, 407)
        Me.chk_TrainingMode.Name = "chk_TrainingMode"
        Me.chk_TrainingMode.Size = New System.Drawing.Size(92, 16)
        Me.chk_TrainingMode.TabIndex = 37
        Me.chk_TrainingMode.Text = "TrainingMode"
        Me.chk_TrainingMode.UseVisualStyleBackColor = True
        Me.chk_TrainingMode.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(630, 373)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 28)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "Open_Claim"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(531, 373)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(101, 28)
        Me.Button2.TabIndex = 39
        Me.Button2.Text = "Release_Close"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'cmd_Unionpay
        '
        Me.cmd_Unionpay.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_Unionpay.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_Unionpay.FlatAppearance.BorderSize = 2
        Me.cmd_Unionpay.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_Unionpay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Unionpay.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_Unionpay.Location = New System.Drawing.Point(520, 86)
        Me.cmd_Unionpay.Name = "cmd_Unionpay"
        Me.cmd_Unionpay.Size = New System.Drawing.Size(179, 69)
        Me.cmd_Unionpay.TabIndex = 40
        Me.cmd_Unionpay.Text = "クレジット" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "銀聯(UnionPay)専用"
        Me.cmd_Unionpay.UseVisualStyleBackColor = False
        '
        'lab_credit
        '
        Me.lab_credit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_credit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lab_credit.Location = New System.Drawing.Point(50, 59)
        Me.lab_credit.Name = "lab_credit"
        Me.lab_credit.Size = New System.Drawing.Size(60, 224)
        Me.lab_credit.TabIndex = 41
        Me.lab_credit.Text = " "
        Me.lab_credit.Visible = False
        '
        'cmd_cancel
        '
        Me.cmd_cancel.BackColor = System.Drawing.Color.Gold
        Me.cmd_cancel.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_cancel.FlatAppearance.BorderSize = 2
        Me.cmd_cancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGoldenrod
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_cancel.Location = New System.Drawing.Point(335, 198)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(179, 69)
        Me.cmd_cancel.TabIndex = 44
        Me.cmd_cancel.Text = "クレジット" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "キャンセル"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'txt_Kingaku_hyouji
        '
        Me.txt_Kingaku_hyouji.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_Kingaku_hyouji.Location = New System.Drawing.Point(240, 9)
        Me.txt_Kingaku_hyouji.Name = "txt_Kingaku_hyouji"
        Me.txt_Kingaku_hyouji.ReadOnly = True
        Me.txt_Kingaku_hyouji.Size = New System.Drawing.Size(153, 26)
        Me.txt_Kingaku_hyouji.TabIndex = 45
        Me.txt_Kingaku_hyouji.Text = "1"
        Me.txt_Kingaku_hyouji.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmd_Credit01
        '
        Me.cmd_Credit01.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_Credit01.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_Credit01.FlatAppearance.BorderSize = 2
        Me.cmd_Credit01.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_Credit01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Credit01.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_Credit01.Location = New System.Drawing.Point(154, 86)
        Me.cmd_Credit01.Name = "cmd_Credit01"
        Me.cmd_Credit01.Size = New System.Drawing.Size(179, 69)
        Me.cmd_Credit01.TabIndex = 47
        Me.cmd_Credit01.Text = "クレジット" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "通常"
        Me.cmd_Credit01.UseVisualStyleBackColor = False
        '
        'lab_Credit01
        '
        Me.lab_Credit01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_Credit01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lab_Credit01.Location = New System.Drawing.Point(130, 61)
        Me.lab_Credit01.Name = "lab_Credit01"
        Me.lab_Credit01.Size = New System.Drawing.Size(587, 121)
        Me.lab_Credit01.TabIndex = 48
        Me.lab_Credit01.Text = " "
        '
        'lab_testmode
        '
        Me.lab_testmode.BackColor = System.Drawing.Color.LightCyan
        Me.lab_testmode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_testmode.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lab_testmode.Location = New System.Drawing.Point(447, 6)
        Me.lab_testmode.Name = "lab_testmode"
        Me.lab_testmode.Size = New System.Drawing.Size(352, 47)
        Me.lab_testmode.TabIndex = 58
        Me.lab_testmode.Text = "トレーニングモードで実行中"
        Me.lab_testmode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lab_testmode.Visible = False
        '
        'Timer_close
        '
        Me.Timer_close.Interval = 1000
        '
        'AxOPOSCAT
        '
        Me.AxOPOSCAT.Enabled = True
        Me.AxOPOSCAT.Location = New System.Drawing.Point(7, 9)
        Me.AxOPOSCAT.Name = "AxOPOSCAT"
        Me.AxOPOSCAT.OcxState = CType(resources.GetObject("AxOPOSCAT.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxOPOSCAT.Size = New System.Drawing.Size(192, 192)
        Me.AxOPOSCAT.TabIndex = 46
        '
        'cmd_printretry
        '
        Me.cmd_printretry.BackColor = System.Drawing.Color.Coral
        Me.cmd_printretry.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_printretry.FlatAppearance.BorderSize = 2
        Me.cmd_printretry.FlatAppearance.MouseOverBackColor = System.Drawing.Color.OrangeRed
        Me.cmd_printretry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_printretry.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_printretry.Location = New System.Drawing.Point(150, 198)
        Me.cmd_printretry.Name = "cmd_printretry"
        Me.cmd_printretry.Size = New System.Drawing.Size(179, 69)
        Me.cmd_printretry.TabIndex = 73
        Me.cmd_printretry.Text = "リカバリ状態解除用" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "再印刷"
        Me.cmd_printretry.UseVisualStyleBackColor = False
        '
        'progbar
        '
        Me.progbar.Location = New System.Drawing.Point(531, 323)
        Me.progbar.Name = "progbar"
        Me.progbar.pgText = ""
        Me.progbar.pgType = 1
        Me.progbar.Size = New System.Drawing.Size(296, 47)
        Me.progbar.TabIndex = 43
        '
        'fm_MEDIA_CREDIT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 441)
        Me.Controls.Add(Me.cmd_printretry)
        Me.Controls.Add(Me.lab_testmode)
        Me.Controls.Add(Me.cmd_Credit01)
        Me.Controls.Add(Me.txt_Kingaku_hyouji)
        Me.Controls.Add(Me.cmd_cancel)
        Me.Controls.Add(Me.progbar)
        Me.Controls.Add(Me.cmd_Unionpay)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chk_TrainingMode)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmd_JpoCredit02)
        Me.Controls.Add(Me.cmd_JpoCredit01)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_securityLimit)
        Me.Controls.Add(Me.txt_mes)
        Me.Controls.Add(Me.cmd_shuryo)
        Me.Controls.Add(Me.lab_kessaikin)
        Me.Controls.Add(Me.txt_Kingaku)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_seqNO)
        Me.Controls.Add(Me.lab_credit)
        Me.Controls.Add(Me.AxOPOSCAT)
        Me.Controls.Add(Me.lab_Credit01)
        Me.Name = "fm_MEDIA_CREDIT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "クレジット"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxOPOSCAT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lab_kessaikin As System.Windows.Forms.Label
    Friend WithEvents txt_Kingaku As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_seqNO As System.Windows.Forms.TextBox
    Friend WithEvents cmd_shuryo As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txt_mes As System.Windows.Forms.TextBox
    Friend WithEvents txt_securityLimit As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmd_JpoCredit02 As System.Windows.Forms.Button
    Friend WithEvents cmd_JpoCredit01 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chk_TrainingMode As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmd_Unionpay As System.Windows.Forms.Button
    Friend WithEvents lab_credit As System.Windows.Forms.Label
    Friend WithEvents progbar As poscad.ucProg
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents txt_Kingaku_hyouji As System.Windows.Forms.TextBox
    Friend WithEvents AxOPOSCAT As AxOposCAT_VescaCO.AxOPOSCAT_VESCA
    Friend WithEvents cmd_Credit01 As System.Windows.Forms.Button
    Friend WithEvents lab_Credit01 As System.Windows.Forms.Label
    Friend WithEvents lab_testmode As System.Windows.Forms.Label
    Friend WithEvents Timer_close As System.Windows.Forms.Timer
    Friend WithEvents cmd_printretry As System.Windows.Forms.Button
End Class
