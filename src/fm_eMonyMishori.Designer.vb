<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm_eMonyMishori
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fm_eMonyMishori))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmd_shuryo = New System.Windows.Forms.Button()
        Me.cmd_nana_Zandaka = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmd_nana_Receipt = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmd_waon_Rireki = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmd_waon_Receipt = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_mes = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chk_TrainingMode = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_seqNO = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lab_testmode = New System.Windows.Forms.Label()
        Me.cmb_service = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lab_emoney = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmd_shuuryou_seiritu = New System.Windows.Forms.Button()
        Me.txt_sel_Service = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.AxOPOSCAT = New AxOposCAT_VescaCO.AxOPOSCAT_VESCA()
        Me.progbar = New poscad.ucProg()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxOPOSCAT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 167)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(227, 21)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "③　【交通系ＩＣ／ｎａｎａｃｏ】"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(348, 167)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(217, 21)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "③　【楽天Ｅｄｙ／ＷＡＯＮ】"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(676, 167)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(270, 21)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "③　【ｉＤ／ＱＵＩＣＰａｙ／ＰｉＴａＰａ】"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(671, 196)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(300, 144)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "③これらブランドのポストペイ型電子マネーの場合。 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "処理未了＝直前取引不成立となるため、POS/KIO" & _
            "SK側の決済を不成立で確定させ、電子マネー支払取引が失敗した時と同様にお客様へ再度取引を実行して頂いてください。 "
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(25, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(651, 58)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "電子マネーブランド要件では、処理未了が発生した場合の店舗オペレーションとして以下を実行することを義務付けています。 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　①顧客操作型POSの場合は係員呼出しを行う。" & _
            " " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　②係員が処理未了アラームレシート印刷を行う。 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　③以降は、ご利用された電子マネーブランド別の" & _
            "処理を行ってください。"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 196)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(300, 45)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "③残高照会をコールし、処理未了アラームレシートに印字されている取引前残高と残高照会結果とを比較する。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(344, 196)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(300, 33)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "③カード履歴照会をコールし、カード履歴上の直前取引の有無を確認する。 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cmd_shuryo
        '
        Me.cmd_shuryo.BackColor = System.Drawing.Color.Pink
        Me.cmd_shuryo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_shuryo.FlatAppearance.BorderSize = 2
        Me.cmd_shuryo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PaleVioletRed
        Me.cmd_shuryo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_shuryo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_shuryo.Location = New System.Drawing.Point(625, 634)
        Me.cmd_shuryo.Name = "cmd_shuryo"
        Me.cmd_shuryo.Size = New System.Drawing.Size(166, 50)
        Me.cmd_shuryo.TabIndex = 51
        Me.cmd_shuryo.Text = "閉じる"
        Me.cmd_shuryo.UseVisualStyleBackColor = False
        '
        'cmd_nana_Zandaka
        '
        Me.cmd_nana_Zandaka.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_nana_Zandaka.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_nana_Zandaka.FlatAppearance.BorderSize = 2
        Me.cmd_nana_Zandaka.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_nana_Zandaka.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_nana_Zandaka.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_nana_Zandaka.Location = New System.Drawing.Point(180, 237)
        Me.cmd_nana_Zandaka.Name = "cmd_nana_Zandaka"
        Me.cmd_nana_Zandaka.Size = New System.Drawing.Size(136, 54)
        Me.cmd_nana_Zandaka.TabIndex = 52
        Me.cmd_nana_Zandaka.Text = "残高照会"
        Me.cmd_nana_Zandaka.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 314)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(300, 84)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "【残高に差異がある場合】" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "直前取引は成立している。 支払成功レシートデータ取得をコールする。 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "POS" & _
            "/KIOSK側の決済を成立で確定させ、電子マネー支払取引が成立した時と同様に支払成功レシートをお客様へお渡しする。 "
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 468)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(300, 69)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "【残高に差異が無い場合】" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "直前取引は成立していない。 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "POS/KIO" & _
            "SK側の決済を不成立で確定させ、電子マネー支払取引が失敗した時と同様にお客様へ再度取引を実行して頂くよう促す。 "
        '
        'cmd_nana_Receipt
        '
        Me.cmd_nana_Receipt.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_nana_Receipt.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_nana_Receipt.FlatAppearance.BorderSize = 2
        Me.cmd_nana_Receipt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_nana_Receipt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_nana_Receipt.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_nana_Receipt.Location = New System.Drawing.Point(180, 411)
        Me.cmd_nana_Receipt.Name = "cmd_nana_Receipt"
        Me.cmd_nana_Receipt.Size = New System.Drawing.Size(136, 54)
        Me.cmd_nana_Receipt.TabIndex = 55
        Me.cmd_nana_Receipt.Text = "支払成功レシート" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "データ取得"
        Me.cmd_nana_Receipt.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(344, 314)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(300, 84)
        Me.Label10.TabIndex = 56
        Me.Label10.Text = "【直前取引がある場合】" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "取引は成立している。 支払成功レシートデータ取得をコールする。 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "POS" & _
            "/KIOSK側の決済を成立で確定させ、電子マネー支払取引が成立した時と同様に支払成功レシートをお客様へお渡しする。 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cmd_waon_Rireki
        '
        Me.cmd_waon_Rireki.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_waon_Rireki.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_waon_Rireki.FlatAppearance.BorderSize = 2
        Me.cmd_waon_Rireki.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_waon_Rireki.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_waon_Rireki.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_waon_Rireki.Location = New System.Drawing.Point(507, 237)
        Me.cmd_waon_Rireki.Name = "cmd_waon_Rireki"
        Me.cmd_waon_Rireki.Size = New System.Drawing.Size(136, 54)
        Me.cmd_waon_Rireki.TabIndex = 57
        Me.cmd_waon_Rireki.Text = "カード履歴照会"
        Me.cmd_waon_Rireki.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(344, 468)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(300, 67)
        Me.Label11.TabIndex = 58
        Me.Label11.Text = "【直前取引が無い場合】" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "取引は成立していない。 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "POS/KIO" & _
            "SK側の決済を不成立で確定させ、電子マネー支払取引が失敗した時と同様にお客様へ再度取引を実行して頂くよう促す。 "
        '
        'cmd_waon_Receipt
        '
        Me.cmd_waon_Receipt.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_waon_Receipt.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_waon_Receipt.FlatAppearance.BorderSize = 2
        Me.cmd_waon_Receipt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_waon_Receipt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_waon_Receipt.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_waon_Receipt.Location = New System.Drawing.Point(508, 411)
        Me.cmd_waon_Receipt.Name = "cmd_waon_Receipt"
        Me.cmd_waon_Receipt.Size = New System.Drawing.Size(136, 54)
        Me.cmd_waon_Receipt.TabIndex = 59
        Me.cmd_waon_Receipt.Text = "支払成功レシート" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "データ取得"
        Me.cmd_waon_Receipt.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(16, 562)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 16)
        Me.Label12.TabIndex = 62
        Me.Label12.Text = "メッセージ"
        '
        'txt_mes
        '
        Me.txt_mes.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_mes.Location = New System.Drawing.Point(15, 583)
        Me.txt_mes.Multiline = True
        Me.txt_mes.Name = "txt_mes"
        Me.txt_mes.Size = New System.Drawing.Size(604, 104)
        Me.txt_mes.TabIndex = 61
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(729, 460)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(101, 28)
        Me.Button2.TabIndex = 70
        Me.Button2.Text = "Release_Close"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(729, 426)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 28)
        Me.Button1.TabIndex = 69
        Me.Button1.Text = "Open_Claim"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'chk_TrainingMode
        '
        Me.chk_TrainingMode.AutoSize = True
        Me.chk_TrainingMode.Location = New System.Drawing.Point(721, 491)
        Me.chk_TrainingMode.Name = "chk_TrainingMode"
        Me.chk_TrainingMode.Size = New System.Drawing.Size(92, 16)
        Me.chk_TrainingMode.TabIndex = 68
        Me.chk_TrainingMode.Text = "TrainingMode"
        Me.chk_TrainingMode.UseVisualStyleBackColor = True
        Me.chk_TrainingMode.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(836, 491)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 12)
        Me.Label13.TabIndex = 67
        Me.Label13.Text = "SequenceNumber"
        Me.Label13.Visible = False
        '
        'txt_seqNO
        '
        Me.txt_seqNO.Location = New System.Drawing.Point(863, 506)
        Me.txt_seqNO.Name = "txt_seqNO"
        Me.txt_seqNO.Size = New System.Drawing.Size(84, 19)
        Me.txt_seqNO.TabIndex = 66
        Me.txt_seqNO.Text = "1"
        Me.txt_seqNO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_seqNO.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'lab_testmode
        '
        Me.lab_testmode.BackColor = System.Drawing.Color.LightCyan
        Me.lab_testmode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_testmode.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lab_testmode.Location = New System.Drawing.Point(679, 9)
        Me.lab_testmode.Name = "lab_testmode"
        Me.lab_testmode.Size = New System.Drawing.Size(300, 103)
        Me.lab_testmode.TabIndex = 72
        Me.lab_testmode.Text = "トレーニングモードで実行中"
        Me.lab_testmode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lab_testmode.Visible = False
        '
        'cmb_service
        '
        Me.cmb_service.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_service.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb_service.FormattingEnabled = True
        Me.cmb_service.Items.AddRange(New Object() {"ElectronicMoney", "Suica", "Edy", "WAON", "nanaco", "QUICPay", "iD", "PiTaPa"})
        Me.cmb_service.Location = New System.Drawing.Point(392, 121)
        Me.cmb_service.Name = "cmb_service"
        Me.cmb_service.Size = New System.Drawing.Size(192, 27)
        Me.cmb_service.TabIndex = 73
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Yellow
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(517, 36)
        Me.Label14.TabIndex = 74
        Me.Label14.Text = "今回の電子マネー決済で処理未了エラーが発生しました"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(32, 124)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(350, 19)
        Me.Label15.TabIndex = 75
        Me.Label15.Text = "利用された電子マネーブランドを選んでください"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(81, 246)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 41)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 76
        Me.PictureBox1.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(588, 128)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(376, 15)
        Me.Label16.TabIndex = 77
        Me.Label16.Text = "※「ElectronicMoney」の場合は決済端末で選択してください。"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(410, 246)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(64, 41)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 78
        Me.PictureBox2.TabStop = False
        '
        'lab_emoney
        '
        Me.lab_emoney.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lab_emoney.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lab_emoney.Location = New System.Drawing.Point(11, 182)
        Me.lab_emoney.Name = "lab_emoney"
        Me.lab_emoney.Size = New System.Drawing.Size(310, 365)
        Me.lab_emoney.TabIndex = 79
        Me.lab_emoney.Text = " "
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label17.Location = New System.Drawing.Point(339, 180)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(310, 367)
        Me.Label17.TabIndex = 80
        Me.Label17.Text = " "
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label18.Location = New System.Drawing.Point(666, 178)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(310, 368)
        Me.Label18.TabIndex = 81
        Me.Label18.Text = " "
        '
        'cmd_shuuryou_seiritu
        '
        Me.cmd_shuuryou_seiritu.BackColor = System.Drawing.Color.Pink
        Me.cmd_shuuryou_seiritu.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_shuuryou_seiritu.FlatAppearance.BorderSize = 2
        Me.cmd_shuuryou_seiritu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PaleVioletRed
        Me.cmd_shuuryou_seiritu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_shuuryou_seiritu.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_shuuryou_seiritu.Location = New System.Drawing.Point(813, 634)
        Me.cmd_shuuryou_seiritu.Name = "cmd_shuuryou_seiritu"
        Me.cmd_shuuryou_seiritu.Size = New System.Drawing.Size(166, 50)
        Me.cmd_shuuryou_seiritu.TabIndex = 82
        Me.cmd_shuuryou_seiritu.Text = "閉じる（決済成立）"
        Me.cmd_shuuryou_seiritu.UseVisualStyleBackColor = False
        '
        'txt_sel_Service
        '
        Me.txt_sel_Service.Location = New System.Drawing.Point(682, 146)
        Me.txt_sel_Service.Name = "txt_sel_Service"
        Me.txt_sel_Service.Size = New System.Drawing.Size(113, 19)
        Me.txt_sel_Service.TabIndex = 83
        Me.txt_sel_Service.Text = "ElectronicMoney"
        Me.txt_sel_Service.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_sel_Service.Visible = False
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(370, 426)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(132, 39)
        Me.Label19.TabIndex = 84
        Me.Label19.Text = "※最後に発生した処理未了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   データを基にしてレシート" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   データ" & _
            "を生成します"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(42, 426)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(132, 39)
        Me.Label20.TabIndex = 85
        Me.Label20.Text = "※最後に発生した処理未了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   データを基にしてレシート" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   データ" & _
            "を生成します"
        '
        'AxOPOSCAT
        '
        Me.AxOPOSCAT.Enabled = True
        Me.AxOPOSCAT.Location = New System.Drawing.Point(7, 9)
        Me.AxOPOSCAT.Name = "AxOPOSCAT"
        Me.AxOPOSCAT.OcxState = CType(resources.GetObject("AxOPOSCAT.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxOPOSCAT.Size = New System.Drawing.Size(192, 192)
        Me.AxOPOSCAT.TabIndex = 60
        '
        'progbar
        '
        Me.progbar.Location = New System.Drawing.Point(625, 583)
        Me.progbar.Name = "progbar"
        Me.progbar.pgText = ""
        Me.progbar.pgType = 1
        Me.progbar.Size = New System.Drawing.Size(354, 47)
        Me.progbar.TabIndex = 65
        '
        'fm_eMonyMishori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 701)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txt_sel_Service)
        Me.Controls.Add(Me.cmd_shuuryou_seiritu)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cmb_service)
        Me.Controls.Add(Me.lab_testmode)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chk_TrainingMode)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txt_seqNO)
        Me.Controls.Add(Me.progbar)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txt_mes)
        Me.Controls.Add(Me.cmd_waon_Receipt)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmd_waon_Rireki)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmd_nana_Receipt)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmd_nana_Zandaka)
        Me.Controls.Add(Me.cmd_shuryo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lab_emoney)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.AxOPOSCAT)
        Me.Controls.Add(Me.Label18)
        Me.Name = "fm_eMonyMishori"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "電子マネー処理未了"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxOPOSCAT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmd_shuryo As System.Windows.Forms.Button
    Friend WithEvents cmd_nana_Zandaka As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmd_nana_Receipt As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmd_waon_Rireki As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmd_waon_Receipt As System.Windows.Forms.Button
    Friend WithEvents AxOPOSCAT As AxOposCAT_VescaCO.AxOPOSCAT_VESCA
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_mes As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chk_TrainingMode As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_seqNO As System.Windows.Forms.TextBox
    Friend WithEvents progbar As poscad.ucProg
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lab_testmode As System.Windows.Forms.Label
    Friend WithEvents cmb_service As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lab_emoney As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmd_shuuryou_seiritu As System.Windows.Forms.Button
    Friend WithEvents txt_sel_Service As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
End Class
