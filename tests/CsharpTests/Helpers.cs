using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Windows.Forms;

namespace CsharpTests {
    /// <summary>The unit stand-in (stubs/unit), started for a test on a free loopback port.</summary>
    public sealed class UnitProcess : IDisposable {
        public readonly int Port;
        readonly Process process;

        public UnitProcess(bool remoteOff = false) {
            Port = FreePort();
            string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Unit.exe");
            process = Process.Start(new ProcessStartInfo("mono", $"\"{exe}\" --port {Port}" + (remoteOff ? " --remote-off" : "")) {
                UseShellExecute = false, RedirectStandardOutput = true
            });
            process.StandardOutput.ReadLine();   // "unit listening on ..." once it listens
        }

        public static int FreePort() {
            var listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            listener.Stop();
            return port;
        }

        public void Dispose() {
            if (!process.HasExited) process.Kill();
            process.WaitForExit();
        }
    }

    static class Ui {
        /// <summary>A private member of a form, as the designer made it.</summary>
        public static T Get<T>(object form, string name) {
            return (T)form.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).GetValue(form);
        }

        /// <summary>
        /// Runs action, closing the first modal message box it shows from a timer; returns that box's
        /// caption and text, or null when none was shown.
        /// </summary>
        public static string CloseMessageBox(Action action) {
            string seen = null;
            var timer = new Timer { Interval = 100 };
            timer.Tick += (s, e) => {
                Form box = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.GetType().Name == "MessageBoxForm");
                if (box == null) return;
                timer.Stop();
                seen = box.Text + ": " + box.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(box);
                box.Close();
            };
            timer.Start();
            action();
            timer.Stop();
            return seen;
        }
    }
}
