' Stand-in for the QR payment application (a payment service's client), which poscad's menu
' starts as qr_payment.exe with "amount,limit,receipt,register". It prints the handover it
' received and exits 0.
Module Program
    Sub Main(args As String())
        Console.WriteLine(String.Join(" ", args))
    End Sub
End Module
