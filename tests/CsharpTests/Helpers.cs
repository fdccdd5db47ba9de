using System;
using System.Collections.Generic;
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

        public UnitProcess(bool remoteOff = false, int segment = 0) {
            Port = FreePort();
            string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Unit.exe");
            process = Process.Start(new ProcessStartInfo("mono", $"\"{exe}\" --port {Port}" + (remoteOff ? " --remote-off" : "") + (segment > 0 ? $" --segment {segment}" : "")) {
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
        /// Runs action while a timer answers the modal windows that it opens: a message box is
        /// closed and its caption and text kept, any other modal form gets the next of steps.
        /// Returns what the message boxes said.
        /// </summary>
        public static List<string> Answer(Action action, params Action<Form>[] steps) {
            var said = new List<string>();
            int next = 0;
            var timer = new Timer { Interval = 100 };
            timer.Tick += (s, e) => {
                Form top = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Visible && f.Modal);
                if (top == null) return;
                if (top.GetType().Name == "MessageBoxForm") {
                    said.Add(top.Text + ": " + top.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(top));
                    top.Close();
                } else if (next < steps.Length) {
                    // Posted, so that a message box that the step opens is answered by later ticks.
                    Action<Form> step = steps[next++];
                    top.BeginInvoke(new Action(() => step(top)));
                }
            };
            timer.Start();
            action();
            timer.Stop();
            return said;
        }

        /// <summary>Runs action and returns what the one message box that it shows said, or null.</summary>
        public static string CloseMessageBox(Action action) {
            return Answer(action).SingleOrDefault();
        }
    }
}
