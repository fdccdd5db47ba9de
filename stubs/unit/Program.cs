// Stand-in for the video test instrument (the "unit"). The four programs talk to it over TCP with
// the 20-byte message protocol of shared/DESIGN.md. It serves the state in unit.txt beside it, on
// 127.0.0.1 only, port 2100 unless started with --port N; --remote-off answers every message as a
// unit whose remote control is off; --segment N sends each reply in pieces of N bytes, as a network
// that splits it into segments.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace Unit {
    class Item {
        public int Value;
        public string Text = "";
    }

    class Setting {
        public int Value;
        public string Text = "";
        public int Colour;
        public bool Visible = true;
        public List<Item> Items = new List<Item>();
        // The event log's events as the XML report gives them; empty for any other id.
        public List<string[]> Events = new List<string[]>();
    }

    static class Program {
        // Message types, as PhSxRemoteApi.ePhCommandType numbers them.
        const int SetValue = 0x05, SetText = 0x06, SetItemText = 0x0C, SetItemValue = 0x0D;
        const int GetText = 0x14, GetValue = 0x15, GetColour = 0x16, GetItemCount = 0x17;
        const int GetItemValue = 0x18, GetItemText = 0x19, GetItemValues = 0x1C, GetItemStrings = 0x1D;
        const int GetVisible = 0x36, GetLcd = 0x38;
        // ePhMsgError codes.
        const int ErrCmdType = -1, ErrCmdId = -2, ErrIndex = -4, ErrDisabled = -5;
        const int EventLog = 400, InputStandard = 565;

        static readonly Dictionary<int, Setting> State = new Dictionary<int, Setting>();
        static bool RemoteOff;
        static int Segment = int.MaxValue;

        static void Main(string[] args) {
            int port = 2100;
            for (int i = 0; i < args.Length; i++) {
                if (args[i] == "--port") port = int.Parse(args[++i]);
                else if (args[i] == "--remote-off") RemoteOff = true;
                else if (args[i] == "--segment") Segment = int.Parse(args[++i]);
            }
            Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "unit.txt"));
            var listener = new TcpListener(IPAddress.Loopback, port);
            // A unit started again on the same port must not wait for the old sockets to time out.
            listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
            listener.Start();
            Console.WriteLine("unit listening on 127.0.0.1:{0}{1}", port, RemoteOff ? " (remote off)" : "");
            while (true) {
                TcpClient client = listener.AcceptTcpClient();
                new Thread(() => Serve(client)) { IsBackground = true }.Start();
            }
        }

        static Setting At(int id) {
            Setting s;
            if (!State.TryGetValue(id, out s)) State[id] = s = new Setting();
            return s;
        }

        static void Load(string file) {
            foreach (string raw in File.ReadAllLines(file)) {
                string line = raw.Trim();
                if (line == "" || line.StartsWith("#")) continue;
                string[] f = line.Split(new[] { ' ' }, 3);
                Setting s = At(int.Parse(f[0]));
                string data = f.Length > 2 ? f[2] : "";
                switch (f[1]) {
                    case "value": s.Value = int.Parse(data); break;
                    case "text": s.Text = data; break;
                    case "colour": s.Colour = int.Parse(data); break;
                    case "visible": s.Visible = data == "1"; break;
                    case "item": {
                        string[] v = data.Split(new[] { ' ' }, 2);
                        s.Items.Add(new Item { Value = int.Parse(v[0]), Text = v.Length > 1 ? v[1] : "" });
                        break;
                    }
                    case "event": {
                        // SerialNo Type Time Date Source Text
                        string[] e = data.Split(new[] { ' ' }, 6);
                        s.Events.Add(e);
                        // Type letter, time at chars 2-9, date at 11-20, source and text from 22.
                        string text = string.Format("{0} {1} {2} {3} {4}", e[1][0], e[2], e[3], e[4], e[5]);
                        s.Items.Add(new Item { Value = int.Parse(e[0]), Text = text });
                        break;
                    }
                    default: throw new InvalidDataException("unknown field in " + file + ": " + line);
                }
            }
        }

        static byte[] ReadFully(Stream stream, int count) {
            var buf = new byte[count];
            int got = 0;
            while (got < count) {
                int n = stream.Read(buf, got, count - got);
                if (n <= 0) return null;
                got += n;
            }
            return buf;
        }

        static void Serve(TcpClient client) {
            using (client) {
                client.NoDelay = true;
                NetworkStream stream = client.GetStream();
                try {
                    while (true) {
                        byte[] rx = ReadFully(stream, 20);
                        if (rx == null) return;
                        int type = BitConverter.ToUInt16(rx, 4), id = BitConverter.ToUInt16(rx, 6);
                        int textLength = BitConverter.ToUInt16(rx, 8);
                        int index = BitConverter.ToInt32(rx, 12), value = BitConverter.ToInt32(rx, 16);
                        string text = "";
                        if ((type == SetText || type == SetItemText) && textLength > 0) {
                            text = Encoding.ASCII.GetString(ReadFully(stream, textLength)).TrimEnd('\0');
                        }
                        byte[] reply;
                        lock (State) {
                            reply = RemoteOff ? Reply(false, ErrDisabled, null) : Answer(type, id, index, value, text);
                        }
                        for (int at = 0; at < reply.Length; at += Segment) {
                            if (at > 0) Thread.Sleep(5);
                            stream.Write(reply, at, Math.Min(Segment, reply.Length - at));
                        }
                    }
                } catch (IOException) {
                }
            }
        }

        static byte[] Answer(int type, int id, int index, int value, string text) {
            Setting s;
            bool known = State.TryGetValue(id, out s);
            switch (type) {
                case SetValue: At(id).Value = value; return Reply(true, 0, null);
                case SetText: At(id).Text = text; return Reply(true, 0, null);
                case SetItemText:
                case SetItemValue:
                    if (!known) return Reply(false, ErrCmdId, null);
                    if (index < 0 || index >= s.Items.Count) return Reply(false, ErrIndex, null);
                    if (type == SetItemValue) s.Items[index].Value = value;
                    else s.Items[index].Text = text;
                    return Reply(true, 0, null);
                case GetLcd:
                    // PhLcdTypes: 0 TX, 1 SX, 2 RX.
                    if (value < 0 || value > 2) return Reply(false, ErrIndex, null);
                    byte[] bmp = Lcd(value);
                    return Reply(true, bmp.Length, bmp, false);
                case GetText: case GetValue: case GetColour: case GetItemCount: case GetItemValue:
                case GetItemText: case GetItemValues: case GetItemStrings: case GetVisible:
                    break;
                default:
                    return Reply(false, ErrCmdType, null);
            }
            if (!known) return Reply(false, ErrCmdId, null);
            switch (type) {
                case GetText: return Text(id == EventLog ? Report(s) : s.Text);
                case GetValue: return Reply(true, s.Value, null);
                case GetColour: return Reply(true, s.Colour, null);
                case GetVisible: return Reply(true, s.Visible ? 1 : 0, null);
                case GetItemCount: return Reply(true, s.Items.Count, null);
                case GetItemValues: return Text(string.Join("\t", s.Items.Select(i => i.Value)));
                case GetItemStrings: return Text(string.Join("\t", s.Items.Select(i => i.Text)));
            }
            if (index < 0 || index >= s.Items.Count) return Reply(false, ErrIndex, null);
            return type == GetItemValue ? Reply(true, s.Items[index].Value, null) : Text(s.Items[index].Text);
        }

        static byte[] Text(string text) {
            return Reply(true, 0, Encoding.ASCII.GetBytes(text));
        }

        // ACK or NACK header, its value, and the text or bitmap that follows it. A text's length
        // goes in bytes 8-9; a bitmap's byte count is the value itself.
        static byte[] Reply(bool ack, int value, byte[] tail, bool isText = true) {
            tail = tail ?? new byte[0];
            var reply = new byte[20 + tail.Length];
            reply[0] = 0x12; reply[1] = 0xCB; reply[2] = 0x5A; reply[3] = 0xA5;
            reply[4] = (byte)(ack ? 0 : 1);
            if (isText) {
                reply[8] = (byte)(tail.Length & 0xFF);
                reply[9] = (byte)(tail.Length >> 8);
            }
            BitConverter.GetBytes(value).CopyTo(reply, 16);
            tail.CopyTo(reply, 20);
            return reply;
        }

        // The event log as the XML report that 002's EventXMLParser reads.
        static string Report(Setting log) {
            var xml = new StringBuilder("<?xml version=\"1.0\"?>\n<MirobexInfo Ver=\"1.0\">\n<MirobexEvents>\n");
            foreach (string[] e in log.Events) {
                xml.AppendFormat("<MirobexEvent><SerialNo>{0}</SerialNo><Type>{1}</Type><DateTime>{2} {3}</DateTime>" +
                                 "<Source>{4}</Source><EvText>{5}</EvText></MirobexEvent>\n",
                                 e[0], e[1], e[2], e[3], e[4], System.Security.SecurityElement.Escape(e[5]));
            }
            return xml.Append("</MirobexEvents>\n</MirobexInfo>\n").ToString();
        }

        // The LCD picture: its index and the input standard drawn on a background of its own.
        static byte[] Lcd(int which) {
            using (var bitmap = new Bitmap(320, 240))
            using (Graphics g = Graphics.FromImage(bitmap))
            using (var font = new Font(FontFamily.GenericSansSerif, 14)) {
                g.Clear(new[] { Color.Navy, Color.DarkGreen, Color.Maroon }[which]);
                g.DrawString("LCD " + which, font, Brushes.White, 10, 10);
                g.DrawString(At(InputStandard).Text, font, Brushes.Yellow, 10, 40);
                var bmp = new MemoryStream();
                bitmap.Save(bmp, ImageFormat.Bmp);
                return bmp.ToArray();
            }
        }
    }
}
