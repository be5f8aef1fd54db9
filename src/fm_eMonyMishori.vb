''' <summary>
''' A payment-terminal screen drives the AxOPOSCAT control. When the form is shown it opens and
''' claims the device, and when it closes it releases and closes it. Buttons pass a command name to
''' Execute_Command, which sets the control's parameters and runs ReadValue,
''' GetLastAlarmSuccessReceipt or CardHistory on a background task while a timer animates the
''' progress bar. The terminal's ErrorEvent or OutputCompleteEvent then writes codes into txt_mes
''' and stops the timer through the shared ForceStop flag. A separate button records the pending
''' transaction as settled in Kekka and closes the form.
''' </summary>
Public Class fm_eMonyMishori
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
    Private Sub cmd_shuryo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_shuryo.Click
        Me.Close()
    End Sub

    Private Sub fm_eMonyMishori_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub fm_eMonyMishori_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Device_Release_Close()
    End Sub

    Private Sub AxOPOSCAT_ErrorEvent(ByVal sender As Object, ByVal e As AxOposCAT_VescaCO._IOPOSCATEvents_ErrorEventEvent) Handles AxOPOSCAT.ErrorEvent
        ' Invoke runs showErrorData on the form's thread and waits for it, because it writes
        ' txt_mes and the progress bar, which belong to that thread.
        Me.Invoke(New MethodInvoker(AddressOf showErrorData))
    End Sub

    Private Sub showErrorData()
        txt_mes.Text = ""
        ' Val takes the leading number of the text and gives 0 for empty or non-numeric text. For
        ' example, "12a" becomes 12, so ResponseCode_Get always receives an Integer.
        txt_mes.Text = "  ResponseCode:    [" & AxOPOSCAT.ResponseCode & "]" & "[" + Teisu.ResponseCode_Get(CInt(Val(AxOPOSCAT.ResponseCode))) + "]" & vbCrLf
        txt_mes.Text = txt_mes.Text & "  ErrorcodeDetail: [" & AxOPOSCAT.Errorcodedetail & "]" & vbCrLf
        txt_mes.Text = txt_mes.Text & "  Message:         [" & AxOPOSCAT.Message & "]"
        ' This also runs when Execute_Command sees a refused call, so every failure path ends the
        ' progress animation.
        Call Timer_Stop()
    End Sub

    Private Sub AxOPOSCAT_OutputCompleteEvent(ByVal sender As Object, ByVal e As AxOposCAT_VescaCO._IOPOSCATEvents_OutputCompleteEventEvent) Handles AxOPOSCAT.OutputCompleteEvent
        ' The same hand-off to the UI thread as for ErrorEvent; the result properties are read
        ' there after the terminal has finished.
        Me.Invoke(New MethodInvoker(AddressOf showCompleteData))
    End Sub

    Private Sub showCompleteData()
        txt_mes.Clear()
        txt_mes.Text = "[OutputCompleteEvent]" & vbCrLf
        txt_mes.Text = txt_mes.Text & "ResponseCode:    [" & AxOPOSCAT.ResponseCode & "]" & vbCrLf
        txt_mes.Text = txt_mes.Text & "  ErrorcodeDetail: [" & AxOPOSCAT.Errorcodedetail & "]"
        ' An empty Balance means the result carried no balance; TryParse skips non-numeric text.
        ' With "#,##0", 1234 shows as 1,234 and 0 as 0.
        If AxOPOSCAT.Balance.ToString <> "" Then
            Dim bdec As Decimal
            If Decimal.TryParse(AxOPOSCAT.Balance, bdec) Then
                txt_mes.Text = txt_mes.Text & vbCrLf & "残高: [" & Format(bdec, "#,##0") & "円]"
            End If
        End If
        '非同期にて結果を返すメソッドをコールしたときは、OutputCompleteイベントが入る。

        Call Timer_Stop()
    End Sub

    Private Sub cmd_nana_Zandaka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_nana_Zandaka.Click
        Execute_Command(cmb_service.Text, "ReadValue")
    End Sub

    Private Sub cmd_nana_Receipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_nana_Receipt.Click
        Execute_Command(cmb_service.Text, "GetLastAlarmSuccessReceipt")
    End Sub

    Private Sub cmd_waon_Rireki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_waon_Rireki.Click
        Execute_Command(cmb_service.Text, "CardHistory")
    End Sub

    Private Sub cmd_waon_Receipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_waon_Receipt.Click
        Execute_Command(cmb_service.Text, "GetLastAlarmSuccessReceipt")
    End Sub

    ''' <summary>
    ''' Runs as Async Sub so the button handlers return at once and the UI thread is freed at the
    ''' Await. If the sequence number fails validation, it exits before the timer or the wait cursor
    ''' is touched.
    ''' </summary>
    Async Sub Execute_Command(ByVal Service_Name As String, ByVal exeComm As String)
        Dim intRet As Integer
        Dim SeqNO As Integer
        txt_mes.Clear()
        If Check_Kingaku() = False Then
            MsgBox("リクエストシーケンス番号が不正です。")
            Exit Sub
        End If
        ' The progress bar runs until OutputCompleteEvent, ErrorEvent or a refused call stops it.
        Timer_Start()
        KessaiSHU = 10

        intRet = 0
        Dim bHikisu As Boolean
        Dim wCursor As Cursor
        wCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        ' Check_Kingaku has already parsed this text as an Int32, so Val gives the same number
        ' here. For example, "25150709" gives 25150709.
        SeqNO = Val(txt_seqNO.Text)
        If chk_TrainingMode.Checked = True Then
            AxOPOSCAT.TrainingMode = True
        Else
            AxOPOSCAT.TrainingMode = False
        End If
        ' Every parameter is set before the terminal method starts, because the call reads them.
        ' ServiceName is taken from the combo text as shown.
        intRet = AxOPOSCAT.SetParameterInformation("ServiceName", Service_Name)
        intRet = AxOPOSCAT.SetParameterInformation("Amount", 1)
        intRet = AxOPOSCAT.SetParameterInformation("termDealNumber", "")
        intRet = AxOPOSCAT.SetParameterInformation("cancelAuthNo", "")
        intRet = AxOPOSCAT.SetParameterInformation("cancelAmount", "")
        intRet = AxOPOSCAT.SetParameterInformation("posType", "1") '任意
        intRet = AxOPOSCAT.SetParameterInformation("apStatusOption", "1") '任意
        intRet = AxOPOSCAT.SetParameterInformation("terminalPrint", "true") '任意
        bHikisu = True
        Dim wTask As Task
        ' The four button handlers pass only these three names, so one of the three cases starts
        ' the task.
        Select Case exeComm
            Case "ReadValue"
                ' SeqNO is a local copied before the task starts, so later edits to txt_seqNO do
                ' not reach this call. Timeout is the member outside this method, not the local of
                ' the same name in Check_Kingaku.
                wTask = System.Threading.Tasks.Task.Factory.StartNew(Sub() intRet = AxOPOSCAT.ReadValue(SeqNO, Timeout))
            Case "GetLastAlarmSuccessReceipt"
                wTask = System.Threading.Tasks.Task.Factory.StartNew(Sub() intRet = AxOPOSCAT.GetLastAlarmSuccessReceipt(SeqNO, Timeout))
            Case "CardHistory"
                wTask = System.Threading.Tasks.Task.Factory.StartNew(Sub() intRet = AxOPOSCAT.CardHistory(SeqNO, Timeout))
            Case Else
                bHikisu = False
        End Select
        If bHikisu = True Then
            ' The UI thread stays free while the terminal call runs, so the progress bar ticks and
            ' the result events can Invoke; intRet is written inside the task and is read only
            ' after it. A refused call raises no event, so its codes are shown here.
            Await wTask
            ' On success nothing is shown here; the result arrives later through
            ' OutputCompleteEvent or ErrorEvent.
            If intRet = OPOS_ResultCode.OPOS_SUCCESS Then
            Else
                Call showErrorData()
            End If
        End If
        ' Restores the cursor saved before the call only after the Await, so the wait cursor
        ' covers the whole terminal call.
        Cursor.Current = wCursor
    End Sub


    ''' <summary>
    ''' ForceStop is cleared before the timer starts, so the first tick animates instead of stopping
    ''' at once.
    ''' </summary>
    Sub Timer_Start()
        ForceStop = False
        progbar.Value = 0
        progbar.pgText = "端末で処理しています。しばらくおまちください。"
        progbar.Refresh()
        Timer1.Start()
    End Sub
    Sub Timer_Stop()
        ForceStop = True
        progbar.Value = 0
        progbar.pgText = ""
        progbar.Refresh()
        Timer1.Stop()
    End Sub
    ''' <summary>
    ''' Each tick adds 10 and wraps past 100. For example, 90 becomes 100, and the next step would
    ''' be 110, which exceeds 100 and becomes 0.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ForceStop = True Then
            Timer_Stop()
            Exit Sub
        Else
            Dim wValue As Integer
            wValue = progbar.Value + 10
            If wValue > 100 Then
                wValue = 0
            End If
            progbar.Value = wValue
        End If
    End Sub

    ''' <summary>
    ''' Only the sequence-number text is truly checked; the other items parse fixed values. If
    ''' parsing fails, the exception message is shown under the item's name and the function returns
    ''' False. For example, empty text gives a format error titled "SequenceNumber", and
    ''' "99999999999" gives an overflow error.
    ''' </summary>
    Function Check_Kingaku() As Boolean
        Dim Seq_No As Integer = 0
        Dim Amount As Decimal = 0
        Dim TaxOthers As Decimal = 0
        Dim Timeout As Integer = -1
        Dim item As String = ""
        Dim fret As Boolean = True
        Try
            item = "SequenceNumber"
            Seq_No = Int32.Parse(txt_seqNO.Text)
            item = "Amount"
            Amount = Decimal.Parse("1")
            item = "TaxOthers"
            TaxOthers = Decimal.Parse("0")
            item = "Timeout"
            Timeout = Int32.Parse(Timeout.ToString)

        Catch ex As Exception
            MessageBox.Show(ex.Message, item)
            fret = False
        Finally

        End Try
        Return fret

    End Function

    ''' <summary>
    ''' Training mode follows DevP.Test_Mode. The service name chosen earlier picks the combo index,
    ''' so the Case order must match the order of the combo items. Empty or unknown names fall back
    ''' to index 0, and the index change also updates the settle button through
    ''' cmb_service_TextChanged.
    ''' </summary>
    Private Sub fm_eMonyMishori_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If DevP.Test_Mode = True Then
            chk_TrainingMode.Checked = True
            lab_testmode.Visible = True
        Else
            chk_TrainingMode.Checked = False
        End If
        If txt_sel_Service.Text <> "" Then
            Select Case txt_sel_Service.Text
                Case "ElectronicMoney"
                    cmb_service.SelectedIndex = 0
                Case "Suica"
                    cmb_service.SelectedIndex = 1
                Case "Edy"
                    cmb_service.SelectedIndex = 2
                Case "WAON"
                    cmb_service.SelectedIndex = 3
                Case "nanaco"
                    cmb_service.SelectedIndex = 4
                Case "QUICPay"
                    cmb_service.SelectedIndex = 5
                Case "iD"
                    cmb_service.SelectedIndex = 6
                Case "PiTaPa"
                    cmb_service.SelectedIndex = 7
                Case Else
                    cmb_service.SelectedIndex = 0
            End Select
        Else
            cmb_service.SelectedIndex = 0
        End If
        Call Set_SeqNO()
    End Sub
    ''' <summary>
    ''' Runs once at load, so every command sent from this form reuses the same number unless the
    ''' user edits the box.
    ''' </summary>
    Sub Set_SeqNO()
        ' HH is the 24-hour clock, so 15:07:09 on the 25th gives 25150709; the value stays below
        ' 32000000 and fits an Integer.
        Me.txt_seqNO.Text = Format(Now, "ddHHmmss")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Device_Open_Claim()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Device_Release_Close()
    End Sub
    ''' <summary>
    ''' Opens the device, then claims it. Returns 0 on success, -1 if Open failed (the claim is then
    ''' skipped) and -2 if the claim failed. On either failure the four command buttons are
    ''' disabled.
    ''' </summary>
    Function Device_Open_Claim() As Integer
        Dim intRet As Integer
        Dim i_result As Integer = 0

        intRet = AxOPOSCAT.Open("Vesca.CAT.001")
        txt_mes.Clear()
        If intRet <> OPOS_ResultCode.OPOS_SUCCESS Then
            i_result = -1
            MsgBox("決済端末デバイスのオープンに失敗しました。" & Tojiru_STR)
            Me.txt_mes.Text = "決済端末デバイスのオープンに失敗しました。" & vbCrLf
        Else
            Me.txt_mes.Text = "決済端末デバイスをオープンしました。" & vbCrLf
        End If
        If i_result = 0 Then
            ' Address and port are set after Open and before ClaimDevice, so the claim connects to
            ' the terminal given by DevP.
            AxOPOSCAT.TCP_Addr = DevP.IP_Address
            AxOPOSCAT.TCP_PortNo = DevP.Port_NO
            intRet = AxOPOSCAT.ClaimDevice(Timeout)
            If intRet <> OPOS_ResultCode.OPOS_SUCCESS Then
                i_result = -2
                MsgBox("決済端末デバイスのクレームに失敗しました。" & Tojiru_STR)
                Me.txt_mes.Text = txt_mes.Text & "決済端末デバイスのクレームに失敗しました。" & vbCrLf
                Me.txt_mes.Text = txt_mes.Text & Teisu.ResultCode_GetName(intRet) & ":" & Teisu.ResultCode_GetMessage(intRet) & vbCrLf
                ' The terminal's own codes are appended only when the control holds a non-empty
                ' ResponseCode after the failed claim.
                If AxOPOSCAT.ResponseCode <> "" Then
                    Me.txt_mes.Text = txt_mes.Text & "  ResponseCode:    [" & AxOPOSCAT.ResponseCode & "]" & vbCrLf
                    Me.txt_mes.Text = txt_mes.Text & "  ErrorcodeDetail: [" & AxOPOSCAT.Errorcodedetail & "]" & vbCrLf
                    Me.txt_mes.Text = txt_mes.Text & "  Message:         [" & AxOPOSCAT.Message & "]"
                End If
            Else
                Me.txt_mes.Text = txt_mes.Text & "決済端末デバイスをクレームしました。"
            End If
        End If
        If i_result <> 0 Then
            cmd_nana_Receipt.Enabled = False
            cmd_nana_Zandaka.Enabled = False
            cmd_waon_Receipt.Enabled = False
            cmd_waon_Rireki.Enabled = False
        End If
        Return i_result
    End Function
    ''' <summary>
    ''' Stops the progress timer first, then always tries both ReleaseDevice and Close. Returns 0,
    ''' -1 if the release failed, or -2 if the close failed; -2 overrides -1 when both fail.
    ''' </summary>
    Function Device_Release_Close() As Integer
        Dim intRet As Integer
        Dim i_result As Integer = 0
        Call Timer_Stop()
        intRet = AxOPOSCAT.ReleaseDevice()
        txt_mes.Clear()
        If intRet <> OPOS_ResultCode.OPOS_SUCCESS Then
            i_result = -1
            MsgBox("決済端末デバイスのリリースに失敗しました。")
            Me.txt_mes.Text = "決済端末デバイスのリリースに失敗しました。" & vbCrLf
        Else
            Me.txt_mes.Text = "決済端末デバイスをリリースしました。" & vbCrLf
        End If
        intRet = AxOPOSCAT.Close()
        If intRet <> OPOS_ResultCode.OPOS_SUCCESS Then
            i_result = -2
            MsgBox("決済端末デバイスのクローズに失敗しました。")
            Me.txt_mes.Text = txt_mes.Text & "決済端末デバイスをクローズに失敗しました。" & vbCrLf
        Else
            Me.txt_mes.Text = txt_mes.Text & "決済端末デバイスをクローズしました。" & vbCrLf
        End If
        Return i_result
    End Function

    ''' <summary>
    ''' Runs after the form is visible, so the open and claim messages appear over it. txtMES_SET
    ''' receives txt_mes only after the device messages are written.
    ''' </summary>
    Private Sub fm_eMonyMishori_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Device_Open_Claim()
        txtMES_SET(txt_mes)
    End Sub

    ''' <summary>
    ''' Marks the result OK with the chosen service and the receipt and register numbers from UkeD,
    ''' and writes it out before closing. Closing then releases and closes the device through
    ''' FormClosing.
    ''' </summary>
    Private Sub cmd_shuuryou_seiritu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_shuuryou_seiritu.Click
        Kekka.ok_Ng = MODORI_KEKKA.OK
        Kekka.ServiceName = cmb_service.Text
        Kekka.wReceiptNO = UkeD.uReceiptNO
        Kekka.wRegisterNO = UkeD.uRegisterNO
        Write_UkewatashiData()
        MsgBox("今回の処理未了分を「決済成立」としました。")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles both typing and list selection. QUICPay, iD and PiTaPa disable the settle button;
    ''' any other text, including typed names, enables it.
    ''' </summary>
    Private Sub cmb_service_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_service.TextChanged, cmb_service.SelectedIndexChanged
        Select Case cmb_service.Text
            Case "QUICPay"
                cmd_shuuryou_seiritu.Enabled = False
            Case "iD"
                cmd_shuuryou_seiritu.Enabled = False
            Case "PiTaPa"
                cmd_shuuryou_seiritu.Enabled = False
            Case Else
                cmd_shuuryou_seiritu.Enabled = True
        End Select
    End Sub
End Class
