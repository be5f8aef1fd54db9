' Stand-in for the payment terminal (a device, not rebuilt): the OPOS CAT control and its ActiveX
' wrapper, with the members that poscad's forms call. It connects to no terminal. A request is
' answered about a second later (the customer at the terminal), on another thread, by one event
' computed from what the forms sent, with a test card for each payment media and e-money service.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace AxOposCAT_VescaCO

    ''' <summary>
    ''' OPOS delivers OutputCompleteEvent with an OutputID naming the finished request, but this
    ''' event class carries no fields, so a handler cannot tell requests apart by it.
    ''' </summary>
    Public Class _IOPOSCATEvents_OutputCompleteEventEvent
    End Class

    ''' <summary>
    ''' An OPOS ErrorEvent passes ResultCode, ResultCodeExtended, ErrorLocus and an ErrorResponse
    ''' the handler may set. This class carries none of them, so handlers must read the control's
    ''' properties, and nothing they set is read back.
    ''' </summary>
    Public Class _IOPOSCATEvents_ErrorEventEvent
    End Class

    Public Class _IOPOSCATEvents_ContinueEventEvent
    End Class

    ''' <summary>
    ''' The real ActiveX wrapper inherits AxHost and hosts the COM control. This class inherits
    ''' Control, so OcxState is only stored, BeginInit and EndInit do nothing, and no control is
    ''' created.
    ''' </summary>
    Public Class AxOPOSCAT_VESCA
        Inherits Control
        Implements ISupportInitialize

        Private Const OPOS_SUCCESS As Integer = 0
        Private Const OPOS_E_CLOSED As Integer = 101
        Private Const OPOS_E_NOTCLAIMED As Integer = 103
        Private Const OPOS_E_ILLEGAL As Integer = 106
        Private Const OPOS_E_OFFLINE As Integer = 108
        Private Const OPOS_E_BUSY As Integer = 113
        Private Const OPOS_E_EXTENDED As Integer = 114

        ''' <summary>How long the customer takes at the terminal, in ms.</summary>
        Public Const TerminalWait As Integer = 1000

        Private Enum DeviceState
            Closed
            Opened
            Claimed
        End Enum

        ' Test cards of the terminal: service, card company, brand (half-width kana), masked number.
        Private Shared ReadOnly CreditCard As (Service As String, CompanyID As String, Brand As String, Account As String) =
            ("Credit", "0001", "ﾋﾞｻﾞ", "4980********0001")
        Private Shared ReadOnly UnionPayCard As (Service As String, CompanyID As String, Brand As String, Account As String) =
            ("UnionPay", "0009", "ｷﾞﾝﾚﾝ", "6210********0002")
        ' The e-money card that the terminal reads when it is asked to tell the service itself.
        Private Const ElectronicMoneyCard As String = "Suica"
        ' Prepaid cards start each run with a balance; the postpaid ones have none.
        Private Shared ReadOnly Balances As New Dictionary(Of String, Decimal) From {
            {"Suica", 10000D}, {"Edy", 10000D}, {"WAON", 10000D}, {"nanaco", 10000D}}
        Private Shared ReadOnly PostpaidServices As String() = {"QUICPay", "iD", "PiTaPa", "ApplePay"}
        Private Shared slipCount As Integer = 0

        Private ReadOnly sync As New Object
        Private state As DeviceState = DeviceState.Closed
        Private ReadOnly parameters As New Dictionary(Of String, String)
        Private ReadOnly results As New Dictionary(Of String, String)
        ' The request waiting at the terminal; cancelled by ClearOutput.
        Private pending As CancellationTokenSource
        ' The card of a finished first JPO step, which its second step must name.
        Private begunAccount As String

        Public Event OutputCompleteEvent(sender As Object, e As _IOPOSCATEvents_OutputCompleteEventEvent)
        Public Event ErrorEvent(sender As Object, e As _IOPOSCATEvents_ErrorEventEvent)
        Public Event ContinueEvent(sender As Object, e As _IOPOSCATEvents_ContinueEventEvent)

        Public Property OcxState As AxHost.State
        Public Property TrainingMode As Boolean
        Public Property PaymentMedia As Integer
        Public Property TCP_Addr As String = ""
        Public Property TCP_PortNo As Integer

        Public ReadOnly Property ResultCode As Integer
        Public ReadOnly Property ResponseCode As String = "0000"
        Public ReadOnly Property Errorcodedetail As String = ""
        Public ReadOnly Property Message As String = ""
        Public ReadOnly Property CurrentService As String = ""
        Public ReadOnly Property SequenceNumber As Integer
        Public ReadOnly Property SlipNumber As String = ""
        Public ReadOnly Property CardCompanyID As String = ""
        Public ReadOnly Property AccountNumber As String = ""
        Public ReadOnly Property Balance As Decimal

        Public Sub New()
            ' The control has nothing to show at run time.
            Visible = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' deviceName is ignored, so any name opens. An OPOS Open looks the name up among the
        ''' configured devices and fails for one that is not configured.
        ''' </summary>
        Public Function Open(deviceName As String) As Integer
            SyncLock sync
                If state <> DeviceState.Closed Then Return Finish(OPOS_E_ILLEGAL, "0101")
                state = DeviceState.Opened
                Return Finish(OPOS_SUCCESS)
            End SyncLock
        End Function

        ''' <summary>
        ''' Stands for connecting to the terminal at TCP_Addr:TCP_PortNo, and connects nowhere.
        ''' </summary>
        Public Function ClaimDevice(timeout As Integer) As Integer
            SyncLock sync
                If state = DeviceState.Closed Then Return Finish(OPOS_E_CLOSED, "0101")
                If TCP_Addr = "" OrElse TCP_PortNo < 1 OrElse TCP_PortNo > 65535 Then
                    Return Finish(OPOS_E_OFFLINE, "0129", "", "決済端末 " & TCP_Addr & ":" & TCP_PortNo & " に接続できません。")
                End If
                state = DeviceState.Claimed
                Return Finish(OPOS_SUCCESS)
            End SyncLock
        End Function

        Public Function ReleaseDevice() As Integer
            SyncLock sync
                If NotClaimed() <> OPOS_SUCCESS Then Return ResultCode
                ' A request still waiting is dropped without an event.
                pending = Nothing
                state = DeviceState.Opened
                Return Finish(OPOS_SUCCESS)
            End SyncLock
        End Function

        Public Function Close() As Integer
            SyncLock sync
                If state = DeviceState.Closed Then Return Finish(OPOS_E_CLOSED, "0101")
                pending = Nothing
                begunAccount = Nothing
                state = DeviceState.Closed
                Return Finish(OPOS_SUCCESS)
            End SyncLock
        End Function

        Public Function SetParameterInformation(name As String, value As String) As Integer
            SyncLock sync
                If state = DeviceState.Closed Then Return Finish(OPOS_E_CLOSED, "0101")
                parameters(name) = value
                Return Finish(OPOS_SUCCESS)
            End SyncLock
        End Function

        Public Function RetrieveResultInformation(name As String, ByRef value As String) As Integer
            SyncLock sync
                If state = DeviceState.Closed Then Return Finish(OPOS_E_CLOSED, "0101")
                If Not results.TryGetValue(name, value) Then value = ""
                Return Finish(OPOS_SUCCESS)
            End SyncLock
        End Function

        Public Function AuthorizeSales(sequenceNumber As Integer, amount As Decimal, taxOthers As Decimal, timeout As Integer) As Integer
            Return Request(timeout, Function()
                                        If amount <= 0 Then Return Failure("0102", "", "金額が不正です。")
                                        ReadCard(sequenceNumber)
                                        Return Completion()
                                    End Function)
        End Function

        ''' <summary>
        ''' "begin" reads the card and ends in ContinueEvent; "next" completes the sale of that card.
        ''' </summary>
        Public Function JPOCreditSales(sequenceNumber As Integer, amount As Decimal, taxOthers As Decimal, timeout As Integer) As Integer
            Dim stepOption As String = Parameter("stepOption")
            Dim account As String = Parameter("AccountNumber")
            Return Request(timeout, Function()
                                        If amount <= 0 Then Return Failure("0102", "", "金額が不正です。")
                                        Dim begun As String = begunAccount
                                        begunAccount = Nothing
                                        If stepOption = "begin" Then
                                            ReadCard(sequenceNumber)
                                            begunAccount = AccountNumber
                                            Finish(OPOS_SUCCESS)
                                            Return Sub() RaiseEvent ContinueEvent(Me, New _IOPOSCATEvents_ContinueEventEvent())
                                        End If
                                        If stepOption <> "next" OrElse begun Is Nothing OrElse begun <> account Then
                                            Return Failure("0101", "", "１回目の取引がありません。")
                                        End If
                                        ReadCard(sequenceNumber)
                                        Return Completion()
                                    End Function)
        End Function

        ''' <summary>
        ''' Pays with the ServiceName parameter's card; a prepaid card loses the Amount parameter.
        ''' </summary>
        Public Function SubtractValue(sequenceNumber As Integer, timeout As Integer) As Integer
            Dim service As String = CardService(Parameter("ServiceName"))
            Dim amount As String = Parameter("Amount")
            Return Request(timeout, Function()
                                        Dim value As Decimal
                                        If Not IsService(service) OrElse Not Decimal.TryParse(amount, value) OrElse value <= 0 Then
                                            Return Failure("0102", "", "サービスか金額が不正です。")
                                        End If
                                        ReadEMoney(sequenceNumber, service)
                                        If Balances.ContainsKey(service) Then
                                            If Balance < value Then Return Failure("0102", "", "残高が不足しています。")
                                            Balances(service) -= value
                                            _Balance = Balances(service)
                                        End If
                                        Return Completion()
                                    End Function)
        End Function

        Public Function ReadValue(sequenceNumber As Integer, timeout As Integer) As Integer
            Return Inquiry(sequenceNumber, timeout)
        End Function

        Public Function GetLastAlarmSuccessReceipt(sequenceNumber As Integer, timeout As Integer) As Integer
            Return Inquiry(sequenceNumber, timeout)
        End Function

        Public Function CardHistory(sequenceNumber As Integer, timeout As Integer) As Integer
            Return Inquiry(sequenceNumber, timeout)
        End Function

        Public Function PrintRetry(sequenceNumber As Integer) As Integer
            Return Request(TerminalWait, Function()
                                             _SequenceNumber = sequenceNumber
                                             Return Completion()
                                         End Function)
        End Function

        ''' <summary>
        ''' Ends the waiting request at once in ErrorEvent with the cancel code.
        ''' </summary>
        Public Function ClearOutput() As Integer
            SyncLock sync
                If NotClaimed() <> OPOS_SUCCESS Then Return ResultCode
                If pending IsNot Nothing Then pending.Cancel()
                Return Finish(OPOS_SUCCESS)
            End SyncLock
        End Function

        ' Answers with the ServiceName parameter's card and its balance.
        Private Function Inquiry(sequenceNumber As Integer, timeout As Integer) As Integer
            Dim service As String = CardService(Parameter("ServiceName"))
            Return Request(timeout, Function()
                                        If Not IsService(service) Then Return Failure("0102", "", "サービスが不正です。")
                                        ReadEMoney(sequenceNumber, service)
                                        Return Completion()
                                    End Function)
        End Function

        ''' <summary>
        ''' Accepts a request when the device is claimed and none waits. Its outcome, computed after
        ''' TerminalWait, is raised as one event from another thread; a timeout shorter than that
        ''' wait leaves the outcome unconfirmed (detail ...803) though it took place.
        ''' </summary>
        Private Function Request(timeout As Integer, outcome As Func(Of Action)) As Integer
            SyncLock sync
                If NotClaimed() <> OPOS_SUCCESS Then Return ResultCode
                If pending IsNot Nothing Then Return Finish(OPOS_E_BUSY, "0101")
                Dim waiting As New CancellationTokenSource()
                pending = waiting
                _CurrentService = ""
                _SequenceNumber = 0
                _SlipNumber = ""
                _CardCompanyID = ""
                _AccountNumber = ""
                _Balance = 0
                results.Clear()
                Dim customer As New Thread(Sub() Answer(waiting, timeout, outcome))
                customer.IsBackground = True
                customer.Start()
                Return Finish(OPOS_SUCCESS)
            End SyncLock
        End Function

        ''' <summary>
        ''' An ActiveX control fires its events on the thread that created it. Here Answer runs on
        ''' the background thread, so OutputCompleteEvent, ErrorEvent and ContinueEvent reach the
        ''' forms' handlers off their UI thread.
        ''' </summary>
        Private Sub Answer(waiting As CancellationTokenSource, timeout As Integer, outcome As Func(Of Action))
            Dim cleared As Boolean = waiting.Token.WaitHandle.WaitOne(TerminalWait)
            Dim raise As Action
            SyncLock sync
                ' Released or closed meanwhile.
                If pending IsNot waiting Then Return
                pending = Nothing
                If cleared Then
                    raise = Failure("0110", "", "キャンセルされました。")
                Else
                    raise = outcome()
                    If timeout < TerminalWait Then raise = Failure("0129", "TF00-803", "処理結果を確認できませんでした。")
                End If
            End SyncLock
            ' Raised outside the lock: the forms' handlers call back into the control.
            raise()
        End Sub

        Private Function NotClaimed() As Integer
            If state = DeviceState.Closed Then Return Finish(OPOS_E_CLOSED, "0101")
            If state = DeviceState.Opened Then Return Finish(OPOS_E_NOTCLAIMED, "0101")
            Return OPOS_SUCCESS
        End Function

        Private Function Finish(code As Integer, Optional response As String = "0000", Optional detail As String = "", Optional text As String = "") As Integer
            _ResultCode = code
            _ResponseCode = response
            _Errorcodedetail = detail
            _Message = text
            Return code
        End Function

        Private Function Completion() As Action
            Finish(OPOS_SUCCESS)
            Return Sub() RaiseEvent OutputCompleteEvent(Me, New _IOPOSCATEvents_OutputCompleteEventEvent())
        End Function

        Private Function Failure(response As String, detail As String, text As String) As Action
            Finish(OPOS_E_EXTENDED, response, detail, text)
            Return Sub() RaiseEvent ErrorEvent(Me, New _IOPOSCATEvents_ErrorEventEvent())
        End Function

        Private Function Parameter(name As String) As String
            SyncLock sync
                Dim value As String = ""
                parameters.TryGetValue(name, value)
                Return value
            End SyncLock
        End Function

        ' The credit test card of PaymentMedia (4 UnionPay, else credit).
        Private Sub ReadCard(sequenceNumber As Integer)
            Dim card = If(PaymentMedia = 4, UnionPayCard, CreditCard)
            slipCount += 1
            _SequenceNumber = sequenceNumber
            _SlipNumber = slipCount.ToString("00000")
            _CurrentService = card.Service
            _CardCompanyID = card.CompanyID
            _AccountNumber = card.Account
            results("brand") = card.Brand
        End Sub

        Private Sub ReadEMoney(sequenceNumber As Integer, service As String)
            _SequenceNumber = sequenceNumber
            _CurrentService = service
            _Balance = If(Balances.ContainsKey(service), Balances(service), 0D)
        End Sub

        Private Shared Function CardService(serviceName As String) As String
            Return If(serviceName = "ElectronicMoney", ElectronicMoneyCard, serviceName)
        End Function

        Private Shared Function IsService(service As String) As Boolean
            Return Balances.ContainsKey(service) OrElse Array.IndexOf(PostpaidServices, service) >= 0
        End Function
    End Class

End Namespace
