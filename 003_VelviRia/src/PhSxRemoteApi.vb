''' <summary>
''' Defines the wire constants for a socket command protocol: a 32-bit magic number and its four
''' separate bytes, a numeric code for each command type, and the error codes. It holds only
''' constants and enums, with no methods and no state.
''' </summary>
Public Class PhSxRemoteApi
    ''' <summary>
    ''' The high bit is set, so this Integer is negative; the constant keeps the 32-bit pattern
    ''' rather than a positive number.
    ''' </summary>
    Public Const MirobexSxSocketApiMagic As Integer = &HA55ACB12
    ''' <summary>
    ''' The four byte constants split the magic lowest byte first (&amp;H12, &amp;HCB, &amp;H5A,
    ''' &amp;HA5), so reading them little-endian gives the magic back.
    ''' </summary>
    Public Const MagicByte0 As Integer = &H12
    Public Const MagicByte1 As Integer = &HCB
    Public Const MagicByte2 As Integer = &H5A
    Public Const MagicByte3 As Integer = &HA5
    ''' <summary>
    ''' The L suffix makes this the Long 4294967291, which is the unsigned reading of the same 32
    ''' bits as MSG_ERR_DISABLED (-5).
    ''' </summary>
    Public Const RemoteDisabled As Long = &HFFFFFFFBL

    ''' <summary>
    ''' Codes &amp;H13 and &amp;H3A to &amp;H3E are unassigned. Each early GET code pairs with a RET
    ''' code &amp;HA higher (GET_TEXT &amp;H14 to RET_TEXT &amp;H1E), and from column count on each
    ''' RET code is its GET code plus one.
    ''' </summary>
    Enum ePhCommandType
        MSG_ACK = &H0
        MSG_NACK = &H1
        MSG_RESERVED_1 = &H2
        MSG_RESERVED_2 = &H3
        MSG_PRESS_KEY = &H4
        MSG_SET_VALUE = &H5
        MSG_SET_TEXT = &H6
        MSG_SET_ENABLE = &H7
        MSG_SET_VISIBLE = &H8
        MSG_SET_COLOUR = &H9
        MSG_CLEAR_ITEMS = &HA
        MSG_ADD_ITEM_VALUE = &HB
        MSG_SET_ITEM_TEXT = &HC
        MSG_SET_ITEM_VALUE = &HD
        MSG_SET_ITEM_TEXT_VALUE = &HE
        MSG_SET_ITEM_ENABLED = &HF
        MSG_SET_ITEM_VALUES = &H10
        MSG_SET_ITEM_STRINGS = &H11
        MSG_SET_FOCUS = &H12
        MSG_GET_TEXT = &H14
        MSG_GET_VALUE = &H15
        MSG_GET_COLOUR = &H16
        MSG_GET_ITEM_COUNT = &H17
        MSG_GET_ITEM_VALUE = &H18
        MSG_GET_ITEM_TEXT = &H19
        MSG_GET_ITEM_TEXT_VALUE = &H1A
        MSG_GET_ITEM_ENABLED = &H1B
        MSG_GET_ITEM_VALUES = &H1C
        MSG_GET_ITEM_STRINGS = &H1D
        MSG_RET_TEXT = &H1E
        MSG_RET_VALUE = &H1F
        MSG_RET_COLOUR = &H20
        MSG_RET_ITEM_COUNT = &H21
        MSG_RET_ITEM_VALUE = &H22
        MSG_RET_ITEM_TEXT = &H23
        MSG_RET_ITEM_TEXT_VALUE = &H24
        MSG_RET_ITEM_ENABLED = &H25
        MSG_RET_ITEM_VALUES = &H26
        MSG_RET_ITEM_STRINGS = &H27
        MSG_SET_COLUMN_COUNT = &H28
        MSG_GET_COLUMN_COUNT = &H29
        MSG_RET_COLUMN_COUNT = &H2A
        MSG_SET_ROW_COUNT = &H2B
        MSG_GET_ROW_COUNT = &H2C
        MSG_RET_ROW_COUNT = &H2D
        MSG_SET_COLUMN_WIDTH = &H2E
        MSG_GET_COLUMN_WIDTH = &H2F
        MSG_RET_COLUMN_WIDTH = &H30
        MSG_SET_ITEM_COLOUR = &H31
        MSG_GET_ITEM_COLOUR = &H32
        MSG_RET_ITEM_COLOUR = &H33
        MSG_GET_ENABLE = &H34
        MSG_RET_ENABLE = &H35
        MSG_GET_VISIBLE = &H36
        MSG_RET_VISIBLE = &H37
        MSG_GET_LCD = &H38
        MSG_RET_LCD = &H39
        MSG_ACTIVE_MODE = &H3F
        MSG_MONITOR_CMD = &H40
        MSG_REQ_CHANGES = &H41
        MSG_RET_NO_CHANGES = &H42
    End Enum

    ''' <summary>
    ''' With the default Integer type these literals are -1 down to -5, and only OK is zero.
    ''' </summary>
    Enum ePhMsgError
        MSG_ERR_OK = &H0
        MSG_ERR_CMDTYPE = &HFFFFFFFF
        MSG_ERR_CMD_ID = &HFFFFFFFE
        MSG_ERR_STR_LENGTH = &HFFFFFFFD
        MSG_ERR_INDEX = &HFFFFFFFC
        MSG_ERR_DISABLED = &HFFFFFFFB
    End Enum

End Class
