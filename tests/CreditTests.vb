Imports System.Reflection

''' <summary>The credit screen, opened from the menu's クレジット, against the terminal stand-in.</summary>
Public Class CreditTests

    ''' <summary>Double-clicks the メッセージ label, which shows the two-step buttons.</summary>
    Private Shared Sub ShowTwoStep(screen As fm_MEDIA_CREDIT)
        ' OnDoubleClick is Protected, so reflection reaches it. Calling it runs the label's
        ' DoubleClick handlers without a mouse.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(screen.Label3, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The stub reads the UnionPay card only when PaymentMedia is 4, so each button yields its own
    ''' brand. The default handover "1500,30000,000123,02" supplies the receipt 000123 and register
    ''' 02 after the success flag 1.
    ''' </summary>
    <Theory>
    <InlineData(False, "1,ﾋﾞｻﾞ,000123,02")>
    <InlineData(True, "1,ｷﾞﾝﾚﾝ,000123,02")>
    Sub SaleWritesTheBrandAndEndsTheProgram(unionPay As Boolean, result As String)
        Using cashier As New Cashier()
            Dim menu = cashier.StartMenu()
            Dim opened As String = Nothing
            cashier.Click(Of fm_MEDIA_CREDIT)(menu.cmd_credit,
                Sub(screen)
                    ' This runs once the screen is shown and before any payment, so the text holds
                    ' only the open and claim lines.
                    opened = screen.txt_mes.Text
                    If unionPay Then screen.cmd_Unionpay.PerformClick() Else screen.cmd_Credit01.PerformClick()
                End Sub)
            Assert.Equal("決済端末デバイスをオープンしました。" & vbCrLf & "決済端末デバイスをクレームしました。", opened)
            Assert.Equal(result, Cashier.Result())
            Assert.Equal({"クレジットカード決済が完了しました。"}, cashier.Messages)
            ' A completed sale ends the program, which disposes the menu. A screen closed without
            ' paying leaves it visible.
            Assert.True(menu.IsDisposed)
        End Using
    End Sub

    <Fact>
    Sub AmountOfOneIsRefusedBeforeTheTerminal()
        ' The handover amount is 1. The stub refuses only amounts of 0 or less, so this refusal
        ' comes from the form before any request.
        Using cashier As New Cashier("1,30000,000123,02")
            Dim menu = cashier.StartMenu()
            Dim shown As String = Nothing
            cashier.Click(Of fm_MEDIA_CREDIT)(menu.cmd_credit,
                Sub(screen)
                    screen.cmd_Credit01.PerformClick()
                    ' The condition never holds, so this pumps events for 1.5 s. That is longer
                    ' than the stub's 1 s TerminalWait, so any request would have answered by
                    ' then.
                    cashier.WaitFor(Function() False, 1.5)
                    shown = screen.txt_mes.Text
                    screen.cmd_shuryo.PerformClick()
                End Sub)
            Assert.StartsWith("金額かクレジットリクエストシーケンス番号が不正です。", cashier.Messages.Single())
            Assert.EndsWith("クレームしました。", shown)
            Assert.Null(Cashier.Result())
        End Using
    End Sub

    ''' <summary>A cancel between the steps finds nothing waiting, so the sale still completes.</summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Sub TwoStepCreditChecksTheCardThenCompletes(cancelBetween As Boolean)
        Using cashier As New Cashier()
            Dim menu = cashier.StartMenu()
            Dim secondEnabled As Boolean
            cashier.Click(Of fm_MEDIA_CREDIT)(menu.cmd_credit,
                Sub(screen)
                    ShowTwoStep(screen)
                    screen.cmd_JpoCredit01.PerformClick()
                    ' The first step answers after about 1 s with ContinueEvent, and the second
                    ' button is enabled only then.
                    secondEnabled = cashier.WaitFor(Function() screen.cmd_JpoCredit02.Enabled)
                    ' Answer clears pending before ContinueEvent is raised, so ClearOutput finds
                    ' nothing to cancel. begunAccount survives the cancel.
                    If cancelBetween Then screen.cmd_cancel.PerformClick()
                    ' The stub completes this step only if the AccountNumber parameter the form
                    ' sends equals the masked number read in the first step.
                    screen.cmd_JpoCredit02.PerformClick()
                End Sub)
            Assert.True(secondEnabled)
            Assert.StartsWith("クレジットカードを確認しました。", cashier.Messages(0))
            Assert.Equal("1,ﾋﾞｻﾞ,000123,02", Cashier.Result())
            Assert.Equal("クレジットカード決済が完了しました。", cashier.Messages(1))
        End Using
    End Sub

    <Fact>
    Sub SecondStepWithoutAFirstEndsInError()
        Using cashier As New Cashier()
            Dim menu = cashier.StartMenu()
            Dim shown As String = Nothing
            cashier.Click(Of fm_MEDIA_CREDIT)(menu.cmd_credit,
                Sub(screen)
                    ShowTwoStep(screen)
                    ' Enabling the button directly skips the first step, so the stub finds
                    ' begunAccount Nothing and answers 0101 through ErrorEvent.
                    screen.cmd_JpoCredit02.Enabled = True
                    screen.cmd_JpoCredit02.PerformClick()
                    cashier.WaitFor(Function() Cashier.Result() IsNot Nothing)
                    shown = screen.txt_mes.Text
                    screen.Close()
                End Sub)
            Assert.StartsWith("  ResponseCode:    [0101]", shown)
            Assert.StartsWith("0,", Cashier.Result())
        End Using
    End Sub

    <Fact>
    Sub CancelWhileWaitingEndsInErrorUnderTheNotice()
        Using cashier As New Cashier()
            Dim menu = cashier.StartMenu()
            Dim shown As String = Nothing
            cashier.Click(Of fm_MEDIA_CREDIT)(menu.cmd_credit,
                Sub(screen)
                    ' The cancel follows the request at once, so the stub's WaitOne returns early
                    ' and the outcome is response 0110 instead of the sale.
                    screen.cmd_Credit01.PerformClick()
                    screen.cmd_cancel.PerformClick()
                    cashier.WaitFor(Function() Cashier.Result() IsNot Nothing)
                    shown = screen.txt_mes.Text
                    screen.Close()
                End Sub)
            Assert.StartsWith("決済端末へキャンセルデータを送付しました。", shown)
            Assert.Contains("ResponseCode:    [0110]", shown)
            Assert.StartsWith("0,", Cashier.Result())
        End Using
    End Sub

    <Fact>
    Sub RequestWhileOneWaitsIsRefusedWithItsCodes()
        Using cashier As New Cashier()
            Dim menu = cashier.StartMenu()
            Dim shown As String = Nothing
            cashier.Click(Of fm_MEDIA_CREDIT)(menu.cmd_credit,
                Sub(screen)
                    screen.cmd_Credit01.PerformClick()
                    ' The first request still waits, so the stub refuses this one at once with
                    ' OPOS_E_BUSY (113) and 0101. That is why the text is read without waiting.
                    screen.cmd_Credit01.PerformClick()
                    shown = screen.txt_mes.Text
                    screen.Close()
                End Sub)
            Assert.StartsWith("ResultCode:113" & vbCrLf & "デバイスがコマンドを受け付けることができません。ResponseCode:0101", shown)
            Assert.Equal("エラーが発生した為、決済端末への情報受渡しに失敗しました。詳細はメッセージを確認してください。", cashier.Messages.Single())
        End Using
    End Sub

    ''' <summary>After a cancelled sale the reprint leaves its failed result as it is.</summary>
    <Theory>
    <InlineData(False, Nothing)>
    <InlineData(True, "0,,000123,02")>
    Sub ReprintKeepsTheScreenOpen(afterFailedSale As Boolean, result As String)
        ' After a cancelled sale the result file is "0,,000123,02". The brand is empty because the
        ' cancel comes before a card is read. Without a sale no file exists.
        Using cashier As New Cashier()
            Dim menu = cashier.StartMenu()
            Dim exiting As Boolean = True
            cashier.Click(Of fm_MEDIA_CREDIT)(menu.cmd_credit,
                Sub(screen)
                    If afterFailedSale Then
                        screen.cmd_Credit01.PerformClick()
                        screen.cmd_cancel.PerformClick()
                        cashier.WaitFor(Function() Cashier.Result() IsNot Nothing)
                    End If
                    screen.cmd_printretry.PerformClick()
                    cashier.WaitFor(Function() cashier.Messages.Count > 0)
                    ' Read before screen.Close, so only the reprint's effect on Timer_close is
                    ' seen.
                    exiting = screen.Timer_close.Enabled
                    screen.Close()
                End Sub)
            Assert.StartsWith("レシートの再印刷しました。", cashier.Messages.Single())
            Assert.False(exiting)
            Assert.Equal(result, Cashier.Result())
        End Using
    End Sub

    <Fact>
    Sub ClosingReleasesTheTerminal()
        Using cashier As New Cashier()
            Dim menu = cashier.StartMenu()
            Dim screen As fm_MEDIA_CREDIT = Nothing
            cashier.Click(Of fm_MEDIA_CREDIT)(menu.cmd_credit,
                Sub(shown)
                    screen = shown
                    shown.cmd_shuryo.PerformClick()
                End Sub)
            ' The menu stays visible because no payment finished.
            Assert.Equal("決済端末デバイスをリリースしました。" & vbCrLf & "決済端末デバイスをクローズしました。" & vbCrLf, screen.txt_mes.Text)
            Assert.True(menu.Visible)
        End Using
    End Sub

    <Fact>
    Sub FailedClaimShowsTheCodeAndDisablesPayments()
        ' Port 0 fails the stub's 1 to 65535 range check. That gives OPOS_E_OFFLINE (108) with a
        ' message naming the shipped address and the port.
        Using cashier As New Cashier(ini:=Cashier.IniWith("TCP_PortNo=4001", "TCP_PortNo=0"))
            Dim menu = cashier.StartMenu()
            Dim shown As String = Nothing
            Dim paying As Boolean = True
            cashier.Click(Of fm_MEDIA_CREDIT)(menu.cmd_credit,
                Sub(screen)
                    shown = screen.txt_mes.Text
                    paying = screen.cmd_Credit01.Enabled OrElse screen.cmd_Unionpay.Enabled OrElse screen.cmd_cancel.Enabled
                    screen.Close()
                End Sub)
            Assert.Contains("決済端末デバイスのクレームに失敗しました。" & vbCrLf & "OPOS_E_OFFLINE(108):", shown)
            Assert.Contains("127.0.0.1:0", shown)
            Assert.False(paying)
            Assert.StartsWith("決済端末デバイスのクレームに失敗しました。", cashier.Messages(0))
        End Using
    End Sub
End Class
