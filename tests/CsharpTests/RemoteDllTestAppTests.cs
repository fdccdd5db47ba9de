/*
 * Drives the 001 program's Form1 against a unit process started for each test. Run fills in the IP
 * and port fields, clicks one Run button, and collects the message box text and the log box. The
 * bitmap checks fetch each LCD from the unit directly through Form1.PhSendMsg and compare it byte
 * for byte with the file that the run wrote. The constructor deletes both bitmaps first, so a file
 * left by an earlier test cannot satisfy a later check.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using CsharpRemoteDllTestApp;
using Xunit;

namespace CsharpTests {
    /// <summary>001: both Run buttons against the unit stand-in, through the remote library stand-in.</summary>
    public class RemoteDllTestAppTests {
        public RemoteDllTestAppTests() {
            // The library path and the bitmaps are relative to the current directory, as when the
            // program is run from its output folder.
            Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory);
            File.Delete("HDMI.bmp");
            File.Delete("SX_LCD.bmp");
        }

        /// <summary>
        /// Ui.CloseMessageBox gives null when the click shows no message box, so Assert.Null on the
        /// result means the run finished without one. The log is read before the form is disposed.
        /// </summary>
        static string Run(string button, int port, out string log) {
            using (var form = new Form1()) {
                form.Show();
                Ui.Get<TextBox>(form, "IpBox").Text = "127.0.0.1";
                Ui.Get<NumericUpDown>(form, "Port").Value = port;
                string message = Ui.CloseMessageBox(() => Ui.Get<Button>(form, button).PerformClick());
                log = Ui.Get<RichTextBox>(form, "richTextBox1").Text;
                return message;
            }
        }

        /// <summary>HDMI.bmp and SX_LCD.bmp hold the unit's RX LCD (PH_RX_LCD, 2) and SX LCD (PH_SX_LCD, 1).</summary>
        static void AssertTwoLcdBitmaps(int port) {
            Assert.Equal(UnitLcd(port, 2), File.ReadAllBytes("HDMI.bmp"));
            Assert.Equal(UnitLcd(port, 1), File.ReadAllBytes("SX_LCD.bmp"));
            // Loading the file as a Bitmap checks that it is a readable image and not only equal
            // bytes.
            using (var sx = new Bitmap("SX_LCD.bmp")) {
                Assert.Equal(320, sx.Width);
            }
        }

        /// <summary>
        /// Message type 56 is 0x38, the unit's GetLcd, and which picks the LCD. The buffer is far
        /// larger than a 320 by 240 bitmap. Only the first count bytes, as the call reports them,
        /// are compared.
        /// </summary>
        static byte[] UnitLcd(int port, int which) {
            var bitmap = new byte[10000000];
            int count = 0;
            Assert.Equal(1, Form1.PhSendMsg(new StringBuilder("127.0.0.1"), (uint)port, 56, 0, 0, which, new StringBuilder(""), bitmap, ref count, (uint)bitmap.Length));
            return bitmap.Take(count).ToArray();
        }

        [Fact]
        public void RunOldDllLogsTheUnitsValuesAndWritesBothLcds() {
            using (var unit = new UnitProcess()) {
                string log;
                Assert.Null(Run("RunBtn", unit.Port, out log));
                Assert.Contains("Get All Pixels\n1\n", log);
                Assert.Contains("RX Slot 1 Info Text\n720p59.94 SMPTE 296M\n", log);
                Assert.Contains("SX Input 1 std=\n1080i50 SMPTE 274M\n", log);
                Assert.Contains("item number 5\n75% Bars\n", log);
                Assert.Contains("COM_GEN1_PATTERN_SEL\n8\n", log);
                Assert.Contains("item number 5\n5\n", log);
                Assert.Contains("Done:- Got SX lcd", log);
                AssertTwoLcdBitmaps(unit.Port);
            }
        }

        [Fact]
        public void RunNewDllLogsTheUnitsValuesLogStringsAndFrameRates() {
            using (var unit = new UnitProcess()) {
                string log;
                Assert.Null(Run("RunNewBtn", unit.Port, out log));
                Assert.Contains("Get Picture Line Number\n1080\n", log);
                Assert.Contains("RX Input 1 std=\n720p59.94 SMPTE 296M\n", log);
                Assert.Contains("Start Printing Log Strings\nI 03:02:43 05-08-2015 SDI2 Input standard changed\n", log);
                Assert.Contains("Print RX Generator Frame Rate Array\n25\n30\n50\n60\nDone", log);
                AssertTwoLcdBitmaps(unit.Port);
            }
        }

        [Fact]
        public void BothRunsSayCheckIpPortWhenNothingListens() {
            string log;
            // No unit is started here. The port was free when FreePort released it, so both
            // buttons must fail to connect, give the same message, and write no HDMI.bmp.
            int port = UnitProcess.FreePort();
            Assert.Equal("Error: Check ip, port", Run("RunBtn", port, out log));
            Assert.Equal("Error: Check ip, port", Run("RunNewBtn", port, out log));
            Assert.False(File.Exists("HDMI.bmp"));
        }

        [Fact]
        public void RunNewDllSaysRemoteDisabledWhenTheUnitsRemoteIsOff() {
            using (var unit = new UnitProcess(remoteOff: true)) {
                string log;
                Assert.Equal("Error: Remote Disabled", Run("RunNewBtn", unit.Port, out log));
                // Remote off makes the unit refuse every message, so the run must stop at the
                // first error before it logs any return status.
                Assert.DoesNotContain("Return status", log);
            }
        }
    }
}
