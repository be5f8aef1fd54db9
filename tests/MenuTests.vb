''' <summary>
''' These tests drive the menu form through Cashier, which supplies the handover line and settings
''' and collects every message the program shows. StartMenu opens the form, and start-up results
''' appear as formatted amounts, the test-mode label and the version. A start-up failure both shows
''' a message and disables the three payment buttons. Clicks are simulated with PerformClick, and
''' Visible or IsDisposed tell whether the menu stayed open or ended.
''' </summary>
Public Class MenuTests

    <Fact>
    Sub StartShowsTheHandoverAndTrainingMode()
        Using cashier As New Cashier()
            Dim menu = cashier.StartMenu()
            ' Amounts get a backslash prefix and thousands separators, so 1500 shows as \1,500.
            Assert.Equal("\1,500", menu.txt_kingaku_hyouji.Text)
            Assert.Equal("\30,000", menu.txt_ulimit_hyouji.Text)
            Assert.True(menu.lab_testmode.Visible)
            Assert.True(menu.cmd_eMShorimiryou.Visible)
            Assert.Equal(Kyoutu.serVer, menu.lab_ver.Text)
            Assert.True(menu.cmd_credit.Enabled AndAlso menu.cmd_emony.Enabled AndAlso menu.cmd_qr.Enabled)
            Assert.Empty(cashier.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' The first case lacks the register field. In the second, an empty settings text replaces the
    ''' usual one, which Nothing keeps.
    ''' </summary>
    <Theory>
    <InlineData("1500,30000,000123", Nothing, "受渡しデータの取得に失敗しました。")>
    <InlineData("1500,30000,000123,02", "", "ＩＮＩファイルの読み込みに失敗しました。")>
    Sub BadStartDisablesThePayments(handover As String, ini As String, message As String)
        Using cashier As New Cashier(handover, ini)
            Dim menu = cashier.StartMenu()
            ' The message may arrive after StartMenu returns, so the test waits for it and then
            ' matches only its start.
            Assert.True(cashier.WaitFor(Function() cashier.Messages.Count > 0))
            Assert.StartsWith(message, cashier.Messages.Single())
            Assert.False(menu.cmd_credit.Enabled OrElse menu.cmd_emony.Enabled OrElse menu.cmd_qr.Enabled)
        End Using
    End Sub

    <Fact>
    Sub QrWithoutItsApplicationSaysSoAndTheMenuStays()
        Dim qr = IO.Path.Combine(Cashier.Folder, "qr_payment.exe")
        ' The QR application is moved aside so launching fails, and the Finally block restores it
        ' even if an assertion fails.
        If IO.File.Exists(qr) Then IO.File.Move(qr, qr & ".away")
        Try
            Using cashier As New Cashier()
                Dim menu = cashier.StartMenu()
                menu.cmd_qr.PerformClick()
                Assert.Equal({"ＱＲ決済のアプリケーションを起動できませんでした。"}, cashier.Messages)
                Assert.True(menu.Visible)
            End Using
        Finally
            If IO.File.Exists(qr & ".away") Then IO.File.Move(qr & ".away", qr)
        End Try
    End Sub

    <Fact>
    Sub CloseEndsTheMenu()
        Using cashier As New Cashier()
            Dim menu = cashier.StartMenu()
            menu.cmd_shuryo.PerformClick()
            ' The close button disposes the form rather than just hiding it.
            Assert.True(menu.IsDisposed)
        End Using
    End Sub
End Class
