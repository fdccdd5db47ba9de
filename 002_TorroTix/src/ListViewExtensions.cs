/*
 * Shows an up or down sort arrow on one column header of a WinForms ListView and clears it from
 * every other column, using Win32 header messages. SetSortIcon gets the list view's header control
 * handle, then for each column reads that header item's format flags with HDM_GETITEM, sets or
 * clears the sort bits and writes them back with HDM_SETITEM. HDITEM mirrors the native header
 * item struct passed by reference in both calls. Its mask limits both calls to the format field.
 */
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace TorroTix
{
    [EditorBrowsable(EditorBrowsableState.Never)]
    public static class ListViewExtensions
    {
        /// <summary>
        /// Message IDs are base plus offset: LVM_GETHEADER is 0x1000 + 31 = 0x101F, HDM_GETITEM is
        /// 0x1200 + 11 = 0x120B and HDM_SETITEM is 0x120C.
        /// </summary>
        public const int LVM_FIRST = 0x1000;
        public const int LVM_GETHEADER = LVM_FIRST + 31;
        public const int HDM_FIRST = 0x1200;
        public const int HDM_GETITEM = HDM_FIRST + 11;
        public const int HDM_SETITEM = HDM_FIRST + 12;
        [DllImport("user32.dll", EntryPoint = "SendMessage", CharSet = CharSet.Auto, SetLastError = true)]
        public static extern System.IntPtr SendMessage(System.IntPtr hWnd, uint msg, System.IntPtr wParam, System.IntPtr lParam);

        /// <summary>
        /// Same native entry point as above, but it marshals HDITEM by reference so the header can
        /// fill it on GETITEM and read it on SETITEM.
        /// </summary>
        [DllImport("user32.dll", EntryPoint = "SendMessage", CharSet = CharSet.Auto, SetLastError = true)]
        public static extern System.IntPtr SendMessage(System.IntPtr hWnd, uint msg, System.IntPtr wParam, ref HDITEM lParam);

        /// <summary>
        /// Passing SortOrder.None, or a columnIndex outside the columns, clears the arrow from
        /// every column.
        /// </summary>
        public static void SetSortIcon(this ListView listViewControl, int columnIndex, SortOrder order)
        {
            System.IntPtr columnHeader = SendMessage(listViewControl.Handle, LVM_GETHEADER, System.IntPtr.Zero, System.IntPtr.Zero);

            for (int columnNumber = 0; columnNumber <= listViewControl.Columns.Count - 1; columnNumber++)
            {
                System.IntPtr columnPtr = new System.IntPtr(columnNumber);
                // With only the Format mask set, GETITEM fills just fmt and SETITEM changes just
                // fmt, so text, width and image stay as they were.
                HDITEM item = new HDITEM
                {
                    mask = HDITEM.Mask.Format
                };

                // Both header messages return zero on failure; SetLastError = true lets
                // Win32Exception pick up the error code.
                if (SendMessage(columnHeader, HDM_GETITEM, columnPtr, ref item) == System.IntPtr.Zero)
                {
                    throw new Win32Exception();
                }

                if (order != System.Windows.Forms.SortOrder.None && columnNumber == columnIndex)
                {
                    switch (order)
                    {
                        case System.Windows.Forms.SortOrder.Ascending:
                            {
                                // The opposite bit is cleared first so both arrows are never set
                                // together, e.g. fmt 0x200 becomes 0x000, then 0x400.
                                item.fmt &= ~HDITEM.Format.SortDown;
                                item.fmt |= HDITEM.Format.SortUp;
                                break;
                            }
                        case System.Windows.Forms.SortOrder.Descending:
                            {
                                item.fmt &= ~HDITEM.Format.SortUp;
                                item.fmt |= HDITEM.Format.SortDown;
                                break;
                            }
                        default:
                            {
                                break;
                            }
                    }
                }
                else
                {
                    // ~0x200 & ~0x400 equals ~0x600, which clears both sort bits and keeps every
                    // other format bit.
                    item.fmt &= ~HDITEM.Format.SortDown & ~HDITEM.Format.SortUp;
                }

                // update sorting style
                if (SendMessage(columnHeader, HDM_SETITEM, columnPtr, ref item) == System.IntPtr.Zero)
                {
                    throw new Win32Exception();
                }
            }
        }

        /// <summary>
        /// Field order and types must match the native header item layout, because the struct is
        /// marshaled by reference; reordering or dropping fields corrupts the call.
        /// </summary>
        public struct HDITEM
        {
            public Mask mask;
            public int cxy;

            [MarshalAs(UnmanagedType.LPTStr)]
            public string pszText;
            public System.IntPtr hbm;
            public int cchTextMax;
            public Format fmt;
            public System.IntPtr lParam;
            public int iImage;
            public int iOrder;
            public uint type;
            public System.IntPtr pvFilter;
            public uint state;

            /// <summary>
            /// Only the two sort bits are named, but other bits returned by the header stay in fmt
            /// and are written back unchanged.
            /// </summary>
            [System.Flags()]
            public enum Format
            {
                SortDown = 0x200,
                SortUp = 0x400,
            }
            [System.Flags()]
            public enum Mask
            {
                Format = 0x4
            }
        }


    }

}
