' Progress bar that paints text over itself after the base control handles each WM_PAINT message
' (value 15). With pgType 0 it shows how far Value lies between Minimum and Maximum as a rounded
' percentage in the control's font. With any other pgType it shows pgText in 12-point Arial. Both
' are centered on one line in the control text color.
Option Strict On
Public Class ucProg
    Inherits System.Windows.Forms.ProgressBar
    '2019-307

    Private WM_PAINT As Integer = 15
    ''' <summary>
    ''' With the default of 1, pgText is drawn until a caller sets pgType to 0.
    ''' </summary>
    Private _pgType As Integer = 1       '「0」＝バーの中央に100%を表示　「1」＝バーの中央に枠外の文字を表示
    Private _pgText As String = ""

    '描画バーの表示形式
    Public Property pgType() As Integer
        Get
            Return _pgType
        End Get
        Set(ByVal Value As Integer)
            _pgType = Value
        End Set
    End Property

    '描画バーの中央に表示する文字列
    Public Property pgText() As String
        Get
            Return _pgText
        End Get
        Set(ByVal Value As String)
            _pgText = Value
        End Set
    End Property

    '不要なwParamちらつきにより追加 2019-307
    <System.Security.Permissions.SecurityPermission( _
        System.Security.Permissions.SecurityAction.Demand, _
        Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Dim stringPercent As String
        Dim percent As Double
        Dim textFormat As System.Windows.Forms.TextFormatFlags
        Dim g As Drawing.Graphics
        Dim textFont As Drawing.Font
        Dim text As String

        ' The base paint runs first so the text lands on top of the drawn bar.
        MyBase.WndProc(m)

        If m.Msg = WM_PAINT Then

            '「0」＝バーの中央に100%を表示　「1」＝バーの中央に枠外の文字を表示
            If _pgType = 0 Then

                '描画バーの進捗率を求める
                percent = If(Me.Maximum > Me.Minimum, (Me.Value - Me.Minimum) / (Me.Maximum - Me.Minimum), 0)

                ' Example: Minimum 0, Maximum 200 and Value 50 give 0.25, shown as "25%". An empty
                ' range, Maximum equal to Minimum, shows "0%".
                stringPercent = String.Format("{0}%", CInt(percent * 100))

                textFormat = System.Windows.Forms.TextFormatFlags.HorizontalCenter Or _
                             System.Windows.Forms.TextFormatFlags.VerticalCenter Or _
                             System.Windows.Forms.TextFormatFlags.SingleLine

                ' Draws straight onto the window through a new Graphics object, which is disposed
                ' right after so no handle is kept between paints.
                g = Me.CreateGraphics()
                TextRenderer.DrawText( _
                    g, stringPercent, Me.Font, Me.ClientRectangle, _
                    System.Drawing.SystemColors.ControlText, textFormat)
                g.Dispose()

            Else

                ' A new font is made on every paint and disposed at the end of this branch.
                textFont = New Drawing.Font("Arial", 12, Drawing.FontStyle.Regular)
                ' An empty pgText draws nothing, leaving just the bar.
                text = pgText

                textFormat = System.Windows.Forms.TextFormatFlags.HorizontalCenter Or _
                             System.Windows.Forms.TextFormatFlags.VerticalCenter Or _
                             System.Windows.Forms.TextFormatFlags.SingleLine

                g = Me.CreateGraphics()
                TextRenderer.DrawText( _
                    g, text, textFont, Me.ClientRectangle, _
                    System.Drawing.SystemColors.ControlText, textFormat)
                g.Dispose()
                textFont.Dispose()

            End If

        End If

    End Sub

End Class
