using System;
using System.Collections;
using System.Configuration;
using System.Windows.Forms;

namespace TorroTix {
    /// <summary>
    /// The logger's main window: gets the unit's events through EventsHostFrm, parses the events
    /// report with EventXMLParser and lists them, sortable by any column.
    /// </summary>
    public partial class LoggerForm : Form {
        // PhSxRemoteApi.ePhCommandType MSG_GET_ITEM_COUNT and MSG_GET_TEXT.
        public const uint MsgGetItemCount = 0x17;
        public const uint MsgGetText = 0x14;
        // PhSxApi.COM_ANLYS_LOG_VIEW, the unit's event log.
        public const uint ComAnlysLogView = 400;
        const string HostSetting = "Host";

        EventsHostFrm HostFrm;
        int SortColumn = -1;
        SortOrder Order = SortOrder.None;

        public LoggerForm() {
            InitializeComponent();
            HostFrm = new EventsHostFrm(this);
            HostFrm.SetHost(ConfigurationManager.AppSettings[HostSetting] ?? "");
        }

        /// <summary>
        /// Saves the host in the program's appSettings, so the next start shows it again.
        /// </summary>
        public void CommitAppSetting(string Host) {
            // The file that ConfigurationManager.AppSettings reads: TorroTix.exe.config.
            var Map = new ExeConfigurationFileMap { ExeConfigFilename = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile };
            Configuration Config = ConfigurationManager.OpenMappedExeConfiguration(Map, ConfigurationUserLevel.None);
            Config.AppSettings.Settings.Remove(HostSetting);
            Config.AppSettings.Settings.Add(HostSetting, Host);
            Config.Save(ConfigurationSaveMode.Modified);
        }

        private void GetEventsBtn_Click(object sender, EventArgs e) {
            HostFrm.ShowDialog(this);
            // The dialog ends by hiding itself, which under Mono leaves this form disabled.
            Enabled = true;
            if (!HostFrm.IsConnected) {
                return;
            }
            int RetValue = 0;
            // False, as with remote off, after SendMsg's own message.
            if (HostFrm.SendMsg(MsgGetItemCount, ComAnlysLogView, 0, 0, ref RetValue)
                && HostFrm.GetTxtMsg(MsgGetText, ComAnlysLogView, 0, 0, ref RetValue, 0, 0)) {
                EventXMLParser.Event[] Events;
                new EventXMLParser().EventDeserialiser(HostFrm.TxtMsg, out Events);
                EventList.Items.Clear();
                foreach (EventXMLParser.Event Ev in Events) {
                    EventList.Items.Add(new ListViewItem(new[] { Ev.SerialNo, Ev.EvType, Ev.EvDateTime, Ev.Tzone, Ev.EvSource, Ev.EvText }));
                }
            }
            HostFrm.CloseConnection();
        }

        private void EventList_ColumnClick(object sender, ColumnClickEventArgs e) {
            // A click on the sorted column flips its order; any other column sorts ascending.
            Order = e.Column == SortColumn && Order == SortOrder.Ascending ? SortOrder.Descending : SortOrder.Ascending;
            SortColumn = e.Column;
            EventList.ListViewItemSorter = new ColumnSorter(SortColumn, Order);
            EventList.SetSortIcon(SortColumn, Order);
        }

        class ColumnSorter : IComparer {
            readonly int Column;
            readonly SortOrder Order;

            public ColumnSorter(int Column, SortOrder Order) {
                this.Column = Column;
                this.Order = Order;
            }

            public int Compare(object x, object y) {
                int Result = string.Compare(((ListViewItem)x).SubItems[Column].Text, ((ListViewItem)y).SubItems[Column].Text);
                return Order == SortOrder.Descending ? -Result : Result;
            }
        }
    }
}
