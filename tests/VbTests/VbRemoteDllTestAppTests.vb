Imports System.IO
Imports VbRemoteDllTestApp

''' <summary>004: both Run buttons against the unit stand-in, through the remote library stand-in.</summary>
Public Class VbRemoteDllTestAppTests
    Public Sub New()
        ' The library path and the bitmaps are relative to the current directory, as when the
        ' program is run from its output folder.
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        File.Delete("HDMI.bmp")
        File.Delete("SX_LCD.bmp")
    End Sub

    Private Shared Function Run(Button As String, Port As Integer, ByRef Log As String) As String
        Using Form As New Form1()
            Form.Show()
            GetControl(Of TextBox)(Form, "IpBox").Text = "127.0.0.1"
            GetControl(Of NumericUpDown)(Form, "Port").Value = Port
            Run = CloseMessageBox(Sub() GetControl(Of Button)(Form, Button).PerformClick())
            Log = GetControl(Of RichTextBox)(Form, "richTextBox1").Text.Replace(vbCr, "")
        End Using
    End Function

    ''' <summary>HDMI.bmp and SX_LCD.bmp hold the unit's RX LCD (PH_RX_LCD, 2) and SX LCD (PH_SX_LCD, 1).</summary>
    Private Shared Sub AssertTwoLcdBitmaps(Port As Integer)
        Assert.Equal(UnitLcd(Port, 2), File.ReadAllBytes("HDMI.bmp"))
        Assert.Equal(UnitLcd(Port, 1), File.ReadAllBytes("SX_LCD.bmp"))
        Using Sx As New Bitmap("SX_LCD.bmp")
            Assert.Equal(320, Sx.Width)
        End Using
    End Sub

    Private Shared Function UnitLcd(Port As Integer, Which As Integer) As Byte()
        Dim Bitmap(10000000) As Byte
        Dim Count As Integer
        Assert.Equal(1, Form1.PhSendMsg(New Text.StringBuilder("127.0.0.1"), CUInt(Port), 56, 0, 0, Which, New Text.StringBuilder(""), Bitmap, Count, CUInt(Bitmap.Length)))
        Return Bitmap.Take(Count).ToArray()
    End Function

    <Fact>
    Public Sub RunOldDllLogsTheUnitsValuesAndWritesBothLcds()
        Using Unit As New UnitProcess()
            Dim Log As String = Nothing
            Assert.Null(Run("RunBtn", Unit.Port, Log))
            Assert.Contains("Get Misc Status - all pixels" & vbLf & "1" & vbLf, Log)
            Assert.Contains("Get RX slot 1 info" & vbLf & "720p59.94 SMPTE 296M" & vbLf, Log)
            Assert.Contains("Get SX Input status" & vbLf & "1080i50 SMPTE 274M" & vbLf, Log)
            Assert.Contains("item number 5" & vbLf & "75% Bars" & vbLf, Log)
            Assert.Contains("COM_GEN1_PATTERN_SEL" & vbLf & "8" & vbLf, Log)
            Assert.Contains("Done:- Got the SX LCD", Log)
            AssertTwoLcdBitmaps(Unit.Port)
        End Using
    End Sub

    <Fact>
    Public Sub RunNewDllLogsTheUnitsValuesLogStringsAndFrameRates()
        Using Unit As New UnitProcess()
            Dim Log As String = Nothing
            Assert.Null(Run("RunNewBtn", Unit.Port, Log))
            Assert.Contains("Get Picture Line Number" & vbLf & "1080" & vbLf, Log)
            Assert.Contains("RX Input 1 std=" & vbLf & "720p59.94 SMPTE 296M" & vbLf, Log)
            Assert.Contains("Start printing Log Strings" & vbLf & "I 03:02:43 05-08-2015 SDI2 Input standard changed" & vbLf, Log)
            Assert.Contains("Printing Generator frame rate array" & vbLf & "25" & vbLf & "30" & vbLf & "50" & vbLf & "60" & vbLf, Log)
            AssertTwoLcdBitmaps(Unit.Port)
        End Using
    End Sub

    <Fact>
    Public Sub BothRunsSayCheckIpPortWhenNothingListens()
        Dim Log As String = Nothing
        Dim Port As Integer = UnitProcess.FreePort()
        Assert.Equal("Error: Check ip, port", Run("RunBtn", Port, Log))
        Assert.Equal("Error: Check ip, port", Run("RunNewBtn", Port, Log))
        Assert.False(File.Exists("HDMI.bmp"))
    End Sub

    <Fact>
    Public Sub RunNewDllSaysRemoteControlDisabledWhenTheUnitsRemoteIsOff()
        Using Unit As New UnitProcess(RemoteOff:=True)
            Dim Log As String = Nothing
            Assert.Equal("Error: Remote Control Disabled", Run("RunNewBtn", Unit.Port, Log))
            Assert.DoesNotContain("Return status", Log)
        End Using
    End Sub
End Class
