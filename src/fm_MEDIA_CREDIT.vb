' Runs card payments on a payment terminal through an OPOS CAT control and reports each outcome to
' the register through Kyoutu.Write_UkewatashiData. Each payment button checks the amount, sets
' Kyoutu.KessaiSHU (10 for the two-step credit, 20 for single-step credit and UnionPay, 0 for a
' receipt reprint), starts the progress timer and waits on a pool task for the device call. The
' outcome then arrives through the OutputCompleteEvent, ErrorEvent and ContinueEvent handlers,
' which branch on that shared KessaiSHU value. The device is opened and claimed when the form is
' shown, and released and closed when it closes.
Imports AxOposCAT_VescaCO

Public Class fm_MEDIA_CREDIT
    ''' <summary>
    ''' Counts Timer_close ticks since FromClose_Timer_Start reset it to 0; the application exits
    ''' once it reaches 3.
    ''' </summary>
    Private timer_FromClose As Integer = 0
    ''' <summary>
    ''' Records which layout the Label3 double-click last applied; it starts False, so the first
    ''' double-click shows the two-step credit controls.
    ''' </summary>
    Dim dis_Mode As Boolean = False
    ''' <summary>
    ''' Set by the reprint button and cleared by OutputCompleteEvent, ErrorEvent or a refused reprint
    ''' request. While True, a completed output shows the reprint message and does not start the
    ''' automatic exit.
    ''' </summary>
    Dim RePrint As Boolean = False

    Private Sub cmd_shuryo_Click(sender As Object, e As EventArgs) Handles cmd_shuryo.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' By now FormClosing has already released and closed the device, so disposing only frees the
    ''' form and its controls.
    ''' </summary>
    Private Sub fm_MEDIA_CREDIT_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the shared Kyoutu.ForceStop flag before starting Timer1, because the tick handler
    ''' stops the timer as soon as it finds that flag True.
    ''' </summary>
    Sub Timer_Start()
        Kyoutu.ForceStop = False
        Me.progbar.Value = 0
        Me.progbar.pgText = "端末で処理しています。しばらくおまちください。"
        Me.progbar.Refresh()
        Timer1.Start()
    End Sub

    Sub Timer_Stop()
        ' Setting ForceStop as well as stopping Timer1 means a tick already queued also ends in
        ' Timer_Stop instead of moving the bar.
        Kyoutu.ForceStop = True
        Me.progbar.Value = 0
        Me.progbar.pgText = ""
        Me.progbar.Refresh()
        Timer1.Stop()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Any code that sets Kyoutu.ForceStop ends the animation on the next tick, without calling
        ' Timer_Stop itself.
        If Kyoutu.ForceStop Then
            Timer_Stop()
            Exit Sub
        End If
        ' Moves the bar 10 per tick and wraps after full: from 90 it goes to 100, then 110 is over
        ' 100, so it resets to 0 and the cycle repeats.
        Dim c As Integer = Me.progbar.Value + 10
        If c > 100 Then
            c = 0
        End If
        Me.progbar.Value = c
    End Sub



    'クレジット１回目
    Private Sub cmd_JpoCredit01_Click(sender As Object, e As EventArgs) Handles cmd_JpoCredit01.Click
        '金額の確認
        If Check_Kingaku() = False Then
            MsgBox("金額かクレジットリクエストシーケンス番号が不正です。" & vbCrLf & "（金額は２円以上としてください。）")
            Exit Sub
        End If
        ' Step one of the two-step credit. KessaiSHU 10 makes ContinueEvent keep the card data and
        ' enable step two; step two does not set it again and relies on this value.
        Kyoutu.KessaiSHU = 10
        ' Ksi_DataClear runs here and in the single-step handlers, but not in step two, so what
        ' ContinueEvent stores after step one is still there when step two completes.
        Teisu.Ksi_DataClear()
        Timer_Start()

        Dim reJPOCreditSales As Integer = 0
        Dim cr As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        ' Integer.Parse does not throw here, because Check_Kingaku has just parsed the same text
        ' without error.
        Dim req As Integer = Integer.Parse(Me.txt_seqNO.Text)

        'トレーニングモードの設定
        If chk_TrainingMode.Checked = True Then
            AxOPOSCAT.TrainingMode = True
        Else
            AxOPOSCAT.TrainingMode = False
        End If
        'クレジット（１）をセット
        AxOPOSCAT.PaymentMedia = 1

        'パラメータの設定
        reJPOCreditSales = AxOPOSCAT.SetParameterInformation("lang", "ja")
        ' stepOption "begin" with stepRequest "paymentCondition" asks the terminal only for the
        ' card and payment condition, so account, condition and slip fields go out empty; the
        ' answer comes back through ContinueEvent.
        reJPOCreditSales = AxOPOSCAT.SetParameterInformation("stepOption", "begin")
        reJPOCreditSales = AxOPOSCAT.SetParameterInformation("stepRequest", "paymentCondition")
        reJPOCreditSales = AxOPOSCAT.SetParameterInformation("waitNextTimeout", "60")
        reJPOCreditSales = AxOPOSCAT.SetParameterInformation("AccountNumber", "")
        reJPOCreditSales = AxOPOSCAT.SetParameterInformation("PaymentCondition", "")
        reJPOCreditSales = AxOPOSCAT.SetParameterInformation("securityLimit", "")
        reJPOCreditSales = AxOPOSCAT.SetParameterInformation("NumInstalment", "")
        reJPOCreditSales = AxOPOSCAT.SetParameterInformation("Type", "")
        reJPOCreditSales = AxOPOSCAT.SetParameterInformation("date", "")
        reJPOCreditSales = AxOPOSCAT.SetParameterInformation("SlipNumber", "")

        'リボの場合
        'FirstMonth	初回支払期間	数字
        'FirstAmount	初回支払額	数字
        'NumBonus	ボーナス回数	数字
        'BonusMonth1	ボーナス月１	数字
        'BonusAmount1	ボーナス支払額１	数字
        'BonusMonth2	ボーナス月２	数字
        'BonusAmount2	ボーナス支払額２	数字
        'BonusMonth3	ボーナス月３	数字
        'BonusAmount3	ボーナス支払額３	数字
        'BonusMonth4	ボーナス月４	数字
        'BonusAmount4	ボーナス支払額４	数字
        'BonusMonth5	ボーナス月５	数字
        'BonusAmount5	ボーナス支払額５	数字
        'BonusMonth6	ボーナス月６	数字
        'BonusAmount6	ボーナス支払額６	数字
        AxOPOSCAT.SetParameterInformation("FirstMonth", "")
        ' The revolving and bonus fields are sent empty in step one only; step two does not set
        ' them again.
        AxOPOSCAT.SetParameterInformation("FirstAmount", "")
        AxOPOSCAT.SetParameterInformation("NumBonus", "")
        AxOPOSCAT.SetParameterInformation("BonusMonth1", "")
        AxOPOSCAT.SetParameterInformation("BonusAmount1", "")
        AxOPOSCAT.SetParameterInformation("BonusMonth2", "")
        AxOPOSCAT.SetParameterInformation("BonusAmount2", "")
        AxOPOSCAT.SetParameterInformation("BonusMonth3", "")
        AxOPOSCAT.SetParameterInformation("BonusAmount3", "")
        AxOPOSCAT.SetParameterInformation("BonusMonth4", "")
        AxOPOSCAT.SetParameterInformation("BonusAmount4", "")
        AxOPOSCAT.SetParameterInformation("BonusMonth5", "")
        AxOPOSCAT.SetParameterInformation("BonusAmount5", "")
        AxOPOSCAT.SetParameterInformation("BonusMonth6", "")
        AxOPOSCAT.SetParameterInformation("BonusAmount6", "")

        reJPOCreditSales = AxOPOSCAT.SetParameterInformation("TerminalID", "")
        reJPOCreditSales = AxOPOSCAT.SetParameterInformation("POSTransactionID", "")
        reJPOCreditSales = AxOPOSCAT.SetParameterInformation("apStatusOption", "1")
        ' terminalPrint "true" is sent by every payment handler here, so the terminal prints the
        ' slip rather than this program.
        reJPOCreditSales = AxOPOSCAT.SetParameterInformation("terminalPrint", "true")

        'クレジットタスク開始
        Dim d As Decimal
        ' Decimal.Parse is safe for the same reason as the sequence number. The tax-and-other
        ' amount p is always 0.
        d = Decimal.Parse(txt_Kingaku.Text)
        Dim p As Decimal = 0
        Dim t As Task
        ' The device call runs on a pool thread while this handler waits on t.Wait. Its return
        ' code covers only the call itself; the payment's result is reported later by the event
        ' handlers.
        t = Task.Factory.StartNew(Sub()
                                      reJPOCreditSales = AxOPOSCAT.JPOCreditSales(req, d, p, Kyoutu.Timeout)
                                  End Sub)
        t.Wait()

        ' On success the progress timer keeps running until one of the event handlers stops it;
        ' Command_ErrorDIS stops it on a refused call.
        If reJPOCreditSales <> OPOS_ResultCode.OPOS_SUCCESS Then
            Command_ErrorDIS()
        End If
        Cursor.Current = cr

    End Sub

    '２回目クレジット
    Private Sub cmd_JpoCredit02_Click(sender As Object, e As EventArgs) Handles cmd_JpoCredit02.Click
        ' Step two, enabled only by ContinueEvent after step one. It does not call Check_Kingaku,
        ' clear Ksi or start the progress timer, and it uses the KessaiSHU 10 that step one left.
        Dim ret As Integer = 0

        Dim cr As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        Dim req As Integer = Integer.Parse(Me.txt_seqNO.Text)

        'トレーニングモードの設定
        If chk_TrainingMode.Checked = True Then
            AxOPOSCAT.TrainingMode = True
        Else
            AxOPOSCAT.TrainingMode = False
        End If
        'クレジット（１）をセット
        AxOPOSCAT.PaymentMedia = 1

        'パラメータの設定
        ret = AxOPOSCAT.SetParameterInformation("lang", "ja")
        ' "next" with "transaction" continues the step-one request, and PaymentCondition "10" is
        ' sent as a fixed value.
        ret = AxOPOSCAT.SetParameterInformation("stepOption", "next")
        ret = AxOPOSCAT.SetParameterInformation("stepRequest", "transaction")
        ret = AxOPOSCAT.SetParameterInformation("waitNextTimeout", "60")
        ' The account number is read back from the control's AccountNumber property as it stands
        ' after step one, and sent with the second request.
        ret = AxOPOSCAT.SetParameterInformation("AccountNumber", AxOPOSCAT.AccountNumber)
        ret = AxOPOSCAT.SetParameterInformation("PaymentCondition", "10")
        ' securityLimit comes from the text box that Load filled from Kyoutu.UkeD.uLimit.
        ret = AxOPOSCAT.SetParameterInformation("securityLimit", Me.txt_securityLimit.Text)
        ret = AxOPOSCAT.SetParameterInformation("NumInstalment", "")
        ret = AxOPOSCAT.SetParameterInformation("Type", "")
        ret = AxOPOSCAT.SetParameterInformation("date", "")
        ret = AxOPOSCAT.SetParameterInformation("SlipNumber", "")
        ret = AxOPOSCAT.SetParameterInformation("TerminalID", "")
        ret = AxOPOSCAT.SetParameterInformation("POSTransactionID", "")
        ret = AxOPOSCAT.SetParameterInformation("apStatusOption", "1")
        ret = AxOPOSCAT.SetParameterInformation("terminalPrint", "true")


        'クレジットタスク開始
        Dim d As Decimal = CDec(Val(Me.txt_Kingaku.Text))
        Dim p As Decimal = 0
        Dim t As Task
        t = Task.Factory.StartNew(Sub()
                                      ret = AxOPOSCAT.JPOCreditSales(req, d, p, Kyoutu.Timeout)
                                  End Sub)
        t.Wait()

        If ret <> OPOS_ResultCode.OPOS_SUCCESS Then
            Command_ErrorDIS()
        End If
        Cursor.Current = cr


    End Sub

    '金額の確認
    Public Function Check_Kingaku() As Boolean
        ' Returns False if the sequence number or amount text does not parse, or if the amount is
        ' not above 1. A parse failure also shows the exception message titled with the field
        ' name.
        Dim ret As Boolean = True

        Dim Amount As Decimal = 0
        Dim TaxOthers As Decimal = 0
        Dim req As Integer = 0
        Dim Timeout As Integer = -1
        Dim mes As String = ""
        Try
            ' mes is set before each parse, so the catch can name the field that failed in the
            ' message box title.
            mes = "SequenceNumber"
            req = Integer.Parse(Me.txt_seqNO.Text)
            mes = "Amount"
            Amount = Decimal.Parse(Me.txt_Kingaku.Text)
            mes = "TaxOthers"
            ' TaxOthers and Timeout parse fixed values, so only the sequence number and amount
            ' depend on user input.
            TaxOthers = Decimal.Parse("0")
            mes = "Timeout"
            Timeout = Integer.Parse(Timeout.ToString())
        Catch ex As Exception
            MessageBox.Show(ex.Message, mes)
            ret = False
        Finally
            ' ここは例外終了時に必ず実行されます
        End Try

        ' Checked after the Try as well: a failed amount parse leaves Amount at 0, which also
        ' fails here. For example 1 is rejected, 2 passes, and 1.5 also passes because only values
        ' of 1 or less are refused.
        If Amount <= 1 Then
            ret = False
        End If
        Return ret

    End Function

    ''' <summary>
    ''' Request sequence number from day, 24-hour clock hour, minute and second. For example, day 25
    ''' at 15:07:09 gives 25150709. The largest possible value, 31235959, fits in an Integer.
    ''' </summary>
    Sub Set_SeqNO()
        txt_seqNO.Text = Format(Now, "ddHHmmss")
    End Sub

    Private Sub fm_MEDIA_CREDIT_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every close, including the exit button, releases and closes the device here before
        ' FormClosed disposes the form.
        Device_Release_Close()

    End Sub

    Private Sub fm_MEDIA_CREDIT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Amount and security limit come from the handover data in Kyoutu.UkeD; the display box
        ' shows the amount with thousands separators after a backslash prefix.
        Me.txt_Kingaku.Text = Kyoutu.UkeD.uKingaku
        Me.txt_securityLimit.Text = Kyoutu.UkeD.uLimit
        Me.txt_Kingaku_hyouji.Text = "\" & Format(Kyoutu.UkeD.uKingaku, "#,###")

        ' Step two stays disabled until ContinueEvent reports that step one has read the card.
        Me.cmd_JpoCredit02.Enabled = False

        ' In the device's test mode training mode is pre-checked and the credit labels turn light
        ' cyan; the payment handlers copy the check box into TrainingMode on each request.
        If Kyoutu.DevP.Test_Mode Then
            Me.chk_TrainingMode.Checked = True
            Me.lab_credit.BackColor = Color.LightCyan
            Me.lab_Credit01.BackColor = Color.LightCyan
            Me.lab_testmode.Visible = True
        Else
            Me.chk_TrainingMode.Checked = False
        End If

        ' Gives the first request a sequence number; OutputCompleteEvent and the reprint button
        ' make a new one later.
        Set_SeqNO()
    End Sub

    ''' <summary>
    ''' Returns 0 on success, -1 if Open fails and -2 if Claim fails. On either failure the payment
    ''' and cancel buttons are disabled, so no request is sent to an unopened or unclaimed device.
    ''' </summary>
    Public Function Device_Open_Claim() As Integer
        Dim ret As Integer
        Dim JpoRC As Integer

        ret = 0
        JpoRC = Me.AxOPOSCAT.Open("Vesca.CAT.001")
        txt_mes.Clear()
        If JpoRC <> OPOS_ResultCode.OPOS_SUCCESS Then
            ret = -1
            MsgBox("決済端末デバイスのオープンに失敗しました。" & Kyoutu.Tojiru_STR)
            txt_mes.Text = "決済端末デバイスのオープンに失敗しました。" & vbCrLf
        Else
            txt_mes.Text = "決済端末デバイスをオープンしました。" & vbCrLf
        End If

        If ret = 0 Then
            'TCP/IPを設定しないとまともに動作しない
            AxOPOSCAT.TCP_Addr = Kyoutu.DevP.IP_Address
            AxOPOSCAT.TCP_PortNo = Kyoutu.DevP.Port_NO
            JpoRC = Me.AxOPOSCAT.ClaimDevice(Kyoutu.Timeout)
            If JpoRC <> OPOS_ResultCode.OPOS_SUCCESS Then
                ret = -2
                MsgBox("決済端末デバイスのクレームに失敗しました。" & Kyoutu.Tojiru_STR)
                txt_mes.Text = txt_mes.Text & "決済端末デバイスのクレームに失敗しました。" & vbCrLf
                ' The result code is shown both by name and by message, as looked up in Teisu.
                txt_mes.Text = txt_mes.Text & Teisu.ResultCode_GetName(JpoRC) & ":" & Teisu.ResultCode_GetMessage(JpoRC) & vbCrLf
                ' The response detail lines are added only when the terminal returned a response
                ' code.
                If AxOPOSCAT.ResponseCode <> "" Then
                    txt_mes.Text = txt_mes.Text & "  ResponseCode:    [" & AxOPOSCAT.ResponseCode & "]" & vbCrLf
                    txt_mes.Text = txt_mes.Text & "  ErrorcodeDetail: [" & AxOPOSCAT.Errorcodedetail & "]" & vbCrLf
                    txt_mes.Text = txt_mes.Text & "  Message:         [" & AxOPOSCAT.Message & "]"
                End If
            Else
                txt_mes.Text = txt_mes.Text & "決済端末デバイスをクレームしました。"
            End If
        End If

        ' Disables five buttons; the reprint button is not among them.
        If ret <> 0 Then
            cmd_Credit01.Enabled = False
            cmd_Unionpay.Enabled = False
            cmd_JpoCredit01.Enabled = False
            cmd_JpoCredit02.Enabled = False
            cmd_cancel.Enabled = False
        End If

        Return ret
    End Function


    Public Function Device_Release_Close() As Integer
        ' Stops the progress animation first, so nothing keeps ticking after the device is gone.
        ' Returns 0 on success, -1 if only the release fails and -2 if the close fails.
        Timer_Stop()
        Dim ret As Integer
        Dim JpoRC As Integer

        JpoRC = Me.AxOPOSCAT.ReleaseDevice()
        ret = 0
        txt_mes.Clear()
        If JpoRC <> OPOS_ResultCode.OPOS_SUCCESS Then
            ret = -1
            MsgBox("決済端末デバイスのリリースに失敗しました。")
            Me.txt_mes.Text = "決済端末デバイスのリリースに失敗しました。" & vbCrLf
        Else
            Me.txt_mes.Text = "決済端末デバイスをリリースしました。" & vbCrLf
        End If
        ' Close is attempted even when the release failed; if both fail the result is -2, because
        ' the close result overwrites ret.
        JpoRC = Me.AxOPOSCAT.Close()
        If JpoRC <> OPOS_ResultCode.OPOS_SUCCESS Then
            ret = -2
            MsgBox("決済端末デバイスのクローズに失敗しました。")

            Me.txt_mes.Text = Me.txt_mes.Text & "決済端末デバイスをクローズに失敗しました。" & vbCrLf
        Else
            Me.txt_mes.Text = Me.txt_mes.Text & "決済端末デバイスをクローズしました。" & vbCrLf
        End If

        Return ret
    End Function


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Lets the operator reopen and reclaim the device by hand, for example after a failed
        ' claim disabled the payment buttons.
        Device_Open_Claim()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Releases and closes by hand; the form closing calls the same method again.
        Device_Release_Close()
    End Sub

    '銀聯（UnionPay）クレジット　スタート
    Private Sub cmd_Unionpay_Click(sender As Object, e As EventArgs) Handles cmd_Unionpay.Click
        '金額の確認
        If Check_Kingaku() = False Then
            MsgBox("金額かクレジットリクエストシーケンス番号が不正です。" & vbCrLf & "（金額は２円以上としてください。）")
            Exit Sub
        End If
        ' UnionPay shares KessaiSHU 20 with cmd_Credit01, so the same OutputCompleteEvent branch
        ' records the result of both.
        Kyoutu.KessaiSHU = 20

        Timer_Start()
        Teisu.Ksi_DataClear()

        Dim ret As Integer = 0
        Dim cr As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        ' CInt(Val) cannot meet bad text here, because Check_Kingaku has already parsed it.
        Dim req As Integer = CInt(Val(Me.txt_seqNO.Text))
        'トレーニングモードの設定
        If chk_TrainingMode.Checked = True Then
            AxOPOSCAT.TrainingMode = True
        Else
            AxOPOSCAT.TrainingMode = False
        End If
        'ユニオンペイをセット
        AxOPOSCAT.PaymentMedia = 4

        'パラメータの設定
        ret = AxOPOSCAT.SetParameterInformation("lang", "ja")
        ' Only lang and terminalPrint are set for this single request; the two-step parameters are
        ' not sent.
        ret = AxOPOSCAT.SetParameterInformation("terminalPrint", "true")

        'ユニオンペイ用タスク開始
        Dim d As Decimal
        d = Decimal.Parse(txt_Kingaku.Text)
        Dim p As Decimal = 0
        Dim t As Task
        t = Task.Factory.StartNew(Sub()
                                      ' AuthorizeSales is a single request, so no ContinueEvent
                                      ' step follows for it; ContinueEvent acts only on KessaiSHU
                                      ' 10.
                                      ret = AxOPOSCAT.AuthorizeSales(req, d, p, Kyoutu.Timeout)
                                  End Sub)
        t.Wait()

        If ret <> OPOS_ResultCode.OPOS_SUCCESS Then
            Command_ErrorDIS()
        End If
        Cursor.Current = cr
    End Sub

    ''' <summary>
    ''' Shows the control's ResultCode and its message, then the ResponseCode and its text. It stops
    ''' the progress timer before the blocking message box, so the bar does not run on behind it.
    ''' </summary>
    Sub Command_ErrorDIS()

        Me.txt_mes.Clear()
        Me.txt_mes.Text = "ResultCode:" & AxOPOSCAT.ResultCode & vbCrLf
        Me.txt_mes.Text = Me.txt_mes.Text & Teisu.ResultCode_GetMessage(AxOPOSCAT.ResultCode)
        ' InStr gives 0 when "Error" is absent, so an empty response code also passes and is
        ' looked up as Val("") = 0.
        If InStr(AxOPOSCAT.ResponseCode, "Error") = 0 Then
            Me.txt_mes.Text = Me.txt_mes.Text & "ResponseCode:" & AxOPOSCAT.ResponseCode & vbCrLf
            Me.txt_mes.Text = Me.txt_mes.Text & Teisu.ResponseCode_Get(CInt(Val(AxOPOSCAT.ResponseCode)))
        End If
        Timer_Stop()
        MsgBox("エラーが発生した為、決済端末への情報受渡しに失敗しました。詳細はメッセージを確認してください。")
    End Sub

    'キャンセル
    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Dim rep As Integer = 0
        Dim cr As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        ' Kyoutu.KessaiSHU keeps the waiting request's kind: a cancelled request ends in ErrorEvent,
        ' which records the failure, and a sale that the terminal completes anyway is still written.
        'ポーリングタスクの取消
        Dim t As Task
        ' ClearOutput runs on a pool thread and the handler waits for it. Its success means only
        ' that the cancel was sent, not that the sale stopped.
        t = Task.Factory.StartNew(Sub()
                                      rep = AxOPOSCAT.ClearOutput()
                                  End Sub)
        t.Wait()

        If rep = OPOS_ResultCode.OPOS_SUCCESS Then
            txt_mes.Clear()
            ' ErrorEvent looks for the "キャンセルデータを送付" text in this message and appends to it
            ' instead of clearing it, so the notice stays above the terminal's answer.
            txt_mes.Text = "決済端末へキャンセルデータを送付しました。" & vbCrLf & "※決済端末の処理状態により、キャンセルできない場合があります。" & vbCrLf & "　キャンセルできた場合は、メッセージに表示されます。"

        Else
            Command_ErrorDIS()
        End If
        Cursor.Current = cr
    End Sub

    Private Sub fm_MEDIA_CREDIT_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Opening in Shown rather than Load makes any failure message box appear over the visible
        ' form.
        Device_Open_Claim()
        ' Gives Kyoutu the message box, for use by code outside this form.
        Kyoutu.txtMES_SET(txt_mes)

    End Sub

    Private Sub AxOPOSCAT_OutputCompleteEvent(sender As Object, e As _IOPOSCATEvents_OutputCompleteEventEvent) Handles AxOPOSCAT.OutputCompleteEvent
        ' The body runs on the form's thread through Invoke, so it can change controls, timers and
        ' the shared Kyoutu state there.
        Me.Invoke(New MethodInvoker(Sub()
                                        txt_mes.Clear()
                                        txt_mes.Text = "[OutputCompleteEvent]" & vbNewLine
                                        txt_mes.Text = txt_mes.Text & "ResponseCode:    [" & AxOPOSCAT.ResponseCode & "]" & vbNewLine
                                        txt_mes.Text = txt_mes.Text & "  ErrorcodeDetail: [" & AxOPOSCAT.Errorcodedetail & "]"
                                        Timer_Stop()

                                        ' Two-step credit done: the buttons go back to step one,
                                        ' and a new sequence number is made for the next request.
                                        If Kyoutu.KessaiSHU = 10 Then
                                            cmd_JpoCredit01.Enabled = True
                                            cmd_JpoCredit02.Enabled = False
                                            Set_SeqNO()

                                            'brand(ブランド名(半角カナ))
                                            Dim strValue As String = ""
                                            AxOPOSCAT.RetrieveResultInformation("brand", strValue)
                                            Kyoutu.Ksi.Brand = strValue

                                            ' OK records success. Write_UkewatashiData hands the
                                            ' result back to the register.
                                            Kyoutu.Kekka.ok_Ng = MODORI_KEKKA.OK
                                            Kyoutu.Kekka.ServiceName = strValue
                                            Kyoutu.Kekka.wReceiptNO = Kyoutu.UkeD.uReceiptNO
                                            Kyoutu.Kekka.wRegisterNO = Kyoutu.UkeD.uRegisterNO

                                            ' Writes the OK result with the brand as the service
                                            ' name and the receipt and register numbers from the
                                            ' handover data.
                                            Kyoutu.Write_UkewatashiData()

                                        ElseIf Kyoutu.KessaiSHU = 20 Then

                                            ' For single-step credit and UnionPay the card result
                                            ' is copied here; for the two-step credit
                                            ' ContinueEvent copied it after step one.
                                            Kyoutu.Ksi.SequenceNumber = AxOPOSCAT.SequenceNumber
                                            Kyoutu.Ksi.SlipNumber = AxOPOSCAT.SlipNumber
                                            Kyoutu.Ksi.CurrentService = AxOPOSCAT.CurrentService
                                            Kyoutu.Ksi.CardCompanyID = AxOPOSCAT.CardCompanyID

                                            'brand(ブランド名(半角カナ))
                                            Dim strValue As String = ""
                                            AxOPOSCAT.RetrieveResultInformation("brand", strValue)
                                            Kyoutu.Ksi.Brand = strValue

                                            Kyoutu.Kekka.ok_Ng = MODORI_KEKKA.OK
                                            Kyoutu.Kekka.ServiceName = strValue
                                            Kyoutu.Kekka.wReceiptNO = Kyoutu.UkeD.uReceiptNO
                                            Kyoutu.Kekka.wRegisterNO = Kyoutu.UkeD.uRegisterNO

                                            Kyoutu.Write_UkewatashiData()

                                        End If

                                        ' With KessaiSHU 0 after a reprint, neither branch above
                                        ' runs, so no payment result is written and only this
                                        ' message shows.
                                        If RePrint = True Then
                                            MsgBox("レシートの再印刷しました。" & vbCrLf & "リカバリモードが解除されたかご確認ください。")
                                        Else
                                            MsgBox("クレジットカード決済が完了しました。")
                                        End If

                                        ' The automatic exit starts only after a payment; after a
                                        ' reprint the form stays open. RePrint is then cleared
                                        ' either way.
                                        If RePrint = False Then
                                            FromClose_Timer_Start()
                                        End If
                                        RePrint = False

                                    End Sub))

    End Sub

    ''' <summary>
    ''' Any refused or cancelled request ends here. It writes an NG result for every KessaiSHU,
    ''' including 0 after a reprint.
    ''' </summary>
    Private Sub AxOPOSCAT_ErrorEvent(sender As Object, e As _IOPOSCATEvents_ErrorEventEvent) Handles AxOPOSCAT.ErrorEvent
        Me.Invoke(New MethodInvoker(Sub()
                                        ' The cancel notice from cmd_cancel is kept, with the
                                        ' terminal's answer appended below it; any other earlier
                                        ' text is replaced.
                                        If InStr(txt_mes.Text, "キャンセルデータを送付") > 0 Then
                                            txt_mes.Text = txt_mes.Text & vbCrLf
                                        Else
                                            txt_mes.Text = ""
                                        End If
                                        txt_mes.Text = txt_mes.Text & "  ResponseCode:    [" & AxOPOSCAT.ResponseCode & "]" & vbCrLf
                                        txt_mes.Text = txt_mes.Text & "  ErrorcodeDetail: [" & AxOPOSCAT.Errorcodedetail & "]" & vbCrLf
                                        txt_mes.Text = txt_mes.Text & "  Message:         [" & AxOPOSCAT.Message & "]"
                                        Timer_Stop()

                                        ' Only the two-step flow moves its buttons back to step
                                        ' one, so the whole sequence restarts from the first
                                        ' request.
                                        If Kyoutu.KessaiSHU = 10 Then
                                            cmd_JpoCredit01.Enabled = True
                                            cmd_JpoCredit02.Enabled = False
                                        End If

                                        Kyoutu.Kekka.ok_Ng = MODORI_KEKKA.NG
                                        Kyoutu.Kekka.ServiceName = AxOPOSCAT.CurrentService
                                        Kyoutu.Kekka.wReceiptNO = Kyoutu.UkeD.uReceiptNO
                                        Kyoutu.Kekka.wRegisterNO = Kyoutu.UkeD.uRegisterNO
                                        ' NG is written with the control's CurrentService as the
                                        ' service name, together with the receipt and register
                                        ' numbers from the handover data.
                                        Kyoutu.Write_UkewatashiData()

                                        RePrint = False

                                    End Sub))
    End Sub

    ''' <summary>
    ''' The terminal's reply to step one. For KessaiSHU 10 it keeps the card result and switches the
    ''' buttons to step two; for other kinds it only shows the codes and stops the timer.
    ''' </summary>
    Private Sub AxOPOSCAT_ContinueEvent(sender As Object, e As _IOPOSCATEvents_ContinueEventEvent) Handles AxOPOSCAT.ContinueEvent
        Me.Invoke(New MethodInvoker(Sub()
                                        txt_mes.Text = ""
                                        txt_mes.Text = txt_mes.Text & "  ResponseCode:    [" & AxOPOSCAT.ResponseCode & "]" & vbCrLf
                                        txt_mes.Text = txt_mes.Text & "  ErrorcodeDetail: [" & AxOPOSCAT.Errorcodedetail & "]" & vbCrLf
                                        txt_mes.Text = txt_mes.Text & "  Message:         [" & AxOPOSCAT.Message & "]"
                                        Timer_Stop()

                                        If Kyoutu.KessaiSHU = 10 Then

                                            ' These values stay in Kyoutu.Ksi until step two
                                            ' finishes, because step two does not clear them.
                                            Kyoutu.Ksi.SequenceNumber = AxOPOSCAT.SequenceNumber
                                            Kyoutu.Ksi.SlipNumber = AxOPOSCAT.SlipNumber
                                            Kyoutu.Ksi.CurrentService = AxOPOSCAT.CurrentService
                                            Kyoutu.Ksi.CardCompanyID = AxOPOSCAT.CardCompanyID

                                            'brand(ブランド名(半角カナ))
                                            Dim strValue As String = ""
                                            AxOPOSCAT.RetrieveResultInformation("brand", strValue)
                                            Kyoutu.Ksi.Brand = strValue

                                            MsgBox("クレジットカードを確認しました。" & vbCrLf & "続けて「クレジット　２回目(JPOCredit２回目」のボタンをクリックしてください。")
                                            ' Step one is disabled so the same card read is not
                                            ' started twice before step two.
                                            cmd_JpoCredit01.Enabled = False
                                            cmd_JpoCredit02.Enabled = True
                                        End If

                                    End Sub))
    End Sub

    ''' <summary>
    ''' Single-step credit: PaymentMedia 1 with AuthorizeSales, recorded under KessaiSHU 20 like
    ''' UnionPay.
    ''' </summary>
    Private Sub cmd_Credit01_Click(sender As Object, e As EventArgs) Handles cmd_Credit01.Click
        '金額の確認
        If Check_Kingaku() = False Then
            MsgBox("金額かクレジットリクエストシーケンス番号が不正です。" & vbCrLf & "（金額は２円以上としてください。）")
            Exit Sub
        End If
        Kyoutu.KessaiSHU = 20

        Timer_Start()
        Teisu.Ksi_DataClear()

        Dim ret As Integer = 0
        Dim cr As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        Dim req As Integer = CInt(Val(Me.txt_seqNO.Text))
        'トレーニングモードの設定
        If chk_TrainingMode.Checked = True Then
            AxOPOSCAT.TrainingMode = True
        Else
            AxOPOSCAT.TrainingMode = False
        End If
        'クレジットをセット
        AxOPOSCAT.PaymentMedia = 1

        ret = AxOPOSCAT.SetParameterInformation("lang", "ja")

        ret = AxOPOSCAT.SetParameterInformation("terminalPrint", "true")

        'クレジットタスク開始
        Dim d As Decimal
        d = Decimal.Parse(txt_Kingaku.Text)
        Dim p As Decimal = 0
        Dim t As Task
        t = Task.Factory.StartNew(Sub()
                                      ret = AxOPOSCAT.AuthorizeSales(req, d, p, Kyoutu.Timeout)
                                  End Sub)
        t.Wait()

        If ret <> OPOS_ResultCode.OPOS_SUCCESS Then
            Command_ErrorDIS()
        End If
        Cursor.Current = cr
    End Sub

    ''' <summary>
    ''' Resets the count each time, so a second call restarts the full three-tick wait.
    ''' </summary>
    Public Sub FromClose_Timer_Start()
        timer_FromClose = 0
        Timer_close.Start()
    End Sub

    Private Sub Timer_close_Tick(sender As Object, e As EventArgs) Handles Timer_close.Tick
        timer_FromClose += 1
        ' The count is checked after adding, so the exit happens on the third tick after the
        ' start; the wait depends on Timer_close's interval.
        If timer_FromClose >= 3 Then
            Application.Exit()
        End If

    End Sub

    Private Sub txt_seqNO_TextChanged(sender As Object, e As EventArgs) Handles txt_seqNO.TextChanged

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub Label3_DoubleClick(sender As Object, e As EventArgs) Handles Label3.DoubleClick
        ' Switches between two layouts. This branch hides the two-step controls, shrinking them to
        ' narrow widths, and spreads the other buttons across the form.
        If dis_Mode = True Then
            dis_Mode = False
            lab_credit.Location = New Point(50, 59)
            lab_credit.Width = 60
            lab_credit.Height = 224
            lab_credit.Visible = False

            cmd_JpoCredit01.Location = New Point(77, 73)
            cmd_JpoCredit01.Width = 17
            cmd_JpoCredit01.Height = 69
            cmd_JpoCredit01.Visible = False

            PictureBox1.Location = New Point(78, 148)
            PictureBox1.Width = 24
            PictureBox1.Height = 41
            PictureBox1.Visible = False

            cmd_JpoCredit02.Location = New Point(77, 202)
            cmd_JpoCredit02.Width = 17
            cmd_JpoCredit02.Height = 69
            cmd_JpoCredit02.Visible = False

            lab_Credit01.Location = New Point(130, 61)
            lab_Credit01.Width = 587
            lab_Credit01.Height = 121

            cmd_Credit01.Location = New Point(154, 86)
            cmd_Credit01.Width = 179
            cmd_Credit01.Height = 69

            cmd_Unionpay.Location = New Point(520, 86)
            cmd_Unionpay.Width = 179
            cmd_Unionpay.Height = 69

            cmd_printretry.Location = New Point(150, 198)
            cmd_printretry.Width = 179
            cmd_printretry.Height = 69

            cmd_cancel.Location = New Point(335, 198)
            cmd_cancel.Width = 179
            cmd_cancel.Height = 69


            cmd_shuryo.Location = New Point(520, 198)
            cmd_shuryo.Width = 179
            cmd_shuryo.Height = 69


        Else
            ' Shows the two-step controls in the left column and moves the single-step, cancel,
            ' reprint and exit buttons to the right.
            dis_Mode = True
            lab_credit.Location = New Point(50, 59)
            lab_credit.Width = 232
            lab_credit.Height = 224
            lab_credit.Visible = True

            cmd_JpoCredit01.Location = New Point(77, 73)
            cmd_JpoCredit01.Width = 179
            cmd_JpoCredit01.Height = 69
            cmd_JpoCredit01.Visible = True

            PictureBox1.Location = New Point(134, 152)
            PictureBox1.Width = 64
            PictureBox1.Height = 41
            PictureBox1.Visible = True

            cmd_JpoCredit02.Location = New Point(77, 202)
            cmd_JpoCredit02.Width = 179
            cmd_JpoCredit02.Height = 69
            cmd_JpoCredit02.Visible = True

            lab_Credit01.Location = New Point(310, 58)
            lab_Credit01.Width = 232
            lab_Credit01.Height = 98

            cmd_Credit01.Location = New Point(334, 73)
            cmd_Credit01.Width = 179
            cmd_Credit01.Height = 69

            cmd_Unionpay.Location = New Point(591, 73)
            cmd_Unionpay.Width = 179
            cmd_Unionpay.Height = 69

            cmd_printretry.Location = New Point(334, 250)
            cmd_printretry.Width = 179
            cmd_printretry.Height = 69

            cmd_cancel.Location = New Point(334, 177)
            cmd_cancel.Width = 179
            cmd_cancel.Height = 69

            cmd_shuryo.Location = New Point(591, 177)
            cmd_shuryo.Width = 179
            cmd_shuryo.Height = 69
        End If
    End Sub

    Private Sub cmd_printretry_Click(sender As Object, e As EventArgs) Handles cmd_printretry.Click
        Dim rePrintRetry As Integer = 0
        Dim cr As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        ' The reprint gets its own new sequence number, taken from the same text box the payments
        ' use.
        Set_SeqNO()
        Dim req As Integer = Integer.Parse(Me.txt_seqNO.Text)

        ' Set before the call, so OutputCompleteEvent shows the reprint message instead of
        ' closing. KessaiSHU 0 keeps the reprint's completion out of both payment branches.
        RePrint = True
        Kyoutu.KessaiSHU = 0

        Dim t As Task
        t = Task.Factory.StartNew(Sub()
                                      rePrintRetry = AxOPOSCAT.PrintRetry(req)
                                  End Sub)
        t.Wait()
        If rePrintRetry = OPOS_ResultCode.OPOS_SUCCESS Then

        Else
            ' Clearing RePrint on a refused call means the next payment's completion starts the
            ' automatic exit as usual.
            RePrint = False
            Command_ErrorDIS()
        End If
        Cursor.Current = cr

    End Sub
End Class
