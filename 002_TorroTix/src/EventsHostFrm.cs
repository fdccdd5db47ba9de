/*
 * Connects over TCP to a unit at the host and port typed into this dialog, then trades fixed
 * 20-byte frames with it. A Connect click saves the host through the logger form, opens Client and
 * sets IsConnected. SendMsg and GetTxtMsg share that Client and refuse to send while IsConnected
 * is false. Each request starts with four marker bytes followed by little-endian fields, and each
 * reply must echo the marker. Closing or cancelling only hides the dialog, and showing it again
 * clears IsConnected, so Connect must be clicked again.
 */
using System;
using System.IO;
using System.Data;
using System.Text;
using System.Windows.Forms;
using System.Net.Sockets;

namespace TorroTix {
    public partial class EventsHostFrm : Form {
        /// <summary>
        /// Reply value that SendMsg treats as remote being off. The reply bytes FB FF FF FF add up
        /// to 251 + 65280 + 16711680 − 16777216 = −5.
        /// </summary>
        public const int RemoteDisabled = -5;
        public const uint MirobexSxSocketApiMagic = 0xA55ACB12;

        /// <summary>
        /// These four bytes, low byte first, are the bytes of the uint above; they open every
        /// request and must open every reply.
        /// </summary>
        public const byte MagicByte0 = 0x12;
        public const byte MagicByte1 = 0xcb;
        public const byte MagicByte2 = 0x5a;
        public const byte MagicByte3 = 0xa5;

        /// <summary>
        /// Gates SendMsg and GetTxtMsg. Only a successful Connect click sets it, and cancelling,
        /// re-showing or CloseConnection clears it.
        /// </summary>
        public bool IsConnected = false;
        /// <summary>
        /// Holds the text from the last GetTxtMsg that received any; it keeps the old value when a
        /// reply carries no text.
        /// </summary>
        public string TxtMsg = "";

        /// <summary>
        /// Receives the host on each Connect click through SaveHostIp.
        /// </summary>
        LoggerForm Lf;
        System.Net.Sockets.TcpClient Client;
        public EventsHostFrm(LoggerForm F) {
            Lf = F;
            InitializeComponent();
        }
        public void SetHost(string S) {
            HostBox.Text = S.Trim();
        }
        public string GetHost() {
            return HostBox.Text.Trim();
        }
        /// <summary>
        /// The socket stays open here; clearing the flag makes later sends return false at once.
        /// </summary>
        private void CancelGetBtn_Click(object sender, EventArgs e) {
            IsConnected = false;
            this.Hide();
        }
        /// <summary>
        /// Cancelling the close keeps this instance, with its Client and host text, for the next
        /// time it is shown.
        /// </summary>
        private void EventsHostFrm_FormClosing(object sender, FormClosingEventArgs e) {
            e.Cancel = true;
            this.Hide();
        }
        public void SaveHostIp() {
            // A blank host is not saved, so the last saved one is kept.
            if (HostBox.Text.Trim() != "") {
                Lf.CommitAppSetting(HostBox.Text.Trim());
            }
        }
        private void ConnectBtn_Click(object sender, EventArgs e) {
            // The host is saved before connecting, so it is kept even when the connection fails.
            SaveHostIp();
            try {
                Client = new System.Net.Sockets.TcpClient();
                int RemotePort = (int)RemotePortNum.Value;
                var result = Client.BeginConnect(HostBox.Text.Trim(), RemotePort, null, null);
                // Waits at most 5 seconds. Client.Connected, not the wait's result, decides
                // success.
                result.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(5));
                if (!Client.Connected) {
                    IsConnected = false;
                    // Failures from BeginConnect itself, such as an unknown host, land in the same
                    // catch.
                    throw new Exception("Failed to connect.");
                }
                else {
                    IsConnected = true;
                    this.Visible = false;
                }
            } catch {
                // The failed client's socket is released; the next click makes a new one.
                Client.Close();
                System.Console.WriteLine("Fail to connect");
                MessageBox.Show("Failed to connect-check remote is enabled on unit", "Network Error");
            }
        }
        /// <summary>
        /// Returns true only when a reply with the marker came back and its value is not
        /// RemoteDisabled. RetValue gets the value even on the disabled path.
        /// </summary>
        public bool SendMsg(uint CommandType, uint CommandId, uint ItemIndex, uint DataValue, ref int RetValue) {
            RetValue = 0;
            if (!IsConnected) {
                return false;
            }
            byte[] BytesToSend = new byte[20];
            BytesToSend[0] = MagicByte0;
            BytesToSend[1] = MagicByte1;
            BytesToSend[2] = MagicByte2;
            BytesToSend[3] = MagicByte3;

            // Only the low 16 bits of CommandType and CommandId are sent. For example, 0x0102 goes
            // out as 02 01.
            BytesToSend[4] = (byte)(CommandType & 0xFF);
            BytesToSend[5] = (byte)((CommandType >> 8) & 0xFF);
            BytesToSend[6] = (byte)(CommandId & 0xFF);
            BytesToSend[7] = (byte)((CommandId >> 8) & 0xFF);
            // Bytes 8–11 are zero here; GetTxtMsg puts StLen and Pad in the same slots.
            BytesToSend[8] = 0;
            BytesToSend[9] = 0;
            BytesToSend[10] = 0;
            BytesToSend[11] = 0;
            BytesToSend[12] = (byte)(ItemIndex & 0xFF);
            BytesToSend[13] = (byte)((ItemIndex >> 8) & 0xFF);
            BytesToSend[14] = (byte)((ItemIndex >> 16) & 0xFF);
            BytesToSend[15] = (byte)((ItemIndex >> 24) & 0xFF);
            BytesToSend[16] = (byte)(DataValue & 0xFF);
            BytesToSend[17] = (byte)((DataValue >> 8) & 0xFF);
            BytesToSend[18] = (byte)((DataValue >> 16) & 0xFF);
            BytesToSend[19] = (byte)((DataValue >> 24) & 0xFF);
            Stream ClientStream = Client.GetStream();
            ClientStream.Write(BytesToSend, 0, 20);
            byte[] InBuff = new byte[20];
            int NumBytesInMsg=0;
            try {
                // The reply may arrive in pieces; fewer than 20 bytes come only when the unit
                // closes the connection, and the unfilled bytes stay 0.
                NumBytesInMsg = ReadFully(ClientStream, InBuff, 20);
            } catch {
                System.Console.WriteLine("Bad Read");
                return false;
            }
            // Echoes the received bytes to the console.
            for (int i = 0; i < NumBytesInMsg; i++){
                System.Console.Write(" {0}",InBuff[i]);
            }
            if (InBuff[0] != MagicByte0 || InBuff[1] != MagicByte1 || InBuff[2] != MagicByte2 || InBuff[3] != MagicByte3) {
                System.Console.WriteLine("Bad Receive");
                return false;
            }
            // Builds a signed little-endian value; the top byte shifted by 24 gives negative
            // results, as traced at RemoteDisabled.
            int Val = InBuff[16] + (InBuff[17] << 8) + (InBuff[18] << 16) + (InBuff[19] << 24);
            RetValue = Val;
            if (Val == RemoteDisabled) {
                System.Console.WriteLine("Remote-off");
                MessageBox.Show("Remote Is Disabled on Unit. Please enable it and try again!", "Error");
                return false;
            }
            System.Console.WriteLine("Val={0}",Val);
            return true;
        }
        /// <summary>
        /// Sends the same frame layout as SendMsg, but the reply's value bytes are not read here.
        /// RetValue stays 0, and only the text length and text are used.
        /// </summary>
        public bool GetTxtMsg(uint CommandType, uint CommandId, uint ItemIndex, uint DataValue, ref int RetValue, uint StLen, uint Pad) {
            RetValue = 0;
            if (!IsConnected) {
                return false;
            }
            byte[] BytesToSend = new byte[20];
            BytesToSend[0] = MagicByte0;
            BytesToSend[1] = MagicByte1;
            BytesToSend[2] = MagicByte2;
            BytesToSend[3] = MagicByte3;
            BytesToSend[4] = (byte)(CommandType & 0xFF);
            BytesToSend[5] = (byte)((CommandType >> 8) & 0xFF);
            BytesToSend[6] = (byte)(CommandId & 0xFF);
            BytesToSend[7] = (byte)((CommandId >> 8) & 0xFF);
            BytesToSend[8] = (byte)(StLen & 0xFF);
            BytesToSend[9] = (byte)((StLen >> 8) & 0xFF);
            BytesToSend[10] = (byte)(Pad & 0xFF);
            BytesToSend[11] = (byte)((Pad >> 8) & 0xFF);
            BytesToSend[12] = (byte)(ItemIndex & 0xFF);
            BytesToSend[13] = (byte)((ItemIndex >> 8) & 0xFF);
            BytesToSend[14] = (byte)((ItemIndex >> 16) & 0xFF);
            BytesToSend[15] = (byte)((ItemIndex >> 24) & 0xFF);
            BytesToSend[16] = (byte)(DataValue & 0xFF);
            BytesToSend[17] = (byte)((DataValue >> 8) & 0xFF);
            BytesToSend[18] = (byte)((DataValue >> 16) & 0xFF);
            BytesToSend[19] = (byte)((DataValue >> 24) & 0xFF);
            Stream ClientStream = Client.GetStream();
            ClientStream.Write(BytesToSend, 0, 20);
            byte[] InBuff = new byte[20];
            try {
                ReadFully(ClientStream, InBuff, 20);
            } catch {
                System.Console.WriteLine("Bad Read");
                return false;
            }
            if (InBuff[0] != MagicByte0 || InBuff[1] != MagicByte1 || InBuff[2] != MagicByte2 || InBuff[3] != MagicByte3) {
                System.Console.WriteLine("Bad Receive");
                return false;
            }
            // Text length comes from reply bytes 8–9 in little-endian order. For example, 2C 01
            // gives 44 + 256 = 300 bytes to read next.
            int TxtLen = (InBuff[8] & 0xFF) + ((InBuff[9] & 0xFF) << 8);
            if (TxtLen > 0) {
                byte[] tmpTxt = new byte[TxtLen];
                // The text may arrive in pieces; all that came before the unit closed the
                // connection is decoded.
                int BytesToShow = ReadFully(ClientStream, tmpTxt, TxtLen);
                if (BytesToShow > 0) {
                    TxtMsg=System.Text.Encoding.UTF8.GetString(tmpTxt, 0, BytesToShow);
                }
            }
            return true;
        }
        /// <summary>
        /// Reads Count bytes into Buff, however many pieces they arrive in; returns how many came
        /// before the stream ended.
        /// </summary>
        static int ReadFully(Stream ClientStream, byte[] Buff, int Count) {
            int Got = 0;
            while (Got < Count) {
                // Each read asks only for the bytes still missing and writes them after those
                // already got.
                int Piece = ClientStream.Read(Buff, Got, Count - Got);
                // A read of 0 means the stream has ended, so the loop stops short.
                if (Piece == 0) break;
                Got += Piece;
            }
            return Got;
        }
        /// <summary>
        /// Needs Client to have been made by a Connect click first.
        /// </summary>
        public void CloseConnection() {
            Client.Close();
            IsConnected = false;
        }
        private void HostBox_VisibleChanged(object sender, EventArgs e) {
           // Visible here is the form's property, so showing the dialog again forces a fresh
           // Connect.
           if (Visible) IsConnected= false;
        }

        private void numericUpDown1_ValueChanged(object sender, EventArgs e) {

        }

    }
}
