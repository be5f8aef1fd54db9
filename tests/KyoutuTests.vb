''' <summary>The rules under every job: settings, handover, result file and the code tables.</summary>
Public Class KyoutuTests

    <Fact>
    Sub ReadIniTurnsTestModeOffOnlyForFalse()
        Using New Cashier(ini:=Cashier.IniWith("TestMode=True", "TestMode=FALSE"))
            Assert.Equal(0, Kyoutu.Read_INI())
            Assert.False(Kyoutu.DevP.Test_Mode)
            Assert.Equal("127.0.0.1", Kyoutu.DevP.IP_Address)
            Assert.Equal("pos_cad.dat", Kyoutu.DevP.w_FileName)
        End Using
        Using New Cashier(ini:=Cashier.IniWith("TestMode=True", "TestMode=no"))
            Assert.Equal(0, Kyoutu.Read_INI())
            Assert.True(Kyoutu.DevP.Test_Mode)
        End Using
    End Sub

    <Fact>
    Sub ReadIniFailsWholeOnABadPort()
        ' A port that is not a number makes Read_INI return -1 and also leaves IP_Address empty
        ' and Port_NO at -1, so one bad key voids the values already read.
        Using New Cashier(ini:=Cashier.IniWith("TCP_PortNo=4001", "TCP_PortNo=four"))
            Assert.Equal(-1, Kyoutu.Read_INI())
            Assert.Equal("", Kyoutu.DevP.IP_Address)
            Assert.Equal(-1, Kyoutu.DevP.Port_NO)
        End Using
    End Sub

    <Fact>
    Sub HandoverTakesFourFields()
        ' The handover is four comma-separated fields: amount, limit, receipt number and register
        ' number. Receipt and register stay text, so leading zeros such as 000777 survive.
        Using cashier As New Cashier("2500,10000,000777,05")
            Assert.Equal(0, Kyoutu.Get_CommanLine())
            Assert.Equal(2500D, Kyoutu.UkeD.uKingaku)
            Assert.Equal(10000D, Kyoutu.UkeD.uLimit)
            Assert.Equal("000777", Kyoutu.UkeD.uReceiptNO)
            Assert.Equal("05", Kyoutu.UkeD.uRegisterNO)
        End Using
        Using cashier As New Cashier("1500,30000,000123,02,9")
            Assert.Equal(-1, Kyoutu.Get_CommanLine())
            Assert.Empty(cashier.Messages)
        End Using
        Using cashier As New Cashier("abc,30000,000123,02")
            Assert.Equal(-1, Kyoutu.Get_CommanLine())
            Assert.StartsWith("(", cashier.Messages.Single())
        End Using
    End Sub

    <Fact>
    Sub ResultIsOneShiftJisLineInTheChosenFolder()
        ' The folder sits two levels under a fresh temp directory, so writing must create it. The
        ' Finally block deletes the parent to remove both.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "poscad-" & Guid.NewGuid().ToString("N"), "out")
        Kyoutu.DevP.w_Mode = 1
        Kyoutu.DevP.w_Folder = folder
        Kyoutu.DevP.w_FileName = "kekka.dat"
        Kyoutu.Kekka = New Kyoutu.KEKKADATA With {.ok_Ng = 1, .ServiceName = "ﾋﾞｻﾞ", .wReceiptNO = "000123", .wRegisterNO = "02"}
        Try
            Assert.Equal(0, Kyoutu.Write_UkewatashiData())
            Dim written = IO.File.ReadAllBytes(IO.Path.Combine(folder, "kekka.dat"))
            ' The file holds the four fields joined by commas in Shift_JIS with no line ending: 1,
            ' the half-width kana name, 000123 and 02.
            Assert.Equal(Text.Encoding.GetEncoding("shift_jis").GetBytes("1,ﾋﾞｻﾞ,000123,02"), written)
        Finally
            ' DevP is shared by every test, so w_Mode is put back to 0 even when an assertion
            ' fails.
            Kyoutu.DevP.w_Mode = 0
            IO.Directory.Delete(IO.Path.GetDirectoryName(folder), True)
        End Try
    End Sub

    <Fact>
    Sub CodeTablesNameTheTerminalsAnswers()
        ' CInt("0110") gives 110, the cancel answer. Codes not in the table, such as 0, fall back
        ' to the generic error text.
        Assert.Equal("キャンセル", Teisu.ResponseCode_Get(CInt("0110")))
        Assert.Equal("デバイスで障害が発生", Teisu.ResponseCode_Get(129))
        Assert.Equal("不明なエラーが発生しました。", Teisu.ResponseCode_Get(0))
        ' Result names read NAME(code), with UNKNOWN(code) for codes not in the table.
        Assert.Equal("OPOS_E_OFFLINE(108)", Teisu.ResultCode_GetName(108))
        Assert.Equal("UNKNOWN(999)", Teisu.ResultCode_GetName(999))
        Assert.Equal("デバイスがクレームされていません。" & vbTab, Teisu.ResultCode_GetMessage(103))
        Assert.Equal("不明なエラーが発生しました。", Teisu.ResultCode_GetMessage(-1))
    End Sub
End Class
