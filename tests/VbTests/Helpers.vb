Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>The unit stand-in (stubs/unit), started for a test on a free loopback port.</summary>
Public NotInheritable Class UnitProcess
    Implements IDisposable

    Public ReadOnly Port As Integer
    Private ReadOnly Unit As Process

    Public Sub New(Optional RemoteOff As Boolean = False, Optional OnPort As Integer = 0, Optional Segment As Integer = 0)
        Port = If(OnPort = 0, FreePort(), OnPort)
        Dim Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Unit.exe")
        Dim Info As New ProcessStartInfo("mono", """" & Exe & """ --port " & Port & If(RemoteOff, " --remote-off", "") & If(Segment > 0, " --segment " & Segment, ""))
        Info.UseShellExecute = False
        Info.RedirectStandardOutput = True
        Unit = Process.Start(Info)
        ' "unit listening on ..." once it listens
        Unit.StandardOutput.ReadLine()
    End Sub

    Public Shared Function FreePort() As Integer
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        FreePort = CType(Listener.LocalEndpoint, IPEndPoint).Port
        Listener.Stop()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Unit.HasExited Then Unit.Kill()
        Unit.WaitForExit()
    End Sub
End Class

Public Module Ui
    ''' <summary>A control of a form, as the designer declared it.</summary>
    Public Function GetControl(Of T)(Form As Object, Name As String) As T
        Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim Prop As PropertyInfo = Form.GetType().GetProperty(Name, Flags)
        If Prop IsNot Nothing Then Return CType(Prop.GetValue(Form), T)
        Return CType(Form.GetType().GetField(Name, Flags).GetValue(Form), T)
    End Function

    ''' <summary>
    ''' Runs Action while a timer answers the modal windows that it opens: a message box gets Reply
    ''' and its caption and text are kept, any other modal form gets the next of Steps. Returns
    ''' what the message boxes said.
    ''' </summary>
    Public Function Answer(Action As Action, Reply As DialogResult, ParamArray Steps As Action(Of Form)()) As List(Of String)
        Dim Said As New List(Of String)
        Dim NextStep As Integer = 0
        Dim Timer As New Timer With {.Interval = 100}
        AddHandler Timer.Tick,
            Sub()
                Dim Top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(F) F.Visible And F.Modal)
                If Top Is Nothing Then Return
                If Top.GetType().Name = "MessageBoxForm" Then
                    Said.Add(Top.Text & ": " & CStr(Top.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Top)))
                    Top.DialogResult = Reply
                ElseIf NextStep < Steps.Length Then
                    ' Posted, so that a message box that the step opens is answered by later ticks.
                    Dim DoStep As Action(Of Form) = Steps(NextStep)
                    NextStep += 1
                    Top.BeginInvoke(Sub() DoStep(Top))
                End If
            End Sub
        Timer.Start()
        Action()
        Timer.Stop()
        Return Said
    End Function

    ''' <summary>Runs Action and returns what the one message box that it shows said, or Nothing.</summary>
    Public Function CloseMessageBox(Action As Action, Optional Reply As DialogResult = DialogResult.OK) As String
        Return Answer(Action, Reply).SingleOrDefault()
    End Function

    ''' <summary>Lets the program's timers and events run until Done, for ten seconds at most.</summary>
    Public Sub WaitFor(Done As Func(Of Boolean))
        Dim Limit As Date = Date.Now.AddSeconds(10)
        While Not Done() And Date.Now < Limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub
End Module
