Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Test helper: a cashier at poscad's screens, on the test's own thread. It starts poscad's way
''' (handover and INI), answers each message box (under Mono a form in Application.OpenForms),
''' keeping its text, and does what a test asks on a screen once it is shown, also inside the modal
''' loops that the forms start.
''' </summary>
Friend Class Cashier
    Implements IDisposable

    Public Shared ReadOnly Property Folder As String = poscad.My.MyProject.Application.Info.DirectoryPath
    Public Shared ReadOnly Property IniPath As String = IO.Path.Combine(Folder, "LocalSet.ini")
    Public Shared ReadOnly Property ResultPath As String = IO.Path.Combine(Folder, "pos_cad_dat", "pos_cad.dat")

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly shippedIni As String = IO.File.ReadAllText(IniPath)
    Private ReadOnly steps As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private stepError As Exception
    Private deadline As DateTime = DateTime.MaxValue
    Private WithEvents answering As New System.Windows.Forms.Timer With {.Interval = 100}

    ''' <summary>The register's handover; ini, when given, stands in LocalSet.ini ("" removes it).</summary>
    Sub New(Optional handover As String = "1500,30000,000123,02", Optional ini As String = Nothing)
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .SetValue(poscad.My.MyProject.Application, New ReadOnlyCollection(Of String)({handover}))
        If ini = "" AndAlso ini IsNot Nothing Then IO.File.Delete(IniPath)
        If ini <> "" Then IO.File.WriteAllText(IniPath, ini)
        If IO.File.Exists(ResultPath) Then IO.File.Delete(ResultPath)
        Kyoutu.KessaiSHU = 0
        answering.Start()
    End Sub

    ''' <summary>The shipped INI with one line changed, for example "TCP_PortNo=0".</summary>
    Shared Function IniWith(find As String, replacement As String) As String
        Return IO.File.ReadAllText(IniPath).Replace(find, replacement)
    End Function

    Shared Function Result() As String
        If Not IO.File.Exists(ResultPath) Then Return Nothing
        Return IO.File.ReadAllText(ResultPath, Text.Encoding.GetEncoding("shift_jis"))
    End Function

    ''' <summary>Shows the main form as the program starts it.</summary>
    Function StartMenu() As fm_Menu
        Dim menu = poscad.My.MyProject.Forms.fm_Menu
        menu.Show()
        WaitFor(Function() menu.Visible)
        Return menu
    End Function

    ''' <summary>
    ''' Clicks a button that opens a screen of type T as a dialog, and does act on it once shown.
    ''' Returns when the click returns; every screen is closed after the given seconds.
    ''' </summary>
    Sub Click(Of T As Form)(button As Button, act As Action(Of T), Optional seconds As Double = 20)
        OnShown(act)
        deadline = DateTime.Now.AddSeconds(seconds)
        button.PerformClick()
        deadline = DateTime.MaxValue
        If stepError IsNot Nothing Then Throw New Exception("A step on the screen failed", stepError)
    End Sub

    ''' <summary>Does act on the next screen of type T once it is shown.</summary>
    Sub OnShown(Of T As Form)(act As Action(Of T))
        steps.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) act(DirectCast(f, T))))
    End Sub

    Private Sub answering_Tick(sender As Object, e As EventArgs) Handles answering.Tick
        Dim boxes As Integer = 0
        For Each shown As Form In Application.OpenForms.Cast(Of Form).ToList()
            Dim text = shown.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Messages.Add(CStr(text.GetValue(shown)))
                shown.Close()
                boxes += 1
            End If
        Next
        ' A screen under a message box waits, as the cashier must, until the box is answered.
        If boxes > 0 Then Return
        For Each shown As Form In Application.OpenForms.Cast(Of Form).ToList()
            If DateTime.Now > deadline Then
                shown.Close()
            ElseIf shown.Visible Then
                Dim [step] = steps.FirstOrDefault(Function(s) s.Key Is shown.GetType())
                If [step].Key Is Nothing Then Continue For
                steps.Remove([step])
                ' Posted, not run in the tick: Mono does not tick a timer again while its handler runs.
                shown.BeginInvoke(New MethodInvoker(
                    Sub()
                        Try
                            [step].Value.Invoke(shown)
                        Catch ex As Exception
                            stepError = ex
                            deadline = DateTime.Now
                        End Try
                    End Sub))
            End If
        Next
    End Sub

    ''' <summary>Pumps the screens' events until the condition holds, at most this many seconds.</summary>
    Function WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 6) As Boolean
        Dim until = DateTime.Now.AddSeconds(seconds)
        Do Until condition() OrElse DateTime.Now > until
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    Sub Dispose() Implements IDisposable.Dispose
        For Each shown As Form In Application.OpenForms.Cast(Of Form).ToList()
            shown.Close()
        Next
        answering.Dispose()
        IO.File.WriteAllText(IniPath, shippedIni)
    End Sub
End Class
