''' <summary>
''' Runs one electronic-money payment on an OPOS payment terminal and records its outcome. When the
''' form is shown, the terminal is opened and claimed. Each service button passes a service name to
''' Execute_SubtractValue, which checks the inputs, sets the request parameters and starts
''' SubtractValue on a worker task while the progress bar animates. The terminal later reports the
''' result through OutputCompleteEvent or ErrorEvent; these stop the animation, fill Kekka from the
''' current service and UkeD, write the handover data and start a closing timer. RePrint,
''' Kyoutu.ForceStop and timer_FromClose are shared between the events, the retry button and the
''' timers, and closing the form always releases and closes the device.
''' </summary>
Public Class fm_EMoney

    ''' <summary>
    ''' Tick counter shared by Timer_close and Timer_Mishori; each start routine resets it, and each
    ''' tick handler acts on the second tick after its start.
    ''' </summary>
    Dim timer_FromClose As Integer = 0
    'リトライフラグ
    Private RePrint As Boolean = False

    Private Sub cmd_hanbetu_Click(sender As Object, e As EventArgs) Handles cmd_hanbetu.Click
        ' Passing "ElectronicMoney" is what activates the two ElectronicMoney-only options that
        ' Execute_SubtractValue sets, alarmOption and apStatusOption.
        Execute_SubtractValue("ElectronicMoney")  '電子マネーのタイプが不明なので端末で判別してもらう
    End Sub

    ''' <summary>
    ''' Asks the terminal to abandon the pending request through ClearOutput. Success only means the
    ''' cancel was delivered; whether the payment really stopped is reported later by ErrorEvent,
    ''' which appends to this notice instead of clearing it.
    ''' </summary>
    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Dim iresult As Integer = 0
        Dim wTask As Task
        Dim OldCur As System.Windows.Forms.Cursor
        OldCur = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Resets the shared payment kind to 0, the opposite of the 10 that Execute_SubtractValue
        ' sets when a payment starts.
        Kyoutu.KessaiSHU = 0

        ' Wait blocks until ClearOutput returns, so iresult is set before it is tested below.
        wTask = Task.Factory.StartNew(Sub()
                                          iresult = AxOPOSCAT.ClearOutput()
                                      End Sub)
        wTask.Wait()
        If iresult = OPOS_ResultCode.OPOS_SUCCESS Then
            txt_mes.Clear()
            txt_mes.Text = "決済端末へキャンセルデータを送付しました。" & vbCrLf &
                                "※決済端末の処理状態により、キャンセルできない場合があります。" & vbCrLf &
                                "　キャンセルできた場合は、メッセージに表示されます。"
        Else
            Command_ErrorDIS()
        End If

        System.Windows.Forms.Cursor.Current = OldCur
    End Sub

    ''' <summary>
    ''' Shows the last ResultCode with its text. The ResponseCode and its text are added only when
    ''' the ResponseCode does not contain "Error"; Val turns it into a number for the lookup, so
    ''' "123" becomes 123 and non-numeric text becomes 0. It then stops the animation and tells the
    ''' cashier the handover failed.
    ''' </summary>
    Public Sub Command_ErrorDIS()
        txt_mes.Clear()
        txt_mes.Text = "ResultCode:" & AxOPOSCAT.ResultCode & vbCrLf
        txt_mes.Text = txt_mes.Text + Teisu.ResultCode_GetMessage(AxOPOSCAT.ResultCode)
        If InStr(AxOPOSCAT.ResponseCode, "Error") = 0 Then
            txt_mes.Text = txt_mes.Text + "ResponseCode:" + AxOPOSCAT.ResponseCode + vbCrLf
            txt_mes.Text = txt_mes.Text & Teisu.ResponseCode_Get(Val(AxOPOSCAT.ResponseCode))
        End If
        Timer_Stop()
        MsgBox("エラーが発生した為、決済端末への情報受渡しに失敗しました。詳細はメッセージを確認してください。")
    End Sub

    Private Sub cmd_waon_Click(sender As Object, e As EventArgs) Handles cmd_waon.Click
        Execute_SubtractValue("WAON")
    End Sub

    ''' <summary>
    ''' Returns False, after showing the exception text, when the sequence number is not a whole
    ''' number or the amount is not a decimal. ErrMess is set before each parse so the message
    ''' caption names the step that threw. The tax and timeout steps parse fixed values.
    ''' </summary>
    Public Function Check_Kingaku() As Boolean
        Dim iSeqNo As Integer = 0
        Dim iKingaku As Decimal = 0
        Dim iTaxOthers As Decimal = 0
        Dim iTimeout As Integer = -1
        Dim ErrMess As String = ""
        Dim flag As Boolean = True      'チェック結果

        Try
            'シーケンス番号をチェック
            ErrMess = "SequenceNumber"
            iSeqNo = Int32.Parse(txt_seqNO.Text)

            '金額をチェック
            ErrMess = "Amount"
            iKingaku = Decimal.Parse(txt_Kingaku.Text)

            'その他消費税額をチェック
            ErrMess = "TaxOthers"
            iTaxOthers = Decimal.Parse("0")

            'タイムアウト値
            ErrMess = "Timeout"
            iTimeout = Integer.Parse(iTimeout.ToString)

        Catch ex As Exception
            MessageBox.Show(ex.Message, ErrMess)
            flag = False

        Finally

        End Try
        Return flag
    End Function
    ''' <summary>
    ''' Starts a payment for Service_Name. The order is fixed: validate, start the animation, set
    ''' every request parameter, then call SubtractValue, which reads the parameters already set.
    ''' Its return code only says whether the request was accepted.
    ''' </summary>
    Public Sub Execute_SubtractValue(ByVal Service_Name As String)
        Dim res As Integer
        Dim colName As String    'プロパティー設定用
        Dim colValue As String   'プロパティー設定用
        Dim wTask As Task
        If Check_Kingaku() = False Then
            MsgBox("リクエストシーケンス番号が不正です。")
            Return
        End If

        Timer_Start()
        ' 10 marks a payment in progress until cmd_cancel sets it back to 0.
        Kyoutu.KessaiSHU = 10

        res = 0
        Dim OldCur As System.Windows.Forms.Cursor
        OldCur = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' Val reads the same text Check_Kingaku just parsed, so "15093012" becomes 15093012.
        Dim wSequenceNo As Integer = Val(txt_seqNO.Text)
        ' The training flag follows the checkbox, which Load sets from DevP.Test_Mode.
        If chk_TrainingMode.Checked = True Then
            AxOPOSCAT.TrainingMode = True
        Else
            AxOPOSCAT.TrainingMode = False
        End If

        ' Each parameter is sent as a name and text value pair, one call per field.
        colName = "ServiceName"
        colValue = Service_Name
        res = AxOPOSCAT.SetParameterInformation(colName, colValue)

        colName = "Amount"
        ' The amount is parsed as Decimal and stored back as text, so input "01500" is sent as
        ' "1500".
        colValue = Decimal.Parse(txt_Kingaku.Text)
        res = AxOPOSCAT.SetParameterInformation(colName, colValue)


        ' The deal number and both cancel fields are always sent empty from this form.
        colName = "termDealNumber"
        colValue = ""
        res = AxOPOSCAT.SetParameterInformation(colName, colValue)

        colName = "cancelAuthNo"
        colValue = ""
        res = AxOPOSCAT.SetParameterInformation(colName, colValue)

        colName = "cancelAmount"
        colValue = ""
        res = AxOPOSCAT.SetParameterInformation(colName, colValue)

        'POSタイプ1=小売,2=飲食,3=宿泊,8=宿泊変動カード対応レジ,9=その他
        colName = "posType"
        colValue = "1"
        res = AxOPOSCAT.SetParameterInformation(colName, colValue)

        'ServiceNameにElectronicMoneyが設定されている場合はnanacoの際の残高警告の動作を設定
        'posCheck nanaco="パラメーター1"が0　の場合、店側の残高、決済金額から残高計算し残高が0円以下ならば警告
        'nanaco残高警告タイプは、ngDevice nanaco="パラメーター1"が0　の場合、nanaco決済端末が判断
        colName = "alarmOption"
        colValue = "posCheck"
        res = AxOPOSCAT.SetParameterInformation(colName, colValue)

        'ServiceNameにElectronicMoneyが設定されている場合はID,QUICPay+,PiTaPaの再取引も提示の動作を設定
        colName = "apStatusOption"      'ステータス問い合わせ選択項目 
        colValue = "1"                  'QUICPAY問い合わせや、残高取得を行なうかを選択する項目
        res = AxOPOSCAT.SetParameterInformation(colName, colValue)

        colName = "terminalPrint"
        colValue = "true"
        res = AxOPOSCAT.SetParameterInformation(colName, colValue)

        '3.18決済端末へ実行
        wTask = Task.Factory.StartNew(Sub()
                                          ' Uses the sequence number captured before the task
                                          ' started and the shared Kyoutu.Timeout.
                                          res = AxOPOSCAT.SubtractValue(wSequenceNo, Kyoutu.Timeout)
                                      End Sub)
        ' Wait blocks until the call returns, so res is read only after it is set. The payment
        ' result itself arrives through OutputCompleteEvent or ErrorEvent; a refused request
        ' raises neither, so its codes are shown here.
        wTask.Wait()

        ' On success nothing more happens here, and the progress bar keeps running until one of
        ' the events stops it.
        If res = OPOS_ResultCode.OPOS_SUCCESS Then
        Else
            Command_ErrorDIS()
        End If

        ' The cursor is restored only after the blocking wait, so it stays a wait cursor for the
        ' whole call.
        System.Windows.Forms.Cursor.Current = OldCur

    End Sub

    ''' <summary>
    ''' Clearing ForceStop lets Timer1_Tick keep animating until Timer_Stop sets it again.
    ''' </summary>
    Public Sub Timer_Start()
        Kyoutu.ForceStop = False
        progbar.Value = 0
        progbar.pgText = "端末で処理しています。しばらくおまちください。"
        progbar.Refresh()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Setting ForceStop also makes any tick that still arrives stop the timer again.
    ''' </summary>
    Public Sub Timer_Stop()
        Kyoutu.ForceStop = True
        progbar.Value = 0
        progbar.pgText = ""
        progbar.Refresh()
        Timer1.Stop()
    End Sub

    ''' <summary>
    ''' Adds 10 per tick and wraps to 0 once past 100, so the bar runs 0, 10 … 100, 0. It shows
    ''' activity, not real progress.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If Kyoutu.ForceStop = True Then
            Timer_Stop()
            Return
        End If

        Dim cval As Integer = progbar.Value
        cval = cval + 10
        If cval > 100 Then
            cval = 0
        End If
        progbar.Value = cval
    End Sub

    Private Sub fm_EMoney_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposes the form once it has closed, so this instance cannot be shown again.
        Dispose()
    End Sub

    Private Sub cmd_shuryo_Click(sender As Object, e As EventArgs) Handles cmd_shuryo.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs when the terminal completes a request. Invoke moves the work onto the UI thread before
    ''' any control is touched.
    ''' </summary>
    Private Sub AxOposCAT_OutputCompleteEvent(sender As Object, e As AxOposCAT_VescaCO._IOPOSCATEvents_OutputCompleteEventEvent) Handles AxOPOSCAT.OutputCompleteEvent
        Invoke(Sub()

                   txt_mes.Clear()
                   txt_mes.Text = "[OutputCompleteEvent]" + vbCrLf
                   txt_mes.Text = txt_mes.Text + "ResponseCode:    [" + AxOPOSCAT.ResponseCode + "]" + vbCrLf
                   txt_mes.Text = txt_mes.Text + "  ErrorcodeDetail: [" + AxOPOSCAT.Errorcodedetail + "]"
                   Timer_Stop()
                   '正常終了策はこちらに実装する
                   '後処理をここに実装する
                   Kekka.ok_Ng = MODORI_KEKKA.OK '0;ｴﾗｰ、1;正常終了
                   ' The service name is compared in lower case, so any capitalisation of that one
                   ' name maps to the fixed label.
                   If StrConv(AxOPOSCAT.CurrentService, VbStrConv.Lowercase) = "suica" Then
                       Kekka.ServiceName = "交通系IC"
                   Else
                       Kekka.ServiceName = AxOPOSCAT.CurrentService '実際に決済に使われたサービス
                   End If
                   ' Receipt and register numbers come from the handover data UkeD, not from the
                   ' terminal.
                   Kekka.wReceiptNO = UkeD.uReceiptNO
                   Kekka.wRegisterNO = UkeD.uRegisterNO
                   ' The outcome is written before the modal message box, so the record exists
                   ' however long the cashier takes to dismiss it. A reprint is no payment, so its
                   ' completion writes no result.
                   If RePrint = False Then Write_UkewatashiData()

                   If RePrint = True Then
                       MsgBox("レシートの再印刷しました。" & vbCrLf & "リカバリモードが解除されたかご確認ください。")
                   Else
                       MsgBox("電子マネー決済が完了しました。")
                   End If

                   'リトライ時は画面を閉じない
                   If RePrint = False Then
                       ' After a real payment the closing timer ends the application on its second
                       ' tick; a reprint leaves the form open for further work.
                       FromClose_Timer_Start()
                   End If
                   ' Cleared last, so the message and closing choices above still see the retry
                   ' state.
                   RePrint = False
               End Sub)
    End Sub

    ''' <summary>
    ''' Runs when the terminal reports a failure, including one that follows a cancel. It records NG
    ''' with the same service and receipt fields as a success.
    ''' </summary>
    Private Sub AxOposCAT_ErrorEvent(sender As Object, e As AxOposCAT_VescaCO._IOPOSCATEvents_ErrorEventEvent) Handles AxOPOSCAT.ErrorEvent
        Invoke(Sub()
                   ' If a cancel notice is on screen it is kept and the error details are appended
                   ' below it; otherwise the box starts empty.
                   If InStr(txt_mes.Text, "キャンセルデータを送付") > 0 Then
                       txt_mes.Text = txt_mes.Text & vbCrLf
                   Else
                       txt_mes.Text = ""
                   End If
                   txt_mes.Text = txt_mes.Text + "  ResponseCode:    [" + AxOPOSCAT.ResponseCode + "]" + vbCrLf
                   txt_mes.Text = txt_mes.Text + "  ErrorcodeDetail: [" + AxOPOSCAT.Errorcodedetail + "]" + vbCrLf
                   txt_mes.Text = txt_mes.Text + "  Message:         [" + AxOPOSCAT.Message + "]"

                   Timer_Stop()

                   Kekka.ok_Ng = MODORI_KEKKA.NG '0;ｴﾗｰ、1;正常終了
                   If StrConv(AxOPOSCAT.CurrentService, VbStrConv.Lowercase) = "suica" Then
                       Kekka.ServiceName = "交通系IC"
                   Else
                       Kekka.ServiceName = AxOPOSCAT.CurrentService '実際に決済に使われたサービス
                   End If
                   Kekka.wReceiptNO = UkeD.uReceiptNO
                   Kekka.wRegisterNO = UkeD.uRegisterNO
                   ' Unlike the success path, the result is written even during a reprint.
                   Write_UkewatashiData()

                   '金額が不一致の時は電子マネー決済に金額・成否を確認してください
                   Dim I_Code As Integer
                   ' Only the last three characters of Errorcodedetail are read. A detail ending
                   ' in "802" gives 802 and triggers the check, while endings that are not numeric
                   ' fail TryParse and are ignored.
                   If Integer.TryParse(Strings.Right(AxOPOSCAT.Errorcodedetail, 3), I_Code) Then
                       If I_Code = 802 Or I_Code = 803 Then
                           '直前のメイン処理の状態を確認してしてください
                           eMoney_Mishori_Kakunin(AxOPOSCAT.CurrentService)
                       End If
                   End If
                   RePrint = False
               End Sub)
    End Sub

    ''' <summary>
    ''' Warns that the last transaction may not have completed. The first two service groups also
    ''' ask for a balance check; the rest, including unknown names, only ask to confirm completion.
    ''' The service is then stored in txt_cService, and the second closing timer later hands it to
    ''' fm_Menu.
    ''' </summary>
    Public Sub eMoney_Mishori_Kakunin(ByVal cService As String)

        Select Case cService
            Case "Suica", "nanaco"
                MsgBox("エラー" & vbCrLf & "直前取引不成立の可能性があります。" & vbCrLf & "操作ガイドをご確認の上（Ｐ１０－Ｐ１１）" & vbCrLf & "レシート金額と電子マネーの残高確認を行い、決済が完了しているか否かご確認ください。", MsgBoxStyle.Critical)
            Case "Edy", "WAON"
                MsgBox("エラー" & vbCrLf & "直前取引不成立の可能性があります。" & vbCrLf & "操作ガイドをご確認の上（Ｐ１０－Ｐ１１）" & vbCrLf & "レシート金額と電子マネーの残高確認を行い、決済が完了しているか否かご確認ください。", MsgBoxStyle.Critical)
            Case "iD", "QUICPay", "PiTaPa"
                MsgBox("エラー" & vbCrLf & "直前取引不成立の可能性があります。" & vbCrLf & "操作ガイドをご確認の上（Ｐ１０－Ｐ１１）" & vbCrLf & "決済が完了しているか否かご確認ください。", MsgBoxStyle.Critical)
            Case Else
                MsgBox("エラー" & vbCrLf & "直前取引不成立の可能性があります。" & vbCrLf & "操作ガイドをご確認の上（Ｐ１０－Ｐ１１）" & vbCrLf & "決済が完了しているか否かご確認ください。", MsgBoxStyle.Critical)
        End Select
        txt_cService.Text = cService
        Mishori_FromClose_Timer_Start()

    End Sub

    ''' <summary>
    ''' Builds the number from day, hour, minute and second. Day 15 at 09:30:12 gives "15093012",
    ''' which is always eight digits and well within Int32. Two calls in the same second give the
    ''' same number.
    ''' </summary>
    Public Sub Set_SeqNO()
        'シーケンス番号はテキストボックスの初期表示業務時点の“ddHHmmss”であらかじめ設定されていなければならない
        txt_seqNO.Text = Format(Now, "ddHHmmss")    'シーケンス番号
    End Sub

    ''' <summary>
    ''' Copies the amount and limit from UkeD, then shows the amount with thousands separators, so
    ''' 1500 is shown as \1,500. An amount of 0 shows the sign alone.
    ''' </summary>
    Private Sub fm_EMoney_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        txt_Kingaku.Text = UkeD.uKingaku
        txt_securityLimit.Text = UkeD.uLimit

        txt_Kingaku_hyouji.Text = "\" & Format(UkeD.uKingaku, "#,###")

        If DevP.Test_Mode = True Then   'トレーニングモード設定
            chk_TrainingMode.Checked = True
            lab_emoney.BackColor = Color.LightCyan
            lab_testmode.Visible = True
        Else
            chk_TrainingMode.Checked = False
        End If

        'シーケンス番号はテキストボックスの初期表示業務時点の“ddHHmmss”であらかじめ設定されていなければならない
        Set_SeqNO()

    End Sub

    Private Sub fm_EMoney_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Release and close run before the form goes away, whichever button or timer closed it.
        Device_Release_Close()
    End Sub

    ''' <summary>
    ''' Returns 0 when open and claim both succeed, -1 when open fails (the claim is then skipped),
    ''' and -2 when the claim fails. On any failure every payment button and cancel are disabled,
    ''' but the retry and the manual open and release buttons stay enabled.
    ''' </summary>
    Public Function Device_Open_Claim() As Integer
        Dim res As Integer = 0
        Dim iResult As Integer
        iResult = AxOPOSCAT.Open("Vesca.CAT.001")
        txt_mes.Clear()
        If iResult <> OPOS_ResultCode.OPOS_SUCCESS Then
            res = -1
            MsgBox("決済端末デバイスのオープンに失敗しました。" & Kyoutu.Tojiru_STR)
            txt_mes.Text = "決済端末デバイスのオープンに失敗しました。" + vbCrLf
        Else
            txt_mes.Text = "決済端末デバイスをオープンしました。" + vbCrLf
        End If

        If res = 0 Then

            ' The address and port from DevP are set only after a successful Open and before
            ' ClaimDevice.
            AxOPOSCAT.TCP_Addr = DevP.IP_Address    'IPｱﾄﾞﾚｽ
            AxOPOSCAT.TCP_PortNo = DevP.Port_NO     'ﾎﾟｰﾄNo

            iResult = AxOPOSCAT.ClaimDevice(Kyoutu.Timeout)
            If iResult <> OPOS_ResultCode.OPOS_SUCCESS Then
                res = -2
                MsgBox("決済端末デバイスのクレームに失敗しました。" & Kyoutu.Tojiru_STR)
                txt_mes.Text = txt_mes.Text + "決済端末デバイスのクレームに失敗しました。" + vbCrLf
                txt_mes.Text = txt_mes.Text + Teisu.ResultCode_GetName(iResult) + ":" + Teisu.ResultCode_GetMessage(iResult) & vbCrLf
                ' Terminal response details are added only when a response code was returned.
                If AxOPOSCAT.ResponseCode <> "" Then
                    txt_mes.Text = txt_mes.Text + "  ResponseCode:    [" + AxOPOSCAT.ResponseCode + "]" + vbCrLf
                    txt_mes.Text = txt_mes.Text + "  ErrorcodeDetail: [" + AxOPOSCAT.Errorcodedetail + "]" + vbCrLf
                    txt_mes.Text = txt_mes.Text + "  Message:         [" + AxOPOSCAT.Message + "]"
                End If

            Else
                txt_mes.Text = txt_mes.Text + "決済端末デバイスをクレームしました。"
            End If
        End If

        If res <> 0 Then
            cmd_hanbetu.Enabled = False
            cmd_suika.Enabled = False
            cmd_edy.Enabled = False
            cmd_waon.Enabled = False
            cmd_nanako.Enabled = False
            cmd_quicpay.Enabled = False
            cmd_id.Enabled = False
            cmd_applepay.Enabled = False
            cmd_pitapa.Enabled = False
            cmd_cancel.Enabled = False
        End If

        Return res
    End Function

    ''' <summary>
    ''' Stops the animation, then always attempts Close even if release failed. A close failure
    ''' overwrites the result, so a double failure returns -2.
    ''' </summary>
    Public Function Device_Release_Close() As Integer
        Dim iResult As Integer
        Timer_Stop()
        iResult = AxOPOSCAT.ReleaseDevice
        Dim res As Integer = 0
        txt_mes.Clear()
        If iResult <> OPOS_ResultCode.OPOS_SUCCESS Then
            res = -1
            MsgBox("決済端末デバイスのリリースに失敗しました。")
            txt_mes.Text = "決済端末デバイスのリリースに失敗しました。" + vbCrLf
        Else
            txt_mes.Text = "決済端末デバイスをリリースしました。" + vbCrLf
        End If
        iResult = AxOPOSCAT.Close
        If iResult <> OPOS_ResultCode.OPOS_SUCCESS Then
            res = -2
            MsgBox("決済端末デバイスのクローズに失敗しました。")
            txt_mes.Text = txt_mes.Text + "決済端末デバイスをクローズに失敗しました。" + vbCrLf
        Else
            txt_mes.Text = txt_mes.Text + "決済端末デバイスをクローズしました。" + vbCrLf
        End If
        Return res
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Device_Open_Claim()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Device_Release_Close()
    End Sub

    Private Sub fm_EMoney_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Runs after the form is first displayed, so open or claim failure messages appear over a
        ' visible form.
        Device_Open_Claim()
        txtMES_SET(txt_mes)
    End Sub

    Private Sub cmd_suika_Click(sender As Object, e As EventArgs) Handles cmd_suika.Click
        Execute_SubtractValue("Suica")
    End Sub

    Private Sub cmd_edy_Click(sender As Object, e As EventArgs) Handles cmd_edy.Click
        Execute_SubtractValue("Edy")
    End Sub

    Private Sub cmd_nanako_Click(sender As Object, e As EventArgs) Handles cmd_nanako.Click
        Execute_SubtractValue("nanaco")
    End Sub

    Private Sub cmd_quicpay_Click(sender As Object, e As EventArgs) Handles cmd_quicpay.Click
        Execute_SubtractValue("QUICPay")
    End Sub

    Private Sub cmd_id_Click(sender As Object, e As EventArgs) Handles cmd_id.Click
        Execute_SubtractValue("iD")
    End Sub

    Private Sub cmd_pitapa_Click(sender As Object, e As EventArgs) Handles cmd_pitapa.Click
        Execute_SubtractValue("PiTaPa")
    End Sub

    Private Sub cmd_applepay_Click(sender As Object, e As EventArgs) Handles cmd_applepay.Click
        Execute_SubtractValue("ApplePay")
    End Sub

    ''' <summary>
    ''' Starts the countdown to Application.Exit. The counter is reset first because Timer_Mishori
    ''' uses the same one.
    ''' </summary>
    Public Sub FromClose_Timer_Start()

        timer_FromClose = 0
        Timer_close.Start()

    End Sub

    ''' <summary>
    ''' Exits on the second tick after start, so the delay is about twice this timer's interval.
    ''' </summary>
    Private Sub Timer_close_Tick(sender As Object, e As EventArgs) Handles Timer_close.Tick
        timer_FromClose = timer_FromClose + 1
        If timer_FromClose >= 2 Then
            Application.Exit()
        End If

    End Sub
    ''' <summary>
    ''' Starts the countdown that hands the unresolved transaction to fm_Menu, resetting the shared
    ''' counter first.
    ''' </summary>
    Public Sub Mishori_FromClose_Timer_Start()

        timer_FromClose = 0
        Timer_Mishori.Start()

    End Sub
    ''' <summary>
    ''' On the second tick, passes the service name to fm_Menu, marks its checkbox and closes this
    ''' form, which releases the device through FormClosing.
    ''' </summary>
    Private Sub Timer_Mishori_Tick(sender As Object, e As EventArgs) Handles Timer_Mishori.Tick

        timer_FromClose = timer_FromClose + 1
        If timer_FromClose >= 2 Then
            fm_Menu.txt_cService.Text = txt_cService.Text
            fm_Menu.chk_mishori.Checked = True
            Me.Close()
        End If
    End Sub

    Private Sub txt_securityLimit_TextChanged(sender As Object, e As EventArgs) Handles txt_securityLimit.TextChanged

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub txt_seqNO_TextChanged(sender As Object, e As EventArgs) Handles txt_seqNO.TextChanged

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    '前のリクエストでエラーが発生した場合のリカバリー時に押下されるボタン
    Private Sub cmd_printretry_Click(sender As Object, e As EventArgs) Handles cmd_printretry.Click

        Dim iresult As Integer = 0
        Dim wSequenceNo As Integer
        Dim wTask As Task

        '業務時点の時刻を取得
        Set_SeqNO()
        ' The retry takes a fresh time-based sequence number instead of the one left on screen.
        wSequenceNo = Integer.Parse(txt_seqNO.Text)

        'リトライフラグON
        RePrint = True

        ' RePrint is already set when the call starts, so an OutputCompleteEvent that follows
        ' treats the completion as a reprint.
        wTask = Task.Factory.StartNew(Sub()
                                          iresult = AxOPOSCAT.PrintRetry(wSequenceNo)
                                      End Sub)

        wTask.Wait()
        If iresult = OPOS_ResultCode.OPOS_SUCCESS Then

        Else
            ' A refused retry is followed by no completion event, so the flag is cleared here to
            ' keep the next payment from being treated as a reprint.
            RePrint = False
            Command_ErrorDIS()
        End If

    End Sub

End Class
