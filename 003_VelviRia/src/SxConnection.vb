' Talks to a remote unit over TCP port 2100 using fixed 20-byte headers with values stored low
' byte first. Each request is written as one header and answered by one header, and text replies
' are followed by a string payload. Connect must succeed before any other call, because it creates
' the client and stream that every message uses. SendSxMsg carries out the exchange for every
' public getter and setter, leaves the reply in RxHeader, and records status in LastError and
' RemoteDisabledError. GetSxTextIndex relies on that kept reply to learn how many payload bytes to
' read next.
Imports System.Net.Sockets

Public Class SxConnection

    ''' <summary>
    ''' Header buffers reused by every exchange. Only indices 0 to 19 are sent, and bytes 10 and 11
    ''' are never written, so they stay zero.
    ''' </summary>
    Private TxHeader(20) As Byte
    Private RxHeader(20) As Byte

    Private tcpClient As TcpClient
    Private networkStream As NetworkStream
    Private LastError As String
    Private Connected As Boolean = False
    Public RemoteDisabledError As Boolean

    Public Function GetErrorString() As String
        Return LastError
    End Function

    ''' <summary>
    ''' Returns True only if the connection opens and the stream can both read and write. On a
    ''' connect failure the exception message is kept for GetErrorString and False is returned.
    ''' </summary>
    Public Function Connect(ClientAddr As String) As Boolean

        ' Create a TcpClient.
        tcpClient = New TcpClient
        Try
            tcpClient.Connect(ClientAddr, 2100)
        Catch ex As Exception
            LastError = ex.Message
            tcpClient.Close()
            Connected = False
            Return False
        End Try

        networkStream = tcpClient.GetStream

        If networkStream.CanWrite And networkStream.CanRead Then
            Connected = tcpClient.Connected
        Else
            Connected = False
            If Not networkStream.CanRead Then
                LastError = "write error"
                tcpClient.Close()
            ElseIf Not networkStream.CanWrite Then
                LastError = "read error"
                tcpClient.Close()
            End If
        End If
        Return Connected

    End Function

    ''' <summary>
    ''' Needs a prior Connect, which creates tcpClient.
    ''' </summary>
    Public Sub Close()
        tcpClient.Close()
        Connected = False
    End Sub

    ''' <summary>
    ''' Reads Count bytes into Buffer, however many pieces they arrive in, or until the unit closes
    ''' the connection.
    ''' </summary>
    Private Sub ReadAll(Buffer() As Byte, Count As Integer)
        Dim Got As Integer = 0
        Do While Got < Count
            Dim Piece As Integer = networkStream.Read(Buffer, Got, Count - Got)
            ' A zero-byte read means the peer closed, so the rest of Buffer keeps whatever it held
            ' before.
            If Piece = 0 Then Exit Do
            Got += Piece
        Loop
    End Sub

    ''' <summary>
    ''' Layout is bytes 0-3 magic, 4-5 command type, 6-7 command id, 8-9 string length, 12-15 item
    ''' index and 16-19 data value, low byte first. For example, CommandId &amp;H0102 gives byte 6 =
    ''' &amp;H02 and byte 7 = &amp;H01. Returns the reply's 32-bit value.
    ''' </summary>
    Private Function SendSxMsg(CommandType As Int16, CommandId As Int16, ItemIndex As Integer, DataValue As Integer, StringLength As Int16) As Integer

        TxHeader(0) = PhSxRemoteApi.MagicByte0
        TxHeader(1) = PhSxRemoteApi.MagicByte1
        TxHeader(2) = PhSxRemoteApi.MagicByte2
        TxHeader(3) = PhSxRemoteApi.MagicByte3

        TxHeader(4) = CommandType And &HFF
        TxHeader(5) = CommandType >> 8
        TxHeader(6) = CommandId And &HFF
        TxHeader(7) = CommandId >> 8
        TxHeader(8) = StringLength And &HFF
        TxHeader(9) = StringLength >> 8
        TxHeader(12) = ItemIndex And &HFF
        TxHeader(13) = (ItemIndex >> 8) And &HFF
        TxHeader(14) = (ItemIndex >> 16) And &HFF
        TxHeader(15) = (ItemIndex >> 24) And &HFF
        TxHeader(16) = DataValue And &HFF
        TxHeader(17) = (DataValue >> 8) And &HFF
        TxHeader(18) = (DataValue >> 16) And &HFF
        TxHeader(19) = (DataValue >> 24) And &HFF

        ' Cleared first so the flag reflects only the reply to this message.
        RemoteDisabledError = False

        networkStream.Write(TxHeader, 0, 20)

        ReadAll(RxHeader, 20)

        Dim valueNack As Int16 = RxHeader(4) + RxHeader(5) * 256
        ' LastError is overwritten on every exchange: a magic mismatch takes precedence over NACK,
        ' and "None" marks a plain reply. The reply value is returned in all three cases.
        If (RxHeader(0) <> PhSxRemoteApi.MagicByte0) Or (RxHeader(1) <> PhSxRemoteApi.MagicByte1) Or (RxHeader(2) <> PhSxRemoteApi.MagicByte2) Or (RxHeader(3) <> PhSxRemoteApi.MagicByte3) Then
            LastError = "Invalid MagicNo"
        ElseIf (valueNack = PhSxRemoteApi.ePhCommandType.MSG_NACK) Then
            LastError = "NACK"
        Else
            LastError = "None"
        End If

        ' Bytes 16-19 are a little-endian Int32, so a negative reply keeps its value: FB FF FF FF
        ' is -5, MSG_ERR_DISABLED, which marks remote control as disabled.
        Dim ReplyValue As Integer = BitConverter.ToInt32(RxHeader, 16)
        If ReplyValue = PhSxRemoteApi.ePhMsgError.MSG_ERR_DISABLED Then
            RemoteDisabledError = True
        End If

        Return ReplyValue
    End Function

    Public Function GetVisible(CommandId As Int16) As Boolean
        Return SendSxMsg(PhSxRemoteApi.ePhCommandType.MSG_GET_VISIBLE, CommandId, 0, 0, 0) <> 0
    End Function

    Public Function SendSxValue(CommandId As Int16, ItemIndex As Integer, DataValue As Integer) As Integer
        Return SendSxMsg(PhSxRemoteApi.ePhCommandType.MSG_SET_VALUE, CommandId, ItemIndex, DataValue, 0)
    End Function

    Public Function GetItemText(CommandId As Int16, ItemIndex As Integer) As String
        Return GetSxTextIndex(PhSxRemoteApi.ePhCommandType.MSG_GET_ITEM_TEXT, CommandId, ItemIndex)
    End Function

    Public Function GetSxItemCount(CommandId As Int16) As Integer
        Return SendSxMsg(PhSxRemoteApi.ePhCommandType.MSG_GET_ITEM_COUNT, CommandId, 0, 0, 0)
    End Function

    Public Function GetSxColour(CommandId As Int16) As Integer
        Return SendSxMsg(PhSxRemoteApi.ePhCommandType.MSG_GET_COLOUR, CommandId, 0, 0, 0)
    End Function

    Public Function GetSxValue(CommandId As Int16, ItemIndex As Integer) As Integer
        Return SendSxMsg(PhSxRemoteApi.ePhCommandType.MSG_GET_VALUE, CommandId, ItemIndex, 0, 0)
    End Function

    Public Function GetSxText(CommandId As Int16) As String
        Return GetSxTextIndex(PhSxRemoteApi.ePhCommandType.MSG_GET_TEXT, CommandId, 0)
    End Function

    Public Function GetSxTextIndex(CommandType As Short, CommandId As Int16, ItemIndex As Integer) As String
        SendSxMsg(CommandType, CommandId, ItemIndex, 0, 0)
        ' Reply bytes 8-9 give the length of the payload that follows the header, low byte first,
        ' so 05 00 means 5 bytes. This reads RxHeader as left by the SendSxMsg just above.
        Dim StringLength As Integer = RxHeader(8) + RxHeader(9) * 256

        If StringLength <> 0 Then
            ' Two spare bytes leave room for the zero terminator, which GetString leaves out
            ' because it decodes only StringLength bytes.
            Dim StringBuf(StringLength + 1) As Byte
            ReadAll(StringBuf, StringLength)
            StringBuf(StringLength) = 0
            Return System.Text.Encoding.Default.GetString(StringBuf, 0, StringLength)
        End If
        ' A zero length returns an empty string without reading any further.
        Return ""
    End Function

End Class
