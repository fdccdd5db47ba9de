/*
 * Drives a remote device through one native library in two ways, each started by its own button.
 * The old path loads the library at runtime with LoadLibrary, looks up each export by name with
 * GetProcAddress, wraps it in a Cdecl delegate and calls it on the handle returned by
 * OpenConnection. The connection is then closed and the library freed. The new path calls one
 * statically imported export, PhSendMsg, for every request and passes IP and port each time, so no
 * handle is kept between calls. Both paths read IP and port from the form, send a similar sequence
 * of commands, write each result as a line in the rich text box and save two display captures as
 * bitmap files.
 */
using System;
using System.Text;
using System.Drawing.Imaging;
using System.Windows.Forms;
using System.IO;
using System.Runtime.InteropServices;
namespace CsharpRemoteDllTestApp
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Both the static imports and the runtime LoadLibrary call use this path. The leading .\
        /// makes it relative to the process's current directory, not the folder of the executable.
        /// </summary>
        const string DllPath = ".\\MirobexRemoteDllSid.dll";

        /// <summary>
        /// Text overload. Callers in this form pass the capacity of ReturnText as
        /// SuppliedStringLength (100, 500 or 1000), or 0 with an empty builder when only numbers
        /// are exchanged. A length larger than the builder's capacity would let the callee write
        /// past the buffer.
        /// </summary>
        [DllImport(DllPath, CharSet = CharSet.Ansi , CallingConvention = CallingConvention.Cdecl)]
        public static extern int PhSendMsg(StringBuilder IpAd,
                                            UInt32 IpPort,
                                            UInt32 CommandType,
                                            UInt32 CommandId,
                                            UInt32 ItemIndex,
                                            Int32 DataValue,
                                            StringBuilder SendText,
                                            StringBuilder ReturnText,
                                            ref int ReturnValue,
                                            UInt32 SuppliedStringLength
                                            );
        /// <summary>
        /// Byte-array overload. The compiler picks it when a byte[] is passed, and the form uses it
        /// only for display captures. ReturnValue then gives the number of bytes of the array that
        /// are written to file.
        /// </summary>
        [DllImport(DllPath, CharSet = CharSet.Ansi, CallingConvention = CallingConvention.Cdecl)]
        public static extern int PhSendMsg(StringBuilder IpAd,
                                           UInt32 IpPort,
                                           UInt32 CommandType,
                                           UInt32 CommandId,
                                           UInt32 ItemIndex,
                                           Int32 DataValue,
                                           StringBuilder SendText,
                                           byte[] ReturnLcdArray,
                                           ref int ReturnValue,
                                           UInt32 SuppliedStringLength
                                           );
        /// <summary>
        /// These kernel32 imports serve only the old path, which loads and unloads the library on
        /// each click.
        /// </summary>
        [DllImport("kernel32.dll")]
        public static extern IntPtr LoadLibrary(string dllToLoad);

        [DllImport("kernel32.dll")]
        public static extern IntPtr GetProcAddress(IntPtr hModule, string procedureName);

        [DllImport("kernel32.dll")]
        public static extern bool FreeLibrary(IntPtr hModule);

        /// <summary>
        /// Each delegate below must match the signature and Cdecl convention of the export of the
        /// same name. SxUnit is the opaque handle returned by OpenConnection, and every later call
        /// needs it.
        /// </summary>
        [UnmanagedFunctionPointer(CallingConvention.Cdecl)]
        private delegate IntPtr OpenConnection(StringBuilder IpAddress, UInt32 PortNo);

        [UnmanagedFunctionPointer(CallingConvention.Cdecl)]
        private delegate void CloseConnection(IntPtr SxUnit);

        [UnmanagedFunctionPointer(CallingConvention.Cdecl)]
        private delegate int SetValue(IntPtr SxUnit, Int16 CommandID, ref int pValue);

        [UnmanagedFunctionPointer(CallingConvention.Cdecl)]
        private delegate int GetValue(IntPtr SxUnit, Int16 CommandID, ref int pValue);

        /// <summary>
        /// BufferSize tells the callee how much room Text has. It must not exceed the
        /// StringBuilder's capacity.
        /// </summary>
        [UnmanagedFunctionPointer(CallingConvention.Cdecl)]
        private delegate int GetText(IntPtr SxUnit, Int16 CommandID, StringBuilder Text, UInt32 BufferSize);

        [UnmanagedFunctionPointer(CallingConvention.Cdecl)]
        private delegate int SetText(IntPtr SxUnit, Int16 CommandID, StringBuilder Text);

        [UnmanagedFunctionPointer(CallingConvention.Cdecl)]
        private delegate int GetItemText(IntPtr SxUnit, Int16 CommandID, StringBuilder Text, UInt32 BufferSize, Int32 ItemIndex);

        [UnmanagedFunctionPointer(CallingConvention.Cdecl)]
        private delegate int GetItemCount(IntPtr SxUnit, Int16 CommandID, ref int pValue);

        [UnmanagedFunctionPointer(CallingConvention.Cdecl)]
        private delegate int GetItemValue(IntPtr SxUnit, Int16 CommandID, ref int pValue, Int32 ItemIndex);

        [UnmanagedFunctionPointer(CallingConvention.Cdecl)]
        private delegate int SetItemValue(IntPtr SxUnit, Int16 CommandID, ref int pValue, Int32 ItemIndex);

        [UnmanagedFunctionPointer(CallingConvention.Cdecl)]
        private delegate int SetItemText(IntPtr SxUnit, Int16 CommandID, StringBuilder Text, Int32 ItemIndex);

        [UnmanagedFunctionPointer(CallingConvention.Cdecl)]
        private delegate int GetLCD(IntPtr SxUnit, int WhichLcd, StringBuilder FPath);

        /// <summary>
        /// The newline is appended separately, so every message ends on its own line.
        /// </summary>
        void AddMsg(string S)
        {
            richTextBox1.AppendText(S);
            richTextBox1.AppendText("\n");
        }
        /// <summary>
        /// Integer overload, used for status codes and returned values.
        /// </summary>
        void AddMsg(Int32 i)
        {
            richTextBox1.AppendText(i.ToString());
            richTextBox1.AppendText("\n");
        }

        public Form1()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Old path. All delegates point into the library loaded below, so none of them may be
        /// called after FreeLibrary.
        /// </summary>
        private void RunBtn_Click(object sender, EventArgs e)
        {
            // The new path sends the same command id, 16, with the same value, 1, through
            // PhSendMsg.
            UInt32 SetCommand = 16;
            StringBuilder IpAddress = new StringBuilder(IpBox.Text);
            // The designer limits Port to 0..100000, so this cast from decimal never overflows.
            // Values above 65535 are still passed through unchanged.
            UInt32 IpPort = (UInt32)Port.Value;
            Int32 DataValue;
            AddMsg("Mirobex Old Dll"); 
            DataValue = 1;
            IntPtr Handle = LoadLibrary(DllPath);
            IntPtr ProcPtr = GetProcAddress(Handle, "OpenConnection");
            // GetProcAddress returns IntPtr.Zero for an unknown export or a library that did not
            // load, and GetDelegateForFunctionPointer would throw on a zero pointer.
            if (ProcPtr == IntPtr.Zero)
            {
                MessageBox.Show("Can't load " + DllPath, "Error");
                FreeLibrary(Handle);
                return;
            }
            OpenConnection OpenUnit = (OpenConnection)Marshal.GetDelegateForFunctionPointer(ProcPtr, typeof(OpenConnection));
            IntPtr SxCnt = OpenUnit(IpAddress, IpPort);

            ProcPtr = GetProcAddress(Handle, "SetValue");
            SetValue SetVal = (SetValue)Marshal.GetDelegateForFunctionPointer(ProcPtr ,typeof(SetValue));

            AddMsg("Turn on Generator bouncing box"); 
            // In this path a Status of 1 is treated as failure. The new path treats 0 and -5 as
            // failure instead.
            Int32 Status = SetVal(SxCnt, (Int16)SetCommand, ref DataValue);
            if (Status == 1)
            {
                MessageBox.Show("Check ip, port", "Error");
                // The connection and the library are released here too, as at the end.
                ((CloseConnection)Marshal.GetDelegateForFunctionPointer(GetProcAddress(Handle, "CloseConnection"), typeof(CloseConnection)))(SxCnt);
                FreeLibrary(Handle);
                return;
            }


            // DataValue is reset before the ref call. If nothing is written back, 0 is printed
            // instead of the 1 left over from SetValue.
            DataValue = 0;
            ProcPtr = GetProcAddress(Handle, "GetValue");
            GetValue GetVal = (GetValue)Marshal.GetDelegateForFunctionPointer(ProcPtr, typeof(GetValue));
            UInt32 CommandId = 682;
            GetVal(SxCnt, (Int16)CommandId, ref DataValue);
            AddMsg("Get All Pixels");
            AddMsg(DataValue);


            ProcPtr = GetProcAddress(Handle, "GetText");
            GetText GetT = (GetText)Marshal.GetDelegateForFunctionPointer(ProcPtr, typeof(GetText));
            // ReTxt and ITxt1 both have a capacity of 50, so this single BufferSize is correct for
            // both.
            UInt32 BufferSize = 50;
            StringBuilder ReTxt = new StringBuilder(50);
            GetT(SxCnt, (Int16)2713, ReTxt, BufferSize);
            AddMsg("RX Slot 1 Info Text");
            AddMsg(ReTxt.ToString());

            AddMsg("Get SX input 1 status");
            UInt32 Command_ID = 565;
            GetT(SxCnt, (Int16)Command_ID, ReTxt, BufferSize);
            AddMsg("SX Input 1 std=");
            AddMsg(ReTxt.ToString());

            AddMsg("Set RX event filter text to:- TestingRX");
            ProcPtr = GetProcAddress(Handle, "SetText");
            SetText SetT = (SetText)Marshal.GetDelegateForFunctionPointer(ProcPtr, typeof(SetText));
            StringBuilder SetTxt = new StringBuilder("TestingRX");
            SetT(SxCnt, (Int16)10882, SetTxt);

            AddMsg("Get Item Text for COM_GEN1_PATTERN_SEL, e.g. item number 5");
            ProcPtr = GetProcAddress(Handle, "GetItemText");
            GetItemText GetIT = (GetItemText)Marshal.GetDelegateForFunctionPointer(ProcPtr, typeof(GetItemText));
            // The same item index, 5, is used by GetItemText, GetItemValue, SetItemValue and
            // SetItemText, all on command 15.
            Int32 ItemIndex = 5;
            StringBuilder ITxt1 = new StringBuilder(50);
            GetIT(SxCnt, (Int16)15, ITxt1, BufferSize, ItemIndex);
            AddMsg(ITxt1.ToString());
            
            ProcPtr = GetProcAddress(Handle, "GetItemCount");
            GetItemCount GetICnt = (GetItemCount)Marshal.GetDelegateForFunctionPointer(ProcPtr, typeof(GetItemCount));
            DataValue = 0;
            GetICnt(SxCnt, (Int16)15, ref DataValue);
            AddMsg("Get Item Count for COM_GEN1_PATTERN_SEL");
            AddMsg(DataValue);


            ProcPtr = GetProcAddress(Handle, "GetItemValue");
            GetItemValue GetIV = (GetItemValue)Marshal.GetDelegateForFunctionPointer(ProcPtr, typeof(GetItemValue));
            AddMsg("Get Item Value for COM_GEN1_PATTERN_SEL, e.g. item number 5");
            // DataValue still holds the item count from GetItemCount when it is passed in by ref
            // here.
            GetIV(SxCnt, (Int16)15, ref DataValue, ItemIndex);
            AddMsg(DataValue);

            AddMsg("Set Item Value for COM_GEN1_PATTERN_SEL, e.g. item number 5"); 
            ProcPtr = GetProcAddress(Handle, "SetItemValue");
            SetItemValue SetIV = (SetItemValue)Marshal.GetDelegateForFunctionPointer(ProcPtr, typeof(SetItemValue));
            DataValue = 5;
            AddMsg("Set Item Text for COM_GEN1_PATTERN_SEL, e.g. item number 5 to:- 75%NewBars");
            // Writes value 5 into item 5 (ItemIndex) of command 15.
            SetIV(SxCnt, (Int16)15, ref DataValue, ItemIndex);
            ProcPtr = GetProcAddress(Handle, "SetItemText");
            SetItemText SetIT = (SetItemText)Marshal.GetDelegateForFunctionPointer(ProcPtr, typeof(SetItemText));
            StringBuilder SITxt1= new StringBuilder("75NewBars");
            SetIT(SxCnt, (Int16)15, SITxt1, ItemIndex);
            
            AddMsg("Get RX Hdmi lcd"); 
            ProcPtr = GetProcAddress(Handle, "GetLCD");
            GetLCD GetVc = (GetLCD)Marshal.GetDelegateForFunctionPointer(ProcPtr, typeof(GetLCD));
            const int DisplayHdmi              = 2;
            StringBuilder Path = new StringBuilder(".\\HDMI.bmp");
            // The library writes the bitmap itself to the given path. Display 2 is HDMI
            // (PH_RX_LCD) and 1 is SX (PH_SX_LCD), the same indices the new sequence uses.
            GetVc(SxCnt, DisplayHdmi, Path);
            AddMsg("Done:- Got RX Hdmi lcd");

            AddMsg("Get SX lcd");
            const int DisplaySx = 1;
            Path = new StringBuilder(".\\SX_LCD.bmp");
            GetVc(SxCnt, DisplaySx, Path);
            AddMsg("Done:- Got SX lcd");

            // CloseConnection runs before FreeLibrary because CloseUnit points into the library's
            // code. Unloading first would leave that call jumping into unmapped memory.
            ProcPtr= GetProcAddress(Handle,"CloseConnection");
            CloseConnection CloseUnit = (CloseConnection)Marshal.GetDelegateForFunctionPointer(ProcPtr, typeof(CloseConnection));
            CloseUnit(SxCnt);
            FreeLibrary(Handle);
       }

        /// <summary>
        /// New path. Each request is a self-contained PhSendMsg call made up of IP, port,
        /// CommandType, CommandId, ItemIndex and DataValue, plus text buffers. No connection handle
        /// is opened or closed.
        /// </summary>
        private void RunNewBtn_Click(object sender, EventArgs e)
        {
            const UInt32 BouncingBoxCommand = 16; //Turn on generator CH1 put bouncing box
            // WriteCommand through ImageCommand fill the CommandType slot. BouncingBoxCommand,
            // GetMiscCommand and the other ids below fill the CommandId slot.
            const UInt32 WriteCommand = 5;
            const UInt32 ReadCommandText = 20;
            const UInt32 ReadCommand = 21;
            const UInt32 WriteTextCommand = 6;
            const UInt32 LogCommand = 29;
            const UInt32 RXCommand = 28;
            const UInt32 ImageCommand = 56;
            const UInt32 GetMiscCommand = 682; //Get all pixels green  
            // Empty builders, paired with a length of 0, for calls that exchange only numbers.
            StringBuilder SendText = new StringBuilder("");
            StringBuilder ReturnText = new StringBuilder("");
            StringBuilder IpAddress = new StringBuilder(IpBox.Text);
            UInt32 IpPort = (UInt32)Port.Value;
            int ReturnValue = 0;

            AddMsg("Mirobex New Dll"); 

            AddMsg("Turn on Generator bouncing box"); 
            // CommandType 5 with CommandId 16 and DataValue 1 mirrors the SetValue call of the old
            // path.
            int Status = PhSendMsg(IpAddress, IpPort, WriteCommand, BouncingBoxCommand, 0, 1, SendText, ReturnText, ref ReturnValue, 0);
            // Only these two statuses stop the sequence. Any other status is printed and the run
            // continues. Later results are checked only for the frame rate and image requests.
            if (Status == 0)
            {
                MessageBox.Show("Check ip, port", "Error");
                return;
            }
            if (Status == -5)
            {
                MessageBox.Show("Remote Disabled", "Error");
                return;
            }

            AddMsg("Return status");
            AddMsg(Status);


            // A numeric read returns its result in ReturnValue. ReturnText stays unused.
            Status = PhSendMsg(IpAddress, IpPort, ReadCommand, GetMiscCommand, 0, 0, SendText, ReturnText, ref ReturnValue, 0);
            AddMsg("Get Misc Status-All Pixels");

            AddMsg(ReturnValue);
            AddMsg("Return status");
            AddMsg(Status);


            const UInt32 GetPixNo = 575;  //Get picture pixel line numbers

            Status = PhSendMsg(IpAddress, IpPort, ReadCommand, GetPixNo, 0, 0, SendText, ReturnText, ref ReturnValue, 0);
            AddMsg("Get Picture Line Number");
            AddMsg(ReturnValue);
            AddMsg("Return status");
            AddMsg(Status);

            StringBuilder TimeStampText = new StringBuilder("");
            StringBuilder TxtBuf1 = new StringBuilder(100);
            AddMsg("Get RX input 1 status");
            const UInt32 RxCommand1 = 2713;
            // TimeStampText goes out empty. The reply text arrives in TxtBuf1, whose capacity of
            // 100 matches the last argument.
            Status = PhSendMsg(IpAddress, IpPort, ReadCommandText, RxCommand1, 0, 0, TimeStampText, TxtBuf1, ref ReturnValue, 100);
            AddMsg("RX Input 1 std=");
            AddMsg(TxtBuf1.ToString());
            AddMsg("Return status");
            AddMsg(Status);
            const UInt32 SxCommand1 = 565;
            // TxtBuf1 is reused, so after this call it holds the SX reply in place of the RX one.
            Status = PhSendMsg(IpAddress, IpPort, ReadCommandText, SxCommand1, 0, 0, TimeStampText, TxtBuf1, ref ReturnValue, 100);
            AddMsg("Get SX input 1 status");
            AddMsg("SX Input 1 std=");
            AddMsg(TxtBuf1.ToString());
            AddMsg("Return status");
            AddMsg(Status);


            AddMsg("Change RX Events Filters Text to:- TestingRX"); 
            StringBuilder WriteTxt = new StringBuilder("TestingRX");
            StringBuilder ReturnTxt = new StringBuilder("");
            // Id 10882 with the text TestingRX is the same write the old path makes through
            // SetText.
            Status = PhSendMsg(IpAddress, IpPort, WriteTextCommand, 10882, 0, 0, WriteTxt, ReturnTxt, ref ReturnValue, 0);
            AddMsg("Return status");
            AddMsg(Status);


            StringBuilder Log = new StringBuilder("");
            StringBuilder LogText = new StringBuilder(1000);
            AddMsg("Get Log Strings"); 
            // The log comes back as one tab-separated string in LogText. Its capacity of 1000
            // matches the last argument.
            Status = PhSendMsg(IpAddress, IpPort, LogCommand, 400, 0, 0, Log, LogText, ref ReturnValue, 1000);
            AddMsg("Return status");
            AddMsg(Status);
            AddMsg("Start Printing Log Strings");
            // A trailing tab gives an empty last element, which is printed as a blank line. For
            // example, "a\tb\t" splits into "a", "b" and "".
            string[] LogTextArray = LogText.ToString().Split('\t');
            for (int j = 0; j < LogTextArray.Length; j++)
                {
                    AddMsg(LogTextArray[j]);
                }
            AddMsg("End Printing Log Strings");

            StringBuilder TextFrameRate = new StringBuilder("");
            StringBuilder FrameRateTxt = new StringBuilder(500);
            AddMsg("Get RX Generator Frame Rate Array");
            Status = PhSendMsg(IpAddress, IpPort, RXCommand, 13, 0, 0, TextFrameRate, FrameRateTxt, ref ReturnValue, 500);
            AddMsg("Return status");
            AddMsg(Status);

            if (Status == 1)
            {
                // For example, "25\t30\t" splits into "25", "30" and "". The empty field is
                // skipped, so i counts only parsed values and the array's last slot stays 0.
                // int.Parse throws on any non-empty field that is not an integer.
                string[] FrameRateTextArray = FrameRateTxt.ToString().Split('\t');
                int[] FrameRateArray = new int[FrameRateTextArray.Length];
                AddMsg("Print RX Generator Frame Rate Array");
                int i = 0;
                for (int j = 0; j < FrameRateTextArray.Length; j++)
                {
                    if (FrameRateTextArray[j] != "")
                    {
                        FrameRateArray[i] = int.Parse(FrameRateTextArray[j]);
                        AddMsg(FrameRateArray[i]);
                        i++;
                    }
                }
                AddMsg("Done Printing RX Generator Frame Rate Array");
            }
            else
            {
                AddMsg("Can't get RX Generator Frame Rate Array");
            }

            const Int32 HDMI = 2;
            const Int32 SX = 1;
            StringBuilder TextPath = new StringBuilder("");
            // One 100,000,000-byte buffer is reused for both captures. Its length is passed as the
            // last argument of each call.
            byte[] ReturnImageArray = new byte[100000000];
            AddMsg("Get HDMI LCD");
            // For image requests, CommandId and ItemIndex are 0 and the DataValue slot selects the
            // display: HDMI is 2 and SX is 1.
            Status = PhSendMsg(IpAddress, IpPort, ImageCommand, 0, 0, HDMI, TextPath, ReturnImageArray, ref ReturnValue, 100000000);

            // Only a capture that succeeded (Status 1) set ReturnValue, so only that one is written.
            if (Status == 1)
            {
                // FileMode.Create overwrites an existing file. The relative name puts it in the
                // current directory, where the old path's GetLCD also writes.
                FileStream HDMI_bmp_file = new FileStream("HDMI.bmp", FileMode.Create, FileAccess.Write);

                // ReturnValue must lie between 0 and the array length, or Write throws.
                HDMI_bmp_file.Write(ReturnImageArray, 0, ReturnValue);
                HDMI_bmp_file.Close();
            }

            AddMsg("Got HDMI LCD bitmap Length");
            AddMsg(ReturnValue);

            AddMsg("Get SX LCD");
            // The SX capture overwrites the same buffer. The HDMI bytes were already saved above.
            Status = PhSendMsg(IpAddress, IpPort, ImageCommand, 0, 0, SX, TextPath, ReturnImageArray, ref ReturnValue, 100000000);

            if (Status == 1)
            {
                FileStream SX_LCD_bmp_file = new FileStream("SX_LCD.bmp", FileMode.Create, FileAccess.Write);

                SX_LCD_bmp_file.Write(ReturnImageArray, 0, ReturnValue);
                SX_LCD_bmp_file.Close();
            }

            AddMsg("Got SX LCD bitmap Length");
            AddMsg(ReturnValue);


            // This is only the SX capture's status. Earlier statuses were printed as each call
            // returned.
            AddMsg("Return Status");
            AddMsg(Status);

        }
    }
}
