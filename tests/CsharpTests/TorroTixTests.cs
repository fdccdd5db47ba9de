/*
 * Tests the 002 logger end to end. LoggerWithEvents shows a LoggerForm, clicks Get Events and lets
 * Ui.Answer fill in the connect dialog that opens, and the tests then read the private controls
 * through reflection. Other tests start the unit with split replies or with remote off, and check
 * that a host tried in a failed connect returns at a later start. They also sort by raising
 * ListView's protected OnColumnClick, read the header's sort arrows with Win32 messages, and run
 * the parser on its sample report.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using TorroTix;
using Xunit;

namespace CsharpTests {
    /// <summary>002: the logger, its connect dialog and the events report parser.</summary>
    public class TorroTixTests {
        static EventsHostFrm HostFrm(LoggerForm logger) {
            return Ui.Get<EventsHostFrm>(logger, "HostFrm");
        }

        /// <summary>
        /// The returned step is posted to the open dialog by Ui.Answer. The ConnectBtn click
        /// therefore runs inside the modal loop, and any message box it opens is closed by later
        /// timer ticks.
        /// </summary>
        static Action<Form> ConnectTo(string host, int port) {
            return dialog => {
                ((EventsHostFrm)dialog).SetHost(host);
                Ui.Get<NumericUpDown>(dialog, "RemotePortNum").Value = port;
                Ui.Get<Button>(dialog, "ConnectBtn").PerformClick();
            };
        }

        static LoggerForm LoggerWithEvents(UnitProcess unit) {
            var logger = new LoggerForm();
            logger.Show();
            // A fetch that works must show no message box at all.
            Assert.Empty(Ui.Answer(() => Ui.Get<Button>(logger, "GetEventsBtn").PerformClick(), ConnectTo("127.0.0.1", unit.Port)));
            return logger;
        }

        static string[] Column(ListView list, int column) {
            return list.Items.Cast<ListViewItem>().Select(item => item.SubItems[column].Text).ToArray();
        }

        [Fact]
        public void GetEventsListsTheUnitsEvents() {
            using (var unit = new UnitProcess())
            using (LoggerForm logger = LoggerWithEvents(unit)) {
                ListView list = Ui.Get<ListView>(logger, "EventList");
                Assert.Equal(new[] { "154", "155", "156" }, Column(list, 0));
                // The report that the unit sends has no time zone, so the TZ column shows empty.
                Assert.Equal(new[] { "154", "Information", "03:02:43 05-08-2015", "", "SDI2", "Input standard changed" },
                             list.Items[0].SubItems.Cast<ListViewItem.ListViewSubItem>().Select(sub => sub.Text));
                // GetEventsBtn_Click closes the connection after listing and sets Enabled back,
                // which hiding the dialog can leave false under Mono.
                Assert.False(HostFrm(logger).IsConnected);
                Assert.True(logger.Enabled);
            }
        }

        [Fact]
        public void EventsWhoseRepliesArriveInPiecesAreListedWhole() {
            // Each reply arrives 7 bytes at a time with pauses between pieces, so even the 20-byte
            // header needs three reads. The list must still be complete, down to the last event's
            // text.
            using (var unit = new UnitProcess(segment: 7))
            using (LoggerForm logger = LoggerWithEvents(unit)) {
                ListView list = Ui.Get<ListView>(logger, "EventList");
                Assert.Equal(new[] { "154", "155", "156" }, Column(list, 0));
                Assert.Equal("Loss of input", list.Items[2].SubItems[5].Text);
            }
        }

        [Fact]
        public void ConnectFailureSaysSoCancelClosesAndTheHostComesBackAtTheNextStart() {
            var random = new Random();
            // A random host makes the saved value differ from run to run, so the final check
            // cannot pass on a value left in the config file by an earlier run.
            string host = "127.0." + random.Next(1, 255) + "." + random.Next(1, 255);
            using (var logger = new LoggerForm()) {
                logger.Show();
                // The first step fails to connect, and its message box is closed by the timer. The
                // second step then cancels the dialog, which is still open.
                var said = Ui.Answer(() => Ui.Get<Button>(logger, "GetEventsBtn").PerformClick(),
                                     ConnectTo(host, UnitProcess.FreePort()),
                                     dialog => Ui.Get<Button>(dialog, "CancelGetBtn").PerformClick());
                Assert.Equal(new[] { "Network Error: Failed to connect-check remote is enabled on unit" }, said);
                Assert.False(HostFrm(logger).IsConnected);
                Assert.Empty(Ui.Get<ListView>(logger, "EventList").Items);
            }
            Assert.Equal(host, HostAtNextStart());
        }

        /// <summary>The host that a new LoggerForm shows, in a new app domain as in a new start.</summary>
        static string HostAtNextStart() {
            // ConfigurationManager keeps appSettings per app domain, so only a new domain with the
            // same setup reads the saved file again. The domain is unloaded even if the callback
            // throws.
            AppDomain next = AppDomain.CreateDomain("next start", null, AppDomain.CurrentDomain.SetupInformation);
            try {
                next.DoCallBack(ShowHost);
                return (string)next.GetData("host");
            } finally {
                AppDomain.Unload(next);
            }
        }

        /// <summary>
        /// Runs inside the new domain. A cross-domain callback returns nothing, so the host goes
        /// back through SetData.
        /// </summary>
        static void ShowHost() {
            using (var logger = new LoggerForm()) {
                AppDomain.CurrentDomain.SetData("host", HostFrm(logger).GetHost());
            }
        }

        [Fact]
        public void ColumnClicksSortBothWaysAndMarkOnlyThatHeader() {
            using (var unit = new UnitProcess())
            using (LoggerForm logger = LoggerWithEvents(unit)) {
                ListView list = Ui.Get<ListView>(logger, "EventList");
                // OnColumnClick is protected, so calling it by reflection raises ColumnClick as a
                // header click would.
                MethodInfo click = typeof(ListView).GetMethod("OnColumnClick", BindingFlags.Instance | BindingFlags.NonPublic);
                // Asks the list for its header control, then reads that column's format bits,
                // which carry the header's sort arrow.
                Func<int, ListViewExtensions.HDITEM.Format> sortBits = column => {
                    IntPtr header = ListViewExtensions.SendMessage(list.Handle, ListViewExtensions.LVM_GETHEADER, IntPtr.Zero, IntPtr.Zero);
                    var item = new ListViewExtensions.HDITEM { mask = ListViewExtensions.HDITEM.Mask.Format };
                    ListViewExtensions.SendMessage(header, ListViewExtensions.HDM_GETITEM, new IntPtr(column), ref item);
                    return item.fmt;
                };

                // Sorting is an ordinal-free string compare of the Source texts, so ascending puts
                // SDI1 ahead of both SDI2 rows.
                click.Invoke(list, new object[] { new ColumnClickEventArgs(4) });
                Assert.Equal(new[] { "SDI1", "SDI2", "SDI2" }, Column(list, 4));
                Assert.Equal(ListViewExtensions.HDITEM.Format.SortUp, sortBits(4));

                // The first click on column 0 sorts ascending because a different column was
                // sorted. The second click on the same column flips it to descending, giving 156,
                // 155, 154.
                click.Invoke(list, new object[] { new ColumnClickEventArgs(0) });
                click.Invoke(list, new object[] { new ColumnClickEventArgs(0) });
                Assert.Equal(new[] { "156", "155", "154" }, Column(list, 0));
                Assert.Equal(ListViewExtensions.HDITEM.Format.SortDown, sortBits(0));
                // Column 4's header must have lost its arrow, so only one header is marked at a
                // time.
                Assert.Equal(0, (int)sortBits(4));
            }
        }

        [Fact]
        public void TheParserReadsTheSampleReport() {
            var printed = new StringWriter();
            TextWriter console = Console.Out;
            // Test prints its results to the console. Console.Out is restored in finally so that
            // later tests still print normally.
            Console.SetOut(printed);
            try {
                new EventXMLParser().Test();
            } finally {
                Console.SetOut(console);
            }
            Assert.Contains("ZallenorEvent: Test example4", printed.ToString());
            Assert.Contains("ZallenorEvent: Test example2", printed.ToString());

            EventXMLParser.Event[] events;
            new EventXMLParser().EventDeserialiser(XMLTestData.XML, out events);
            Assert.Equal(new[] { "154", "174" }, events.Select(ev => ev.SerialNo));
            Assert.Equal("SDI3", events[1].EvSource);
            // The first sample event has no time zone element, so Tzone stays null rather than
            // empty.
            Assert.Null(events[0].Tzone);
        }

        [Fact]
        public void SendMsgToAUnitWithRemoteOffSaysSoAndReturnsFalseWithMinusFive() {
            using (var unit = new UnitProcess(remoteOff: true))
            using (var logger = new LoggerForm())
            using (EventsHostFrm host = HostFrm(logger)) {
                host.Show();
                ConnectTo("127.0.0.1", unit.Port)(host);
                Assert.True(host.IsConnected);
                int value = 0;
                // Starts as true, so Assert.False below proves that SendMsg itself returned false.
                bool sent = true;
                Assert.Equal("Error: Remote Is Disabled on Unit. Please enable it and try again!",
                             Ui.CloseMessageBox(() => sent = host.SendMsg(LoggerForm.MsgGetItemCount, LoggerForm.ComAnlysLogView, 0, 0, ref value)));
                Assert.False(sent);
                // -5 is the disabled error that the unit sends. SendMsg leaves that value in
                // RetValue after showing its message.
                Assert.Equal(-5, value);
            }
        }
    }
}
