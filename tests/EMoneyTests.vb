''' <summary>The e-money screens, opened from the menu, against the terminal stand-in.</summary>
Public Class EMoneyTests

    ''' <summary>
    ''' The written name comes from the form. The Suica button's result says 交通系IC, although the
    ''' stub reports the service as Suica.
    ''' </summary>
    <Theory>
    <InlineData("cmd_suika", "1,交通系IC,000123,02")>
    <InlineData("cmd_edy", "1,Edy,000123,02")>
    Sub PaymentWritesTheServiceAndEndsTheProgram(button As String, result As String)
        Using cashier As New Cashier()
            Dim menu = cashier.StartMenu()
            ' Find with searchAllChildren True reaches buttons inside containers. Single fails
            ' unless exactly one control has the name.
            cashier.Click(Of fm_EMoney)(menu.cmd_emony, Sub(screen) DirectCast(screen.Controls.Find(button, True).Single(), Button).PerformClick())
            Assert.Equal(result, Cashier.Result())
            Assert.Equal({"電子マネー決済が完了しました。"}, cashier.Messages)
            Assert.True(menu.IsDisposed)
        End Using
    End Sub

    <Fact>
    Sub CancelEndsInErrorWithoutTheUnconfirmedScreen()
        Using cashier As New Cashier()
            Dim menu = cashier.StartMenu()
            Dim shown As String = Nothing
            Dim closed As String = Nothing
            cashier.Click(Of fm_EMoney)(menu.cmd_emony,
                Sub(screen)
                    ' cmd_hanbetu starts a request that the cancel ends in 0110. The test expects
                    ' no message box and an unchecked chk_mishori, so a cancel does not count as
                    ' unconfirmed.
                    screen.cmd_hanbetu.PerformClick()
                    screen.cmd_cancel.PerformClick()
                    cashier.WaitFor(Function() Cashier.Result() IsNot Nothing)
                    shown = screen.txt_mes.Text
                    screen.cmd_shuryo.PerformClick()
                    closed = screen.txt_mes.Text
                End Sub)
            Assert.StartsWith("決済端末へキャンセルデータを送付しました。", shown)
            Assert.Contains("ResponseCode:    [0110]", shown)
            Assert.StartsWith("0,", Cashier.Result())
            Assert.Empty(cashier.Messages)
            Assert.False(menu.chk_mishori.Checked)
            Assert.Equal("決済端末デバイスをリリースしました。" & vbCrLf & "決済端末デバイスをクローズしました。" & vbCrLf, closed)
        End Using
    End Sub

    <Fact>
    Sub RequestWhileOneWaitsIsRefusedWithItsCodes()
        Using cashier As New Cashier()
            Dim menu = cashier.StartMenu()
            Dim shown As String = Nothing
            Dim running As Boolean = True
            cashier.Click(Of fm_EMoney)(menu.cmd_emony,
                Sub(screen)
                    screen.cmd_hanbetu.PerformClick()
                    ' WAON is asked while the first request waits, so the stub answers
                    ' OPOS_E_BUSY, and Timer1 is expected to stay off.
                    screen.cmd_waon.PerformClick()
                    shown = screen.txt_mes.Text
                    running = screen.Timer1.Enabled
                    screen.Close()
                End Sub)
            Assert.StartsWith("ResultCode:113" & vbCrLf & "デバイスがコマンドを受け付けることができません。ResponseCode:0101", shown)
            Assert.False(running)
            Assert.Equal("エラーが発生した為、決済端末への情報受渡しに失敗しました。詳細はメッセージを確認してください。", cashier.Messages.Single())
        End Using
    End Sub

    <Fact>
    Sub ReprintKeepsTheScreenOpen()
        Using cashier As New Cashier()
            Dim menu = cashier.StartMenu()
            Dim exiting As Boolean = True
            cashier.Click(Of fm_EMoney)(menu.cmd_emony,
                Sub(screen)
                    ' With no sale made, the reprint writes no result file.
                    screen.cmd_printretry.PerformClick()
                    cashier.WaitFor(Function() cashier.Messages.Count > 0)
                    exiting = screen.Timer_close.Enabled
                    screen.Close()
                End Sub)
            Assert.StartsWith("レシートの再印刷しました。", cashier.Messages.Single())
            Assert.False(exiting)
            Assert.Null(Cashier.Result())
        End Using
    End Sub

    <Fact>
    Sub UnconfirmedOutcomeHandsTheServiceToTheUnconfirmedScreen()
        Using cashier As New Cashier()
            Dim menu = cashier.StartMenu()
            Dim selected As String = Nothing
            Dim balance As String = Nothing
            Dim timeout = Kyoutu.Timeout
            ' 500 ms is below the stub's 1000 ms TerminalWait. The stub therefore debits WAON and
            ' still answers 0129 with detail TF00-803, which the form treats as unconfirmed.
            Kyoutu.Timeout = 500
            Try
                cashier.OnShown(Of fm_eMonyMishori)(
                    Sub(screen)
                        ' The timeout is restored before the balance query, so that query gets a
                        ' confirmed answer.
                        Kyoutu.Timeout = timeout
                        selected = screen.cmb_service.Text
                        screen.cmd_nana_Zandaka.PerformClick()
                        cashier.WaitFor(Function() screen.txt_mes.Text.Contains("残高"))
                        balance = screen.txt_mes.Text
                        screen.cmd_shuryo.PerformClick()
                    End Sub)
                cashier.Click(Of fm_EMoney)(menu.cmd_emony, Sub(screen) screen.cmd_waon.PerformClick())
            Finally
                Kyoutu.Timeout = timeout
            End Try
            Assert.Equal("0,WAON,000123,02", Cashier.Result())
            Assert.StartsWith("エラー" & vbCrLf & "直前取引不成立の可能性があります。", cashier.Messages.Single())
            Assert.Equal("WAON", selected)
            ' Balances is Shared and starts at 10,000. Debiting the 1,500 handover amount gives
            ' 8,500, provided no other test in the same run pays with WAON.
            Assert.EndsWith("残高: [8,500円]", balance)
        End Using
    End Sub

    <Fact>
    Sub UnconfirmedWarningAsksPrepaidCardsForTheirBalance()
        Using cashier As New Cashier()
            Using screen As New fm_EMoney()
                ' Edy is prepaid in the stub and iD is postpaid. Only the prepaid warning is
                ' expected to ask for a balance check.
                screen.eMoney_Mishori_Kakunin("Edy")
                screen.eMoney_Mishori_Kakunin("iD")
                Assert.Contains("残高確認", cashier.Messages(0))
                Assert.DoesNotContain("残高確認", cashier.Messages(1))
                Assert.Equal("iD", screen.txt_cService.Text)
                Assert.True(screen.Timer_Mishori.Enabled)
            End Using
        End Using
    End Sub

    <Theory>
    <InlineData("nanaco", "nanaco", True)>
    <InlineData("iD", "iD", False)>
    <InlineData("ApplePay", "ElectronicMoney", True)>
    Sub UnconfirmedScreenPreselectsTheService(service As String, selected As String, paidAllowed As Boolean)
        Using cashier As New Cashier()
            cashier.StartMenu()
            ' The service is set before Show, so the screen's preselection happens when it loads.
            ' ApplePay is expected to fall back to ElectronicMoney.
            Dim screen As New fm_eMonyMishori()
            screen.txt_sel_Service.Text = service
            screen.Show()
            Assert.Equal(selected, screen.cmb_service.Text)
            Assert.Equal(paidAllowed, screen.cmd_shuuryou_seiritu.Enabled)
        End Using
    End Sub

    <Fact>
    Sub UnconfirmedScreenQueriesTheCardAndClosesAsPaid()
        Using cashier As New Cashier()
            Dim menu = cashier.StartMenu()
            Dim answers As New List(Of String)
            Dim paidAllowed As New List(Of Boolean)
            cashier.Click(Of fm_eMonyMishori)(menu.cmd_eMShorimiryou,
                Sub(screen)
                    ' The test expects closing as paid to be disabled at index 5 and enabled at
                    ' index 4.
                    screen.cmb_service.SelectedIndex = 5
                    paidAllowed.Add(screen.cmd_shuuryou_seiritu.Enabled)
                    screen.cmb_service.SelectedIndex = 4
                    paidAllowed.Add(screen.cmd_shuuryou_seiritu.Enabled)
                    screen.cmd_nana_Zandaka.PerformClick()
                    ' The second query arrives while the first waits, so the stub refuses it with
                    ' 0101. Its text appears first, and the first query's OutputCompleteEvent
                    ' arrives later.
                    screen.cmd_nana_Zandaka.PerformClick()
                    cashier.WaitFor(Function() screen.txt_mes.Text <> "")
                    answers.Add(screen.txt_mes.Text)
                    cashier.WaitFor(Function() screen.txt_mes.Text.StartsWith("[OutputCompleteEvent]"))
                    For Each query In {screen.cmd_nana_Zandaka, screen.cmd_nana_Receipt, screen.cmd_waon_Rireki}
                        query.PerformClick()
                        cashier.WaitFor(Function() screen.txt_mes.Text <> "")
                        answers.Add(screen.txt_mes.Text)
                    Next
                    screen.cmd_shuuryou_seiritu.PerformClick()
                End Sub)
            Assert.Equal({False, True}, paidAllowed)
            Assert.StartsWith("  ResponseCode:    [0101][コマンドシーケンス異常]", answers(0))
            ' The stub's balance is untouched here because only queries have been made, so it
            ' shows the starting 10,000.
            Assert.EndsWith("残高: [10,000円]", answers(1))
            Assert.All(answers.Skip(1), Sub(answer) Assert.StartsWith("[OutputCompleteEvent]", answer))
            ' Closing as paid writes success for the selected service. The menu stays visible,
            ' unlike after a completed payment.
            Assert.Equal("1,nanaco,000123,02", Cashier.Result())
            Assert.Equal({"今回の処理未了分を「決済成立」としました。"}, cashier.Messages)
            Assert.True(menu.Visible)
        End Using
    End Sub
End Class
