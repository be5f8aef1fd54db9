<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm_EMoney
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm_EMoney))
        Me.cmd_hanbetu = New System.Windows.Forms.Button()
        Me.cmd_suika = New System.Windows.Forms.Button()
        Me.cmd_edy = New System.Windows.Forms.Button()
        Me.cmd_waon = New System.Windows.Forms.Button()
        Me.cmd_nanako = New System.Windows.Forms.Button()
        Me.cmd_quicpay = New System.Windows.Forms.Button()
        Me.cmd_id = New System.Windows.Forms.Button()
        Me.cmd_pitapa = New System.Windows.Forms.Button()
        Me.cmd_applepay = New System.Windows.Forms.Button()
        Me.cmd_cancel = New System.Windows.Forms.Button()
        Me.cmd_shuryo = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_mes = New System.Windows.Forms.TextBox()
        Me.lab_kessaikin = New System.Windows.Forms.Label()
        Me.txt_Kingaku = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chk_TrainingMode = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_securityLimit = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_seqNO = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.chk_TF_Error = New System.Windows.Forms.CheckBox()
        Me.txt_Kingaku_hyouji = New System.Windows.Forms.TextBox()
        Me.lab_emoney = New System.Windows.Forms.Label()
        Me.lab_testmode = New System.Windows.Forms.Label()
        Me.Timer_close = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Mishori = New System.Windows.Forms.Timer(Me.components)
        Me.txt_cService = New System.Windows.Forms.TextBox()
        Me.chk_mishori = New System.Windows.Forms.CheckBox()
        Me.cmd_printretry = New System.Windows.Forms.Button()
        Me.AxOPOSCAT = New AxOposCAT_VescaCO.AxOPOSCAT_VESCA()
        Me.progbar = New poscad.ucProg()
        CType(Me.AxOPOSCAT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_hanbetu
        '
        Me.cmd_hanbetu.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_hanbetu.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_hanbetu.FlatAppearance.BorderSize = 2
        Me.cmd_hanbetu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_hanbetu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_hanbetu.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_hanbetu.Location = New System.Drawing.Point(29, 43)
        Me.cmd_hanbetu.Name = "cmd_hanbetu"
        Me.cmd_hanbetu.Size = New System.Drawing.Size(166, 64)
        Me.cmd_hanbetu.TabIndex = 41
        Me.cmd_hanbetu.Text = "端末で判別"
        Me.cmd_hanbetu.UseVisualStyleBackColor = False
        '
        'cmd_suika
        '
        Me.cmd_suika.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_suika.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_suika.FlatAppearance.BorderSize = 2
        Me.cmd_suika.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_suika.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_suika.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_suika.Location = New System.Drawing.Point(227, 43)
        Me.cmd_suika.Name = "cmd_suika"
        Me.cmd_suika.Size = New System.Drawing.Size(166, 64)
        Me.cmd_suika.TabIndex = 42
        Me.cmd_suika.Text = "交通系IC"
        Me.cmd_suika.UseVisualStyleBackColor = False
        '
        'cmd_edy
        '
        Me.cmd_edy.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_edy.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_edy.FlatAppearance.BorderSize = 2
        Me.cmd_edy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_edy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_edy.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_edy.Location = New System.Drawing.Point(427, 43)
        Me.cmd_edy.Name = "cmd_edy"
        Me.cmd_edy.Size = New System.Drawing.Size(166, 64)
        Me.cmd_edy.TabIndex = 43
        Me.cmd_edy.Text = "Ｅｄｙ"
        Me.cmd_edy.UseVisualStyleBackColor = False
        '
        'cmd_waon
        '
        Me.cmd_waon.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_waon.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_waon.FlatAppearance.BorderSize = 2
        Me.cmd_waon.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_waon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_waon.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_waon.Location = New System.Drawing.Point(631, 43)
        Me.cmd_waon.Name = "cmd_waon"
        Me.cmd_waon.Size = New System.Drawing.Size(166, 64)
        Me.cmd_waon.TabIndex = 44
        Me.cmd_waon.Text = "ＷＡＯＮ"
        Me.cmd_waon.UseVisualStyleBackColor = False
        '
        'cmd_nanako
        '
        Me.cmd_nanako.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_nanako.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_nanako.FlatAppearance.BorderSize = 2
        Me.cmd_nanako.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_nanako.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_nanako.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_nanako.Location = New System.Drawing.Point(29, 125)
        Me.cmd_nanako.Name = "cmd_nanako"
        Me.cmd_nanako.Size = New System.Drawing.Size(166, 64)
        Me.cmd_nanako.TabIndex = 45
        Me.cmd_nanako.Text = "ｎａｎａｋｏ"
        Me.cmd_nanako.UseVisualStyleBackColor = False
        '
        'cmd_quicpay
        '
        Me.cmd_quicpay.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_quicpay.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_quicpay.FlatAppearance.BorderSize = 2
        Me.cmd_quicpay.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_quicpay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_quicpay.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_quicpay.Location = New System.Drawing.Point(227, 125)
        Me.cmd_quicpay.Name = "cmd_quicpay"
        Me.cmd_quicpay.Size = New System.Drawing.Size(166, 64)
        Me.cmd_quicpay.TabIndex = 46
        Me.cmd_quicpay.Text = "ＱＵＩＣＰａｙ"
        Me.cmd_quicpay.UseVisualStyleBackColor = False
        '
        'cmd_id
        '
        Me.cmd_id.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_id.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_id.FlatAppearance.BorderSize = 2
        Me.cmd_id.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_id.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_id.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_id.Location = New System.Drawing.Point(427, 125)
        Me.cmd_id.Name = "cmd_id"
        Me.cmd_id.Size = New System.Drawing.Size(166, 64)
        Me.cmd_id.TabIndex = 47
        Me.cmd_id.Text = "ｉＤ"
        Me.cmd_id.UseVisualStyleBackColor = False
        '
        'cmd_pitapa
        '
        Me.cmd_pitapa.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_pitapa.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_pitapa.FlatAppearance.BorderSize = 2
        Me.cmd_pitapa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_pitapa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_pitapa.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_pitapa.Location = New System.Drawing.Point(29, 201)
        Me.cmd_pitapa.Name = "cmd_pitapa"
        Me.cmd_pitapa.Size = New System.Drawing.Size(166, 64)
        Me.cmd_pitapa.TabIndex = 48
        Me.cmd_pitapa.Text = "ＰｉＴａＰａ"
        Me.cmd_pitapa.UseVisualStyleBackColor = False
        Me.cmd_pitapa.Visible = False
        '
        'cmd_applepay
        '
        Me.cmd_applepay.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_applepay.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_applepay.FlatAppearance.BorderSize = 2
        Me.cmd_applepay.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_applepay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_applepay.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_applepay.Location = New System.Drawing.Point(631, 125)
        Me.cmd_applepay.Name = "cmd_applepay"
        Me.cmd_applepay.Size = New System.Drawing.Size(166, 64)
        Me.cmd_applepay.TabIndex = 49
        Me.cmd_applepay.Text = "ＡｐｐｌｅＰａｙ"
        Me.cmd_applepay.UseVisualStyleBackColor = False
        '
        'cmd_cancel
        '
        Me.cmd_cancel.BackColor = System.Drawing.Color.Gold
        Me.cmd_cancel.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_cancel.FlatAppearance.BorderSize = 2
        Me.cmd_cancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGoldenrod
        Me.cmd_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_cancel.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_cancel.Location = New System.Drawing.Point(427, 201)
        Me.cmd_cancel.Name = "cmd_cancel"
        Me.cmd_cancel.Size = New System.Drawing.Size(166, 64)
        Me.cmd_cancel.TabIndex = 51
        Me.cmd_cancel.Text = "電子マネー" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "キャンセル"
        Me.cmd_cancel.UseVisualStyleBackColor = False
        '
        'cmd_shuryo
        '
        Me.cmd_shuryo.BackColor = System.Drawing.Color.Pink
        Me.cmd_shuryo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_shuryo.FlatAppearance.BorderSize = 2
        Me.cmd_shuryo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PaleVioletRed
        Me.cmd_shuryo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_shuryo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_shuryo.Location = New System.Drawing.Point(631, 201)
        Me.cmd_shuryo.Name = "cmd_shuryo"
        Me.cmd_shuryo.Size = New System.Drawing.Size(166, 64)
        Me.cmd_shuryo.TabIndex = 50
        Me.cmd_shuryo.Text = "閉じる"
        Me.cmd_shuryo.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 295)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 16)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "メッセージ"
        '
        'txt_mes
        '
        Me.txt_mes.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_mes.Location = New System.Drawing.Point(7, 316)
        Me.txt_mes.Multiline = True
        Me.txt_mes.Name = "txt_mes"
        Me.txt_mes.Size = New System.Drawing.Size(475, 104)
        Me.txt_mes.TabIndex = 52
        '
        'lab_kessaikin
        '
        Me.lab_kessaikin.AutoSize = True
        Me.lab_kessaikin.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lab_kessaikin.Location = New System.Drawing.Point(3, 9)
        Me.lab_kessaikin.Name = "lab_kessaikin"
        Me.lab_kessaikin.Size = New System.Drawing.Size(160, 19)
        Me.lab_kessaikin.TabIndex = 57
        Me.lab_kessaikin.Text = "決済金額（税込み）"
        '
        'txt_Kingaku
        '
        Me.txt_Kingaku.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_Kingaku.Location = New System.Drawing.Point(683, 257)
        Me.txt_Kingaku.Name = "txt_Kingaku"
        Me.txt_Kingaku.Size = New System.Drawing.Size(150, 26)
        Me.txt_Kingaku.TabIndex = 56
        Me.txt_Kingaku.Text = "1"
        Me.txt_Kingaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_Kingaku.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(614, 289)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(101, 28)
        Me.Button2.TabIndex = 64
        Me.Button2.Text = "Release_Close"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(507, 289)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 28)
        Me.Button1.TabIndex = 63
        Me.Button1.Text = "Open_Claim"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'chk_TrainingMode
        '
        Me.chk_TrainingMode.AutoSize = True
        Me.chk_TrainingMode.Location = New System.Drawing.Point(457, 413)
        Me.chk_TrainingMode.Name = "chk_TrainingMode"
        Me.chk_TrainingMode.Size = New System.Drawing.Size(92, 16)
        Me.chk_TrainingMode.TabIndex = 62
        Me.chk_TrainingMode.Text = "TrainingMode"
        Me.chk_TrainingMode.UseVisualStyleBackColor = True
        Me.chk_TrainingMode.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(717, 378)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 12)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "securityLimit"
        Me.Label2.Visible = False
        '
        'txt_securityLimit
        '
        Me.txt_securityLimit.Location = New System.Drawing.Point(744, 393)
        Me.txt_securityLimit.Name = "txt_securityLimit"
        Me.txt_securityLimit.Size = New System.Drawing.Size(84, 19)
        Me.txt_securityLimit.TabIndex = 60
        Me.txt_securityLimit.Text = "15000"
        Me.txt_securityLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_securityLimit.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(604, 378)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 12)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "SequenceNumber"
        Me.Label1.Visible = False
        '
        'txt_seqNO
        '
        Me.txt_seqNO.Location = New System.Drawing.Point(631, 393)
        Me.txt_seqNO.Name = "txt_seqNO"
        Me.txt_seqNO.Size = New System.Drawing.Size(84, 19)
        Me.txt_seqNO.TabIndex = 58
        Me.txt_seqNO.Text = "1"
        Me.txt_seqNO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_seqNO.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'chk_TF_Error
        '
        Me.chk_TF_Error.AutoSize = True
        Me.chk_TF_Error.Location = New System.Drawing.Point(457, 400)
        Me.chk_TF_Error.Name = "chk_TF_Error"
        Me.chk_TF_Error.Size = New System.Drawing.Size(125, 16)
        Me.chk_TF_Error.TabIndex = 65
        Me.chk_TF_Error.Text = "TF??-802/803 Error"
        Me.chk_TF_Error.UseVisualStyleBackColor = True
        Me.chk_TF_Error.Visible = False
        '
        'txt_Kingaku_hyouji
        '
        Me.txt_Kingaku_hyouji.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_Kingaku_hyouji.Location = New System.Drawing.Point(190, 6)
        Me.txt_Kingaku_hyouji.Name = "txt_Kingaku_hyouji"
        Me.txt_Kingaku_hyouji.ReadOnly = True
        Me.txt_Kingaku_hyouji.Size = New System.Drawing.Size(150, 26)
        Me.txt_Kingaku_hyouji.TabIndex = 66
        Me.txt_Kingaku_hyouji.Text = "1"
        Me.txt_Kingaku_hyouji.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab_emoney
        '
        Me.lab_emoney.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_emoney.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lab_emoney.Location = New System.Drawing.Point(7, 35)
        Me.lab_emoney.Name = "lab_emoney"
        Me.lab_emoney.Size = New System.Drawing.Size(815, 248)
        Me.lab_emoney.TabIndex = 68
        Me.lab_emoney.Text = " "
        '
        'lab_testmode
        '
        Me.lab_testmode.AutoSize = True
        Me.lab_testmode.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lab_testmode.Location = New System.Drawing.Point(346, 9)
        Me.lab_testmode.Name = "lab_testmode"
        Me.lab_testmode.Size = New System.Drawing.Size(225, 19)
        Me.lab_testmode.TabIndex = 69
        Me.lab_testmode.Text = "トレーニングモードで実行中"
        Me.lab_testmode.Visible = False
        '
        'Timer_close
        '
        Me.Timer_close.Interval = 1000
        '
        'Timer_Mishori
        '
        Me.Timer_Mishori.Interval = 1000
        '
        'txt_cService
        '
        Me.txt_cService.Location = New System.Drawing.Point(455, 375)
        Me.txt_cService.Name = "txt_cService"
        Me.txt_cService.Size = New System.Drawing.Size(84, 19)
        Me.txt_cService.TabIndex = 70
        Me.txt_cService.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_cService.Visible = False
        '
        'chk_mishori
        '
        Me.chk_mishori.AutoSize = True
        Me.chk_mishori.Location = New System.Drawing.Point(545, 378)
        Me.chk_mishori.Name = "chk_mishori"
        Me.chk_mishori.Size = New System.Drawing.Size(61, 16)
        Me.chk_mishori.TabIndex = 71
        Me.chk_mishori.Text = "Mishori"
        Me.chk_mishori.UseVisualStyleBackColor = True
        Me.chk_mishori.Visible = False
        '
        'cmd_printretry
        '
        Me.cmd_printretry.BackColor = System.Drawing.Color.Coral
        Me.cmd_printretry.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_printretry.FlatAppearance.BorderSize = 2
        Me.cmd_printretry.FlatAppearance.MouseOverBackColor = System.Drawing.Color.OrangeRed
        Me.cmd_printretry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_printretry.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_printretry.Location = New System.Drawing.Point(227, 201)
        Me.cmd_printretry.Name = "cmd_printretry"
        Me.cmd_printretry.Size = New System.Drawing.Size(166, 64)
        Me.cmd_printretry.TabIndex = 72
        Me.cmd_printretry.Text = "リカバリ状態解除用" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "再印刷"
        Me.cmd_printretry.UseVisualStyleBackColor = False
        '
        'AxOPOSCAT
        '
        Me.AxOPOSCAT.Enabled = True
        Me.AxOPOSCAT.Location = New System.Drawing.Point(24, 6)
        Me.AxOPOSCAT.Name = "AxOPOSCAT"
        Me.AxOPOSCAT.OcxState = CType(resources.GetObject("AxOPOSCAT.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxOPOSCAT.Size = New System.Drawing.Size(192, 192)
        Me.AxOPOSCAT.TabIndex = 67
        '
        'progbar
        '
        Me.progbar.Location = New System.Drawing.Point(487, 316)
        Me.progbar.Name = "progbar"
        Me.progbar.pgText = ""
        Me.progbar.pgType = 1
        Me.progbar.Size = New System.Drawing.Size(341, 47)
        Me.progbar.TabIndex = 54
        '
        'fm_EMoney
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 438)
        Me.Controls.Add(Me.cmd_printretry)
        Me.Controls.Add(Me.chk_mishori)
        Me.Controls.Add(Me.txt_cService)
        Me.Controls.Add(Me.lab_testmode)
        Me.Controls.Add(Me.txt_Kingaku_hyouji)
        Me.Controls.Add(Me.chk_TF_Error)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chk_TrainingMode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_securityLimit)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_seqNO)
        Me.Controls.Add(Me.lab_kessaikin)
        Me.Controls.Add(Me.txt_Kingaku)
        Me.Controls.Add(Me.progbar)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_mes)
        Me.Controls.Add(Me.cmd_cancel)
        Me.Controls.Add(Me.cmd_shuryo)
        Me.Controls.Add(Me.cmd_applepay)
        Me.Controls.Add(Me.cmd_pitapa)
        Me.Controls.Add(Me.cmd_id)
        Me.Controls.Add(Me.cmd_quicpay)
        Me.Controls.Add(Me.cmd_nanako)
        Me.Controls.Add(Me.cmd_waon)
        Me.Controls.Add(Me.cmd_edy)
        Me.Controls.Add(Me.cmd_suika)
        Me.Controls.Add(Me.cmd_hanbetu)
        Me.Controls.Add(Me.AxOPOSCAT)
        Me.Controls.Add(Me.lab_emoney)
        Me.Name = "fm_EMoney"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "電子マネー"
        CType(Me.AxOPOSCAT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd_hanbetu As System.Windows.Forms.Button
    Friend WithEvents cmd_suika As System.Windows.Forms.Button
    Friend WithEvents cmd_edy As System.Windows.Forms.Button
    Friend WithEvents cmd_waon As System.Windows.Forms.Button
    Friend WithEvents cmd_nanako As System.Windows.Forms.Button
    Friend WithEvents cmd_quicpay As System.Windows.Forms.Button
    Friend WithEvents cmd_id As System.Windows.Forms.Button
    Friend WithEvents cmd_pitapa As System.Windows.Forms.Button
    Friend WithEvents cmd_applepay As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents cmd_shuryo As System.Windows.Forms.Button
    Friend WithEvents progbar As ucProg
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_mes As System.Windows.Forms.TextBox
    Friend WithEvents lab_kessaikin As System.Windows.Forms.Label
    Friend WithEvents txt_Kingaku As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chk_TrainingMode As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_securityLimit As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_seqNO As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents chk_TF_Error As System.Windows.Forms.CheckBox
    Friend WithEvents txt_Kingaku_hyouji As System.Windows.Forms.TextBox
    Friend WithEvents AxOPOSCAT As AxOposCAT_VescaCO.AxOPOSCAT_VESCA
    Friend WithEvents lab_emoney As System.Windows.Forms.Label
    Friend WithEvents lab_testmode As System.Windows.Forms.Label
    Friend WithEvents Timer_close As System.Windows.Forms.Timer
    Friend WithEvents Timer_Mishori As System.Windows.Forms.Timer
    Friend WithEvents txt_cService As System.Windows.Forms.TextBox
    Friend WithEvents chk_mishori As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_printretry As System.Windows.Forms.Button
End Class
