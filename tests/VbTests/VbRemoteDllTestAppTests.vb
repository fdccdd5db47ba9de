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

    Private Shared Sub AssertTwoLcdBitmaps()
        Using Hdmi As New Bitmap("HDMI.bmp"), Sx As New Bitmap("SX_LCD.bmp")
            Assert.Equal(320, Hdmi.Width)
            Assert.Equal(320, Sx.Width)
            Assert.NotEqual(Hdmi.GetPixel(1, 1), Sx.GetPixel(1, 1))
        End Using
    End Sub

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
            AssertTwoLcdBitmaps()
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
            AssertTwoLcdBitmaps()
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
