''' <summary>
''' Translates OPOS result codes and response codes into readable names and Japanese messages
''' through Select Case lookups over the constant structures declared here. ResultCode_GetName and
''' ResultCode_GetMessage match on OPOS_ResultCode, whose values repeat in OPOS_Constants, and fall
''' back to an UNKNOWN name or a generic message for any other number. ResponseCode_Get matches an
''' integer against the four-digit string constants of OPOS_ResponseCode. Ksi_DataClear resets the
''' shared Ksi record in Kyoutu to empty strings and a -1 sequence number.
''' </summary>
Module Teisu

#Region "Result Code定数定義"
    ' Result Code定数
    Public Structure OPOS_ResultCode
        ''' <summary>
        ''' Result codes are 0 and 101 to 114 with no gaps; any value outside that set falls to the
        ''' Case Else branches below.
        ''' </summary>
        Public Const OPOS_SUCCESS As Integer = 0                            '	リクエストの実行に成功しました。
        Public Const OPOS_E_CLOSED As Integer = 101                         '	デバイスがオープンされていません。
        Public Const OPOS_E_CLAIMED As Integer = 102                        '	デバイスは既にクレームされています。
        Public Const OPOS_E_NOTCLAIMED As Integer = 103                    '	デバイスがクレームされていません。	
        Public Const OPOS_E_NOSERVICE As Integer = 104                     	'指定されたデバイスのサービスが存在しません。			
        Public Const OPOS_E_DISABLED As Integer = 105                       '	デバイスが無効化されています。
        Public Const OPOS_E_ILLEGAL As Integer = 106                        '	不正な機能呼び出しです。
        Public Const OPOS_E_NOHARDWARE As Integer = 107                     '	ハードウェアが存在しません。
        Public Const OPOS_E_OFFLINE As Integer = 108                        '	デバイスがオフライン状態です。
        Public Const OPOS_E_NOEXIST As Integer = 109                  		'	指定されたデジとまたはパラメータは存在しません。	
        Public Const OPOS_E_EXISTS As Integer = 110     	                '	指定されたデバイスまたはパラメータは存在します。		
        Public Const OPOS_E_FAILURE As Integer = 111     	                '	リクエストの実行に失敗しました。		
        Public Const OPOS_E_TIMEOUT As Integer = 112       	                '	リクエストがタイムアウトしました。
        Public Const OPOS_E_BUSY As Integer = 113        	                '	非同期の処理中のため、デバイスがコマンドを受け付けることができません。
        Public Const OPOS_E_EXTENDED As Integer = 114       	            '	その他のエラーが発生しました。ResponseCodeに詳細なエラーコードがセットされています。	
    End Structure

    ''' <summary>
    ''' Holds the same names and values as OPOS_ResultCode; the lookup functions here only read
    ''' OPOS_ResultCode.
    ''' </summary>
    Public Structure OPOS_Constants
        Public Const OPOS_SUCCESS As Integer = 0
        Public Const OPOS_E_CLOSED As Integer = 101
        Public Const OPOS_E_CLAIMED As Integer = 102
        Public Const OPOS_E_NOTCLAIMED As Integer = 103
        Public Const OPOS_E_NOSERVICE As Integer = 104
        Public Const OPOS_E_DISABLED As Integer = 105
        Public Const OPOS_E_ILLEGAL As Integer = 106
        Public Const OPOS_E_NOHARDWARE As Integer = 107
        Public Const OPOS_E_OFFLINE As Integer = 108
        Public Const OPOS_E_NOEXIST As Integer = 109
        Public Const OPOS_E_EXISTS As Integer = 110
        Public Const OPOS_E_FAILURE As Integer = 111
        Public Const OPOS_E_TIMEOUT As Integer = 112
        Public Const OPOS_E_BUSY As Integer = 113
        Public Const OPOS_E_EXTENDED As Integer = 114
    End Structure
#End Region


#Region "関数"
    ''' <summary>
    ''' Declared without a return type, so the Japanese text comes back as an Object holding a
    ''' String.
    ''' </summary>
    Function ResponseCode_Get(ByVal ResCD As Integer)
        ' Comparing the Integer with each String constant converts the string to a number, so
        ' ResCD 110 matches "0110" and returns the cancel text, and 100 matches "0100". Any code
        ' not listed, including 0, returns the generic unknown-error text.
        Select Case ResCD
            Case OPOS_ResponseCode.OPOS_R_COMMAND_MITEIGI
                Return ("コマンド未定義")
            Case OPOS_ResponseCode.OPOS_R_CANCEL  'キャンセル
                Return ("キャンセル")
            Case OPOS_ResponseCode.OPOS_R_COMMAN_SEQUENCE_IJYOU
                Return ("コマンドシーケンス異常")
            Case OPOS_ResponseCode.OPOS_R_COMMAND_PARAMETER
                Return ("コマンドパラメータ異常")
            Case OPOS_ResponseCode.OPOS_R_DEVICE_OBSTACLE
                Return ("デバイスで障害が発生")
            Case OPOS_ResponseCode.OPOS_R_POS_LOOSE_LINKAGE
                Return ("POS連動解除中")
            Case OPOS_ResponseCode.OPOS_R_NOT_RETURNED_REPLY
                Return ("未返却応答データ残存")
            Case OPOS_ResponseCode.OPOS_R_SERVICE_STOPPED
                Return ("サービス停止中")

            Case Else
                Return ("不明なエラーが発生しました。")

        End Select
    End Function

    ''' <summary>
    ''' Builds the constant's name followed by the number in parentheses, so 112 gives
    ''' "OPOS_E_TIMEOUT(112)".
    ''' </summary>
    Public Function ResultCode_GetName(ByVal rCode As Integer) As String

        Select Case rCode

            Case OPOS_ResultCode.OPOS_SUCCESS
                Return "OPOS_SUCCESS(" + rCode.ToString() + ")"
            Case OPOS_ResultCode.OPOS_E_CLOSED
                Return "OPOS_E_CLOSED(" + rCode.ToString() + ")"
            Case OPOS_ResultCode.OPOS_E_CLAIMED
                Return "OPOS_E_CLAIMED(" + rCode.ToString() + ")"
            Case OPOS_ResultCode.OPOS_E_NOTCLAIMED
                Return "OPOS_E_NOTCLAIMED(" + rCode.ToString() + ")"
            Case OPOS_ResultCode.OPOS_E_NOSERVICE
                Return "OPOS_E_NOSERVICE(" + rCode.ToString() + ")"
            Case OPOS_ResultCode.OPOS_E_DISABLED
                Return "OPOS_E_DISABLED(" + rCode.ToString() + ")"
            Case OPOS_ResultCode.OPOS_E_ILLEGAL
                Return "OPOS_E_ILLEGAL(" + rCode.ToString() + ")"
            Case OPOS_ResultCode.OPOS_E_NOHARDWARE
                Return "OPOS_E_NOHARDWARE(" + rCode.ToString() + ")"
            Case OPOS_ResultCode.OPOS_E_OFFLINE
                Return "OPOS_E_OFFLINE(" + rCode.ToString() + ")"
            Case OPOS_ResultCode.OPOS_E_NOEXIST
                Return "OPOS_E_NOEXIST(" + rCode.ToString() + ")"
            Case OPOS_ResultCode.OPOS_E_EXISTS
                Return "OPOS_E_EXISTS(" + rCode.ToString() + ")"
            Case OPOS_ResultCode.OPOS_E_FAILURE
                Return "OPOS_E_FAILURE(" + rCode.ToString() + ")"
            Case OPOS_ResultCode.OPOS_E_TIMEOUT
                Return "OPOS_E_TIMEOUT(" + rCode.ToString() + ")"
            Case OPOS_ResultCode.OPOS_E_BUSY
                Return "OPOS_E_BUSY(" + rCode.ToString() + ")"
            Case OPOS_ResultCode.OPOS_E_EXTENDED
                Return "OPOS_E_EXTENDED(" + rCode.ToString() + ")"
            ' Unlisted codes keep their number, so 999 gives "UNKNOWN(999)".
            Case Else
                Return "UNKNOWN(" + rCode.ToString() + ")"
        End Select
    End Function

    ''' <summary>
    ''' Uses the same cases as ResultCode_GetName but returns a Japanese sentence; for 114 the text
    ''' points the reader to the response code for the detail.
    ''' </summary>
    Public Function ResultCode_GetMessage(ByVal resultCode As Integer) As String

        Select Case resultCode

            Case OPOS_ResultCode.OPOS_SUCCESS
                Return "リクエストの実行に成功しました。"
            Case OPOS_ResultCode.OPOS_E_CLOSED
                Return "デバイスがオープンされていません。"
            Case OPOS_ResultCode.OPOS_E_CLAIMED
                Return "デバイスは既にクレームされています。"
            Case OPOS_ResultCode.OPOS_E_NOTCLAIMED
                ' The texts for 103 and 109 end with a tab character, which is carried into any
                ' string they are joined to.
                Return "デバイスがクレームされていません。" + vbTab
            Case OPOS_ResultCode.OPOS_E_NOSERVICE
                Return "サービスが存在しません。"
            Case OPOS_ResultCode.OPOS_E_DISABLED
                Return "デバイスが無効化されています。"
            Case OPOS_ResultCode.OPOS_E_ILLEGAL
                Return "不正な機能呼び出しです。"
            Case OPOS_ResultCode.OPOS_E_NOHARDWARE
                Return "ハードウェアが存在しません。"
            Case OPOS_ResultCode.OPOS_E_OFFLINE
                Return "デバイスがオフライン状態です。"
            Case OPOS_ResultCode.OPOS_E_NOEXIST
                Return "指定されたデバイスまたはパラメータは存在しません。" + vbTab
            Case OPOS_ResultCode.OPOS_E_EXISTS
                Return "指定されたデバイスまたはパラメータは存在します。"
            Case OPOS_ResultCode.OPOS_E_FAILURE
                Return "リクエストの実行に失敗しました。"
            Case OPOS_ResultCode.OPOS_E_TIMEOUT
                Return "リクエストがタイムアウトしました。"
            Case OPOS_ResultCode.OPOS_E_BUSY
                Return "デバイスがコマンドを受け付けることができません。"
            Case OPOS_ResultCode.OPOS_E_EXTENDED
                Return "エラーが発生しました。ResponseCodeに詳細なエラーコードがセットされています。"
            Case Else
                Return "不明なエラーが発生しました。"
        End Select
    End Function


    ''' <summary>
    ''' Puts every Ksi field back to its empty value; the -1 in SequenceNumber stands apart from any
    ''' non-negative transaction ID.
    ''' </summary>
    Sub Ksi_DataClear()
        Ksi.CurrentService = ""
        Ksi.SequenceNumber = -1
        Ksi.SlipNumber = ""
        Ksi.CardCompanyID = ""
        Ksi.Brand = ""
    End Sub
#End Region
    ''' <summary>
    ''' NG is 0 and OK is 1, so a plain Integer field can hold either result.
    ''' </summary>
    Public Structure MODORI_KEKKA
        Public Const NG As Integer = 0
        Public Const OK As Integer = 1
    End Structure


#Region "リザルトコード"
#End Region
    ' ResponseCode定数
    Public Structure OPOS_ResponseCode
        ''' <summary>
        ''' Four-digit codes are kept as strings to hold the leading zeros. ResponseCode_Get matches
        ''' on these names, so a new code needs its Case there too.
        ''' </summary>
        Public Const OPOS_R_COMMAND_MITEIGI As String = "0100"                  '	コマンド未定義		
        ''' <summary>
        ''' These are listed out of numeric order; only the values matter, since ResponseCode_Get
        ''' compares each one by value.
        ''' </summary>
        Public Const OPOS_R_CANCEL As String = "0110"  	                      '	キャンセル		
        Public Const OPOS_R_COMMAN_SEQUENCE_IJYOU As String = "0101"            '	コマンドシーケンス異常				
        Public Const OPOS_R_COMMAND_PARAMETER As String = "0102"                '	コマンドパラメータ異常		
        Public Const OPOS_R_DEVICE_OBSTACLE As String = "0129"  	            '	デバイスで障害が発生		
        Public Const OPOS_R_POS_LOOSE_LINKAGE As String = "0130"                '	POS連動解除中		
        Public Const OPOS_R_NOT_RETURNED_REPLY As String = "0140"               '	未返却応答データ残存			
        ''' <summary>
        ''' In ResponseCode_Get this converts to 1001, the only handled code above 140.
        ''' </summary>
        Public Const OPOS_R_SERVICE_STOPPED As String = "1001"                  '	サービス停止中
    End Structure

End Module
