''' <summary>
''' Presents a payment menu that, on load, fills the amount and limit fields from Kyoutu.UkeD only
''' when both Kyoutu.Read_INI and Kyoutu.Get_CommanLine return 0; otherwise it disables the three
''' payment buttons. The credit and e-money buttons open modal forms, and after the e-money form
''' closes, chk_mishori decides whether fm_eMonyMishori opens with the service taken from
''' txt_cService. The QR button runs qr_payment.exe from the executable's folder with the UkeD
''' values, waits for it to exit, then ends the application. Test mode adds a label and a button
''' that opens fm_eMonyMishori directly.
''' </summary>
Public Class fm_Menu
    '------------------------------------------------------------------------------------------------------
    'フォームイベント
    '------------------------------------------------------------------------------------------------------
    'フォームクロース
    Private Sub fm_Menu_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'フォームの破棄
        Dispose()
    End Sub
    '------------------------------------------------------------------------------------------------------
    'コントロールイベント
    '------------------------------------------------------------------------------------------------------
    'フォームロード
    Private Sub fm_Menu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'iniファイルの読み込み
        If Kyoutu.Read_INI() = 0 Then
            ' Get_CommanLine is called only after Read_INI has returned 0.
            If Kyoutu.Get_CommanLine = 0 Then
                '受渡データから値をセット
                txt_Kingaku.Text = Kyoutu.UkeD.uKingaku
                txt_ulimit.Text = Kyoutu.UkeD.uLimit
                ' Format with "#,###" turns 12345 into "\12,345"; a zero amount yields just "\".
                txt_kingaku_hyouji.Text = "\" & Format(Kyoutu.UkeD.uKingaku, "#,###")
                txt_ulimit_hyouji.Text = "\" & Format(Kyoutu.UkeD.uLimit, "#,###")
            Else
                ' The exit button stays enabled, so the user can still close the form.
                cmd_credit.Enabled = False
                cmd_emony.Enabled = False
                cmd_qr.Enabled = False
                MsgBox("受渡しデータの取得に失敗しました。" & vbCrLf & "「終了」ボタンをクリックして、もう一度実行を試してください。")
            End If
        Else
            cmd_credit.Enabled = False
            cmd_emony.Enabled = False
            cmd_qr.Enabled = False
            MsgBox("ＩＮＩファイルの読み込みに失敗しました。" & vbCrLf & "「終了」ボタンをクリックして、もう一度実行を試してください。")
        End If
        'テストモード設定の場合
        If Kyoutu.DevP.Test_Mode = True Then
            ' This block runs even when loading failed, so the test button can still be used.
            lab_menu01.BackColor = Color.LightCyan
            lab_testmode.Visible = True
            cmd_eMShorimiryou.Visible = True
        End If
    End Sub

    '終了ボタンクリック
    Private Sub cmd_shuryo_Click(sender As Object, e As EventArgs) Handles cmd_shuryo.Click
        Me.Close()
    End Sub

    Private Sub cmd_credit_Click(sender As Object, e As EventArgs) Handles cmd_credit.Click
        fm_MEDIA_CREDIT.ShowDialog()
    End Sub

    Private Sub cmd_emony_Click(sender As Object, e As EventArgs) Handles cmd_emony.Click

        fm_EMoney.ShowDialog()
        ' The checkbox and txt_cService are read only after the e-money dialog has closed.
        If chk_mishori.Checked = True Then
            fm_eMonyMishori.txt_sel_Service.Text = txt_cService.Text
            fm_eMonyMishori.ShowDialog()
        End If


    End Sub

    Private Sub cmd_eMShorimiryou_Click(sender As Object, e As EventArgs) Handles cmd_eMShorimiryou.Click

        fm_eMonyMishori.ShowDialog()

    End Sub

    Private Sub fm_Menu_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Shown fires after Load, so the version text is set once the form is first displayed.
        lab_ver.Text = Kyoutu.serVer
    End Sub

    Private Sub cmd_qr_Click(sender As Object, e As EventArgs) Handles cmd_qr.Click
        Dim q_result As Boolean = True
        Dim app As String = My.Application.Info.DirectoryPath & "\qr_payment.exe"
        Dim processInfo As ProcessStartInfo = New ProcessStartInfo()
        processInfo.FileName = app
        ' The values are joined with commas and no quotes, for example "1000,5000,R1,N1".
        processInfo.Arguments = Kyoutu.UkeD.uKingaku & "," & Kyoutu.UkeD.uLimit & "," & Kyoutu.UkeD.uReceiptNO & "," & Kyoutu.UkeD.uRegisterNO
        Try
            ' WaitForExit blocks the menu's UI thread until qr_payment.exe exits.
            Using exeProcess As Process = Process.Start(processInfo)
                exeProcess.WaitForExit()
            End Using
        Catch ex As Exception
            MsgBox("ＱＲ決済のアプリケーションを起動できませんでした。")
            q_result = False
        End Try

        ' If the launch failed, the menu stays open; otherwise End terminates the whole
        ' application.
        If q_result = False Then
            Exit Sub
        End If
        End
    End Sub
End Class
