Imports System.Diagnostics
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>The unit stand-in (stubs/unit), started for a test on a free loopback port.</summary>
Public NotInheritable Class UnitProcess
    Implements IDisposable

    Public ReadOnly Port As Integer
    Private ReadOnly Unit As Process

    Public Sub New(Optional RemoteOff As Boolean = False, Optional OnPort As Integer = 0)
        Port = If(OnPort = 0, FreePort(), OnPort)
        Dim Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Unit.exe")
        Dim Info As New ProcessStartInfo("mono", """" & Exe & """ --port " & Port & If(RemoteOff, " --remote-off", ""))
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
    ''' Runs Action, closing the first modal message box it shows from a timer; returns that box's
    ''' caption and text, or Nothing when none was shown.
    ''' </summary>
    Public Function CloseMessageBox(Action As Action, Optional Answer As DialogResult = DialogResult.OK) As String
        Dim Seen As String = Nothing
        Dim Timer As New Timer With {.Interval = 100}
        AddHandler Timer.Tick,
            Sub()
                Dim Box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(F) F.GetType().Name = "MessageBoxForm")
                If Box Is Nothing Then Return
                Timer.Stop()
                Seen = Box.Text & ": " & CStr(Box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Box))
                Box.DialogResult = Answer
            End Sub
        Timer.Start()
        Action()
        Timer.Stop()
        Return Seen
    End Function
End Module
