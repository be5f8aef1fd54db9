<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fm_Menu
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_ulimit = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Kingaku = New System.Windows.Forms.TextBox()
        Me.cmd_shuryo = New System.Windows.Forms.Button()
        Me.cmd_emony = New System.Windows.Forms.Button()
        Me.cmd_credit = New System.Windows.Forms.Button()
        Me.lab_menu01 = New System.Windows.Forms.Label()
        Me.txt_kingaku_hyouji = New System.Windows.Forms.TextBox()
        Me.txt_ulimit_hyouji = New System.Windows.Forms.TextBox()
        Me.lab_testmode = New System.Windows.Forms.Label()
        Me.cmd_eMShorimiryou = New System.Windows.Forms.Button()
        Me.chk_mishori = New System.Windows.Forms.CheckBox()
        Me.txt_cService = New System.Windows.Forms.TextBox()
        Me.cmd_qr = New System.Windows.Forms.Button()
        Me.lab_ver = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 12)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "クレジットサインなし設定金額"
        '
        'txt_ulimit
        '
        Me.txt_ulimit.Location = New System.Drawing.Point(46, 60)
        Me.txt_ulimit.Name = "txt_ulimit"
        Me.txt_ulimit.Size = New System.Drawing.Size(69, 19)
        Me.txt_ulimit.TabIndex = 30
        Me.txt_ulimit.Text = "1"
        Me.txt_ulimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_ulimit.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(230, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 19)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "決済金額"
        '
        'txt_Kingaku
        '
        Me.txt_Kingaku.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_Kingaku.Location = New System.Drawing.Point(501, 24)
        Me.txt_Kingaku.Name = "txt_Kingaku"
        Me.txt_Kingaku.Size = New System.Drawing.Size(156, 22)
        Me.txt_Kingaku.TabIndex = 28
        Me.txt_Kingaku.Text = "1"
        Me.txt_Kingaku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_Kingaku.Visible = False
        '
        'cmd_shuryo
        '
        Me.cmd_shuryo.BackColor = System.Drawing.Color.Pink
        Me.cmd_shuryo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_shuryo.FlatAppearance.BorderSize = 2
        Me.cmd_shuryo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PaleVioletRed
        Me.cmd_shuryo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_shuryo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_shuryo.Location = New System.Drawing.Point(475, 176)
        Me.cmd_shuryo.Name = "cmd_shuryo"
        Me.cmd_shuryo.Size = New System.Drawing.Size(197, 73)
        Me.cmd_shuryo.TabIndex = 53
        Me.cmd_shuryo.Text = "終了"
        Me.cmd_shuryo.UseVisualStyleBackColor = False
        '
        'cmd_emony
        '
        Me.cmd_emony.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_emony.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_emony.FlatAppearance.BorderSize = 2
        Me.cmd_emony.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_emony.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_emony.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_emony.Location = New System.Drawing.Point(253, 85)
        Me.cmd_emony.Name = "cmd_emony"
        Me.cmd_emony.Size = New System.Drawing.Size(197, 73)
        Me.cmd_emony.TabIndex = 52
        Me.cmd_emony.Text = "電子マネー"
        Me.cmd_emony.UseVisualStyleBackColor = False
        '
        'cmd_credit
        '
        Me.cmd_credit.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_credit.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_credit.FlatAppearance.BorderSize = 2
        Me.cmd_credit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_credit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_credit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_credit.Location = New System.Drawing.Point(27, 85)
        Me.cmd_credit.Name = "cmd_credit"
        Me.cmd_credit.Size = New System.Drawing.Size(197, 73)
        Me.cmd_credit.TabIndex = 51
        Me.cmd_credit.Text = "クレジット"
        Me.cmd_credit.UseVisualStyleBackColor = False
        '
        'lab_menu01
        '
        Me.lab_menu01.Location = New System.Drawing.Point(10, 8)
        Me.lab_menu01.Name = "lab_menu01"
        Me.lab_menu01.Size = New System.Drawing.Size(666, 245)
        Me.lab_menu01.TabIndex = 54
        Me.lab_menu01.Text = " "
        '
        'txt_kingaku_hyouji
        '
        Me.txt_kingaku_hyouji.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_kingaku_hyouji.Location = New System.Drawing.Point(321, 18)
        Me.txt_kingaku_hyouji.Name = "txt_kingaku_hyouji"
        Me.txt_kingaku_hyouji.ReadOnly = True
        Me.txt_kingaku_hyouji.Size = New System.Drawing.Size(156, 31)
        Me.txt_kingaku_hyouji.TabIndex = 55
        Me.txt_kingaku_hyouji.Text = "1"
        Me.txt_kingaku_hyouji.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_ulimit_hyouji
        '
        Me.txt_ulimit_hyouji.Location = New System.Drawing.Point(46, 35)
        Me.txt_ulimit_hyouji.Name = "txt_ulimit_hyouji"
        Me.txt_ulimit_hyouji.ReadOnly = True
        Me.txt_ulimit_hyouji.Size = New System.Drawing.Size(69, 19)
        Me.txt_ulimit_hyouji.TabIndex = 56
        Me.txt_ulimit_hyouji.Text = "1"
        Me.txt_ulimit_hyouji.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab_testmode
        '
        Me.lab_testmode.AutoSize = True
        Me.lab_testmode.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lab_testmode.Location = New System.Drawing.Point(12, 221)
        Me.lab_testmode.Name = "lab_testmode"
        Me.lab_testmode.Size = New System.Drawing.Size(225, 19)
        Me.lab_testmode.TabIndex = 57
        Me.lab_testmode.Text = "トレーニングモードで実行中"
        Me.lab_testmode.Visible = False
        '
        'cmd_eMShorimiryou
        '
        Me.cmd_eMShorimiryou.BackColor = System.Drawing.Color.Yellow
        Me.cmd_eMShorimiryou.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_eMShorimiryou.FlatAppearance.BorderSize = 2
        Me.cmd_eMShorimiryou.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Olive
        Me.cmd_eMShorimiryou.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_eMShorimiryou.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_eMShorimiryou.Location = New System.Drawing.Point(253, 176)
        Me.cmd_eMShorimiryou.Name = "cmd_eMShorimiryou"
        Me.cmd_eMShorimiryou.Size = New System.Drawing.Size(197, 73)
        Me.cmd_eMShorimiryou.TabIndex = 58
        Me.cmd_eMShorimiryou.Text = "電子マネー処理未了"
        Me.cmd_eMShorimiryou.UseVisualStyleBackColor = False
        Me.cmd_eMShorimiryou.Visible = False
        '
        'chk_mishori
        '
        Me.chk_mishori.AutoSize = True
        Me.chk_mishori.Location = New System.Drawing.Point(596, 54)
        Me.chk_mishori.Name = "chk_mishori"
        Me.chk_mishori.Size = New System.Drawing.Size(61, 16)
        Me.chk_mishori.TabIndex = 73
        Me.chk_mishori.Text = "Mishori"
        Me.chk_mishori.UseVisualStyleBackColor = True
        Me.chk_mishori.Visible = False
        '
        'txt_cService
        '
        Me.txt_cService.Location = New System.Drawing.Point(506, 51)
        Me.txt_cService.Name = "txt_cService"
        Me.txt_cService.Size = New System.Drawing.Size(84, 19)
        Me.txt_cService.TabIndex = 72
        Me.txt_cService.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_cService.Visible = False
        '
        'cmd_qr
        '
        Me.cmd_qr.BackColor = System.Drawing.Color.Aquamarine
        Me.cmd_qr.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.cmd_qr.FlatAppearance.BorderSize = 2
        Me.cmd_qr.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSeaGreen
        Me.cmd_qr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_qr.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd_qr.Location = New System.Drawing.Point(475, 85)
        Me.cmd_qr.Name = "cmd_qr"
        Me.cmd_qr.Size = New System.Drawing.Size(197, 73)
        Me.cmd_qr.TabIndex = 74
        Me.cmd_qr.Text = "ＱＲ"
        Me.cmd_qr.UseVisualStyleBackColor = False
        '
        'lab_ver
        '
        Me.lab_ver.AutoSize = True
        Me.lab_ver.Location = New System.Drawing.Point(6, 245)
        Me.lab_ver.Name = "lab_ver"
        Me.lab_ver.Size = New System.Drawing.Size(43, 12)
        Me.lab_ver.TabIndex = 75
        Me.lab_ver.Text = "Lab_ver"
        '
        'fm_Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 261)
        Me.Controls.Add(Me.lab_ver)
        Me.Controls.Add(Me.cmd_qr)
        Me.Controls.Add(Me.chk_mishori)
        Me.Controls.Add(Me.txt_cService)
        Me.Controls.Add(Me.cmd_eMShorimiryou)
        Me.Controls.Add(Me.lab_testmode)
        Me.Controls.Add(Me.txt_ulimit_hyouji)
        Me.Controls.Add(Me.txt_kingaku_hyouji)
        Me.Controls.Add(Me.cmd_shuryo)
        Me.Controls.Add(Me.cmd_emony)
        Me.Controls.Add(Me.cmd_credit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_ulimit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_Kingaku)
        Me.Controls.Add(Me.lab_menu01)
        Me.Name = "fm_Menu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "決済メニュー"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_ulimit As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_Kingaku As TextBox
    Friend WithEvents cmd_shuryo As Button
    Friend WithEvents cmd_emony As Button
    Friend WithEvents cmd_credit As Button
    Friend WithEvents lab_menu01 As Label
    Friend WithEvents txt_kingaku_hyouji As TextBox
    Friend WithEvents txt_ulimit_hyouji As TextBox
    Friend WithEvents lab_testmode As Label
    Friend WithEvents cmd_eMShorimiryou As Button
    Friend WithEvents chk_mishori As CheckBox
    Friend WithEvents txt_cService As TextBox
    Friend WithEvents cmd_qr As Button
    Friend WithEvents lab_ver As Label
End Class
