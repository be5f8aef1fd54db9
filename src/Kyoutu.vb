' Keeps program state in module fields that are filled in steps. Read_INI loads DevP from
' LocalSet.ini in the executable's folder, and Get_CommanLine loads UkeD from the first
' command-line argument. Write_UkewatashiData writes the four Kekka fields as one comma-separated
' Shift_JIS line, taking its folder and file name from DevP, so Read_INI has to run first.
' Read_INI and Get_CommanLine return 0 or -1, while the write lets exceptions reach its caller.
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.Text
Module Kyoutu

#Region "構造体"
    ''' <summary>
    ''' Filled by Read_INI; a w_Mode of 0 makes Write_UkewatashiData use the pos_cad_dat folder
    ''' beside the executable, and any other value uses w_Folder.
    ''' </summary>
    Public Structure DEV_POS
        Public IP_Address As String                 'デバイスサービス
        Public Port_NO As Integer                   'ポート番号
        Public Test_Mode As Boolean                 'テストモード
        Public w_Mode As Integer                    '結果保存場所
        Public w_Folder As String                   'フォルダー名
        Public w_FileName As String                 'ファイル名
    End Structure

    Public Structure KESSAIDATA
        Public CurrentService As String             '決済種別
        Public SequenceNumber As Integer            'トランザクションID,
        Public SlipNumber As String                 'POS伝票番号,
        Public CardCompanyID As String              '承認会社ID（Brand==nCardBrandの場合、必須）,
        Public Brand As String                      'カードブランド,

    End Structure

    ''' <summary>
    ''' Filled by Get_CommanLine from the four comma-separated fields of the first argument, taken
    ''' in the order these fields are declared.
    ''' </summary>
    Public Structure UKEWATSHIDATA
        Public uKingaku As Decimal
        Public uLimit As Decimal
        Public uReceiptNO As String
        Public uRegisterNO As String
    End Structure


    Public Structure KEKKADATA
        Public ok_Ng As Integer
        Public ServiceName As String
        Public wReceiptNO As String
        Public wRegisterNO As String
    End Structure

    Public DevP As DEV_POS
    Public Ksi As KESSAIDATA
    Public UkeD As UKEWATSHIDATA
    Public Kekka As KEKKADATA

#End Region

#Region "一般変数"
    ''' <summary>
    ''' Returns the count of characters copied; a missing key or file copies lpDefault instead, and
    ''' a longer value is cut to nSize minus one characters.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias _
                        "GetPrivateProfileStringA" _
                       (ByVal lpAppName As String, _
                        ByVal lpKeyName As String, _
                        ByVal lpDefault As String, _
                        ByVal lpReturnedString As StringBuilder, _
                        ByVal nSize As Integer, _
                        ByVal lpFileName As String) As Integer

    Public serVer As String = "202411.1"            'バージョン
    Public Timeout As Integer = 8000                'タイムアウト値（ms）
    Public ForceStop As Boolean = True              '強制的にタイムアウトさせて終了
    Public KessaiSHU As Integer = 0                 '決済種別

    '2021/08/26 タイムアウト時用文字列定数追加
    Public Tojiru_STR As String = ControlChars.NewLine & _
                                  "「閉じる」ボタンでこの画面を閉じやり直してください。" _
                                  & ControlChars.NewLine & _
                                  "この状態が続く場合、決済端末を再起動してください。"

#End Region

#Region "関数"

    ''' <summary>
    ''' Any exception, mostly from Integer.Parse, jumps to MyError, which resets DevP and returns
    ''' -1.
    ''' </summary>
    Function Read_INI() As Integer


        'INIファイルから条件読み込み

        On Error GoTo MyError

        Dim iniFilePath As String
        Dim exeFolder As String
        Dim stSize As Integer

        '構造体配列の初期化
        DevP.IP_Address = ""
        DevP.Port_NO = -1
        DevP.Test_Mode = True
        DevP.w_Folder = ""
        DevP.w_FileName = ""


        'INIファイルのフルパスを作成
        exeFolder = My.Application.Info.DirectoryPath
        iniFilePath = exeFolder & "\LocalSet.ini"
        Dim StrINI As StringBuilder
        'IPｱﾄﾞﾚｽ
        StrINI = New StringBuilder(300)
        stSize = GetPrivateProfileString("device_pos", "TCP_Addr", _
                  "Error", StrINI, StrINI.Capacity, iniFilePath)
        If stSize >= 0 Then DevP.IP_Address = StrINI.ToString


        'ポート番号
        StrINI = New StringBuilder(300)
        stSize = GetPrivateProfileString("device_pos", "TCP_PortNo", _
                  "Error", StrINI, StrINI.Capacity, iniFilePath)

        ' A missing TCP_PortNo key copies the default "Error", Integer.Parse throws on it, and
        ' control goes to MyError; a value such as "5000" sets Port_NO to 5000.
        If stSize >= 0 Then DevP.Port_NO = Integer.Parse(StrINI.ToString)


        'テストモード
        StrINI = New StringBuilder(300)
        stSize = GetPrivateProfileString("mode_pos", "TestMode", _
                  "Error", StrINI, StrINI.Capacity, iniFilePath)
        If stSize >= 0 Then
            ' Only "false" in any letter case turns test mode off; "0", "no" or the default
            ' "Error" from a missing key all leave it True.
            If StrConv(StrINI.ToString, vbLowerCase) = "false" Then
                DevP.Test_Mode = False
            Else
                DevP.Test_Mode = True
            End If
        End If

        'モード設定
        StrINI = New StringBuilder(300)
        stSize = GetPrivateProfileString("Kekka", "w_Mode", _
                  "Error", StrINI, StrINI.Capacity, iniFilePath)
        If stSize >= 0 Then DevP.w_Mode = Integer.Parse(StrINI.ToString)


        StrINI = New StringBuilder(300)
        stSize = GetPrivateProfileString("Kekka", "w_Folder", _
                  "Error", StrINI, StrINI.Capacity, iniFilePath)
        If stSize >= 0 Then DevP.w_Folder = StrINI.ToString

        StrINI = New StringBuilder(300)
        stSize = GetPrivateProfileString("Kekka", "w_FileName", _
                  "Error", StrINI, StrINI.Capacity, iniFilePath)
        If stSize >= 0 Then DevP.w_FileName = StrINI.ToString


        Read_INI = 0
        Exit Function

' Puts the address, port, test mode, folder and file name back to their starting values before
' returning -1.
MyError:
        'INIファイルから条件読み込み失敗
        '構造体配列の初期化
        DevP.IP_Address = ""
        DevP.Port_NO = -1
        DevP.Test_Mode = True
        DevP.w_Folder = ""
        DevP.w_FileName = ""
        Read_INI = -1

    End Function
    ''' <summary>
    ''' Overwrites the target file and returns 0; I/O errors such as a locked file are not caught
    ''' here.
    ''' </summary>
    Public Function Write_UkewatashiData() As Integer
        Dim Dir_Full As String
        Dim fi As System.IO.DirectoryInfo
        Dim sw As System.IO.StreamWriter
        Dim w As String

        If DevP.w_Mode = 0 Then
            Dir_Full = My.Application.Info.DirectoryPath + "\pos_cad_dat"
        Else
            Dir_Full = DevP.w_Folder
        End If


        If System.IO.Directory.Exists(Dir_Full) = True Then

        Else
            fi = New System.IO.DirectoryInfo(Dir_Full)
            fi.Create()
        End If
        Dir_Full = Dir_Full + "\" + DevP.w_FileName

        sw = New System.IO.StreamWriter(Dir_Full, False, System.Text.Encoding.GetEncoding("shift_jis"))

        ' Example: ok_Ng 1, ServiceName "A", wReceiptNO "R01" and wRegisterNO "02" give
        ' "1,A,R01,02" with no newline after it.
        w = Kekka.ok_Ng & "," & _
            Kekka.ServiceName & "," & _
            Kekka.wReceiptNO & "," & _
            Kekka.wRegisterNO
        sw.Write(w)
        sw.Close()

        Write_UkewatashiData = 0
    End Function

    ''' <summary>
    ''' Returns 0 only when the first argument splits into exactly four fields that parse; any other
    ''' count returns -1, and a parse error shows a message box first.
    ''' </summary>
    Function Get_CommanLine()
        Dim Di() As String

        On Error GoTo Myerror
        If My.Application.CommandLineArgs.Count > 0 Then

            Dim sout As String = ""
            For Each str As String In My.Application.CommandLineArgs
                If sout = "" Then
                    sout = str
                End If
            Next
            ' Example: "1500,3000,R0001,01" sets uKingaku 1500, uLimit 3000, uReceiptNO "R0001"
            ' and uRegisterNO "01"; Decimal.Parse follows the current culture's number format.
            Di = sout.Split(",")
            If (Di.Length = 4) Then
                UkeD.uKingaku = Decimal.Parse(Di(0))
                UkeD.uLimit = Decimal.Parse(Di(1))
                UkeD.uReceiptNO = Di(2)
                UkeD.uRegisterNO = Di(3)

                Return (0)

            End If
            Return (-1)
        Else
            Return (-1)

        End If
        Exit Function
' If Decimal.Parse fails on the second field, uKingaku has already been set, so UkeD can be left
' partly filled.
Myerror:
        MsgBox("(" & Err.Number & ")" & Err.Description)
        Return (-1)

    End Function


    Public Sub txtMES_SET(ByRef cont As TextBox)

        cont.ReadOnly = True
        cont.BackColor = Color.LemonChiffon

    End Sub

#End Region

End Module
