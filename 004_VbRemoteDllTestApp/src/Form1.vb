Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices

Partial Public Class Form1
    ''' <summary>
    ''' Path to DLL
    ''' </summary>
    Private Const DllPath As String = ".\PhabrixRemoteDllSid.dll"

#Region "Dll Imports"

    ''' <summary>
    ''' Each delegate must match the calling convention of the export it wraps, or the stack is left
    ''' unbalanced after the call.
    ''' </summary>
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Private Delegate Function OpenConnection(ByVal IpAddress As System.Text.StringBuilder, ByVal PortNo As UInteger) As IntPtr

    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Private Delegate Sub CloseConnection(ByVal SxUnit As IntPtr)

    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Private Delegate Function GetItemCount(ByVal SxUnit As IntPtr, ByVal CommandID As Short, ByRef pValue As Integer) As Integer
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Private Delegate Function GetItemValue(ByVal SxUnit As IntPtr, ByVal CommandID As Short, ByRef pValue As Integer, ByVal ItemIndex As Integer) As Integer
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Private Delegate Function GetItemText(ByVal SxUnit As IntPtr, ByVal CommandID As Short, ByVal Text As System.Text.StringBuilder, ByVal BufferSize As UInteger, ByVal ItemIndex As Integer) As Integer
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Private Delegate Function GetLCD(ByVal SxUnit As IntPtr, ByVal WhichLcd As Integer, ByVal FPath As System.Text.StringBuilder) As Integer
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Private Delegate Function GetText(ByVal SxUnit As IntPtr, ByVal CommandID As Short, ByVal Text As System.Text.StringBuilder, ByVal BufferSize As UInteger) As Integer
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Private Delegate Function GetValue(ByVal SxUnit As IntPtr, ByVal CommandID As Short, ByRef pValue As Integer) As Integer

    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Private Delegate Function SetItemValue(ByVal SxUnit As IntPtr, ByVal CommandID As Short, ByRef pValue As Integer, ByVal ItemIndex As Integer) As Integer
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Private Delegate Function SetItemText(ByVal SxUnit As IntPtr, ByVal CommandID As Short, ByVal Text As System.Text.StringBuilder, ByVal ItemIndex As Integer) As Integer
    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Private Delegate Function SetText(ByVal SxUnit As IntPtr, ByVal CommandID As Short, ByVal Text As System.Text.StringBuilder) As Integer

    <UnmanagedFunctionPointer(CallingConvention.Cdecl)> _
    Private Delegate Function SetValue(ByVal SxUnit As IntPtr, ByVal CommandID As Short, ByRef pValue As Integer) As Integer

    <DllImport(DllPath, CallingConvention:=CallingConvention.Cdecl, CharSet:=CharSet.Ansi, EntryPoint:="PhSendMsg", SetLastError:=False)> _
    Public Shared Function PhSendMsg(ByVal IpAd As System.Text.StringBuilder, ByVal IpPort As UInteger, ByVal CommandType As UInteger, ByVal CommandId As UInteger, ByVal ItemIndex As UInteger, ByVal DataValue As Integer, ByVal SendText As System.Text.StringBuilder, _
                 ByVal ReturnText As System.Text.StringBuilder, ByRef ReturnValue As Integer, ByVal SuppliedStringLength As UInteger) As Integer

    End Function

    ''' <summary>
    ''' Used for lcd buffer
    ''' </summary>
    <DllImport(DllPath, CallingConvention:=CallingConvention.Cdecl, CharSet:=CharSet.Ansi, EntryPoint:="PhSendMsg", SetLastError:=False)> _
    Public Shared Function PhSendMsg(ByVal IpAd As System.Text.StringBuilder, ByVal IpPort As UInteger, ByVal CommandType As UInteger, ByVal CommandId As UInteger, ByVal ItemIndex As UInteger, ByVal DataValue As Integer, ByVal SendText As System.Text.StringBuilder, _
                                     ByVal ReturnLcdArray As Byte(), ByRef ReturnValue As Integer, ByVal SuppliedStringLength As UInteger) As Integer

    End Function

    ''' <summary>
    ''' Loads the specified module into the address space of the calling process
    ''' </summary>
    ''' <param name="lpFileName">The name of the module to load</param>
    ''' <returns>If the function succeeds, the return value is the handle of the module. If the function fails, the return value is NULL.</returns>
    Public Declare Function LoadLibrary Lib "kernel32.dll" (ByVal lpFileName As String) As IntPtr

    ''' <summary>
    ''' Retrieves the address of an exported function or variable from the specified dynamic-link library (DLL)
    ''' </summary>
    ''' <param name="hModule">A handle to the DLL module that contains the function or variable. The LoadLibrary or GetModuleHandle function returns this handle</param>
    ''' <param name="procedureName">The function or variable name, or the function's ordinal value</param>
    Public Declare Function GetProcAddress Lib "kernel32.dll" (ByVal hModule As IntPtr, ByVal procedureName As String) As IntPtr

    ''' <summary>
    ''' Decrements the reference count of the loaded dynamic-link library (DLL) module
    ''' </summary>
    ''' <param name="hModule">A handle to the loaded DLL module</param>
    ''' <returns>If the function succeeds, it returns a nonzero value.</returns>
    Public Declare Function FreeLibrary Lib "kernel32.dll" (ByVal hModule As IntPtr) As IntPtr

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each message is followed by CR LF, so every entry gets its own line.
    ''' </summary>
    Private Sub AddMsg(ByRef S As String)

        Me.richTextBox1.AppendText(S)
        Me.richTextBox1.AppendText(vbCr & vbLf)
    End Sub

    ''' <summary>
    ''' Prints return statuses and values read from the unit.
    ''' </summary>
    Private Sub AddMsg(ByVal i As Integer)
        Me.richTextBox1.AppendText(i.ToString())
        Me.richTextBox1.AppendText(vbCr & vbLf)
    End Sub

    ''' <summary>
    ''' Loads the library at run time and resolves each export by name. All calls share the one
    ''' connection handle p, which is closed before the library is freed.
    ''' </summary>
    Private Sub RunBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RunBtn.Click
        Dim pDLL As IntPtr

        ' A relative path resolves against the current directory, not the executable's folder.
        pDLL = LoadLibrary(DllPath)
        Dim pObjAddr As IntPtr = GetProcAddress(pDLL, "OpenConnection")
        ' Zero when the library or its export is missing, and there is nothing to call.
        If pObjAddr = IntPtr.Zero Then
            MessageBox.Show("Can't load " & DllPath, "Error")
            FreeLibrary(pDLL)
            Exit Sub
        End If

        Dim handleOpen As OpenConnection = DirectCast(Marshal.GetDelegateForFunctionPointer(pObjAddr, GetType(OpenConnection)), OpenConnection)
        Dim newIpAdd As System.Text.StringBuilder = New System.Text.StringBuilder(IpBox.Text)
        Dim newPortAdd As UInteger = Convert.ToUInt32(Port.Value)
        ' p is the connection handle that every later call in this method takes.
        Dim p As IntPtr = handleOpen(newIpAdd, newPortAdd)


        '/*-------------------------------Run new test- turn generator on-------------------------------------------------*/
        Dim dataValue As Integer
        pObjAddr = GetProcAddress(pDLL, "SetValue")
        Dim handleSetValue As SetValue = DirectCast(Marshal.GetDelegateForFunctionPointer(pObjAddr, GetType(SetValue)), SetValue)

        ' The same numbers appear in RunNewBtn_Click under the same names, so keep the two paths
        ' in step.
        Dim genBouncingBoxCmdId As UInteger = 16
        Dim miscStatusCmdId As UInteger = 682
        Dim rxInputCmdId As UInteger = 2713
        Dim eventsFilterCmdId As UInteger = 10882

        ' dataValue is passed ByRef throughout, so getters overwrite it and it must be reset before
        ' each setter.
        dataValue = 1
        AddMsg("Phabrix Old Dll")
        AddMsg("Turn on Generator bouncing box")

        ' CShort throws OverflowException for an ID above 32767. Every ID used here, up to 10882,
        ' fits.
        Dim rv As Integer = handleSetValue(p, CShort(genBouncingBoxCmdId), dataValue)
        ' This path aborts only on a return of 1. The new library's result is checked for 0 and -5
        ' instead.
        If (rv = 1) Then
            MessageBox.Show("Check ip, port", "Error")
            ' The connection and the library are released here too, as at the end.
            Dim handleCloseOnError As CloseConnection = DirectCast(Marshal.GetDelegateForFunctionPointer(GetProcAddress(pDLL, "CloseConnection"), GetType(CloseConnection)), CloseConnection)
            handleCloseOnError(p)
            FreeLibrary(pDLL)
            Exit Sub
        End If

        '/*-----------------------------------get Misc Status Block--------------------------------------------------*/
        AddMsg("Get Misc Status - all pixels")
        pObjAddr = GetProcAddress(pDLL, "GetValue")
        Dim handleGetValue As GetValue = DirectCast(Marshal.GetDelegateForFunctionPointer(pObjAddr, GetType(GetValue)), GetValue)
        handleGetValue(p, CShort(miscStatusCmdId), dataValue)
        Me.AddMsg(dataValue)

        '/*-----------------------------------get slot 1 text such as format info--------------------------------------------------*/
        pObjAddr = GetProcAddress(pDLL, "GetText")
        Dim handleGetText As GetText = DirectCast(Marshal.GetDelegateForFunctionPointer(pObjAddr, GetType(GetText)), GetText)
        ' The capacity 50 must be at least the BufferSize passed, here and in the reuse below.
        Dim sbGetText As New System.Text.StringBuilder(50)

        handleGetText(p, CShort(rxInputCmdId), sbGetText, 50) ' get info from slot 1
        AddMsg("Get RX slot 1 info")
        AddMsg(sbGetText.ToString())

        '/*-----------------------------------get RX input status text such as std standard info--------------------------------------------------*/
        Dim sxInputCmdId As Integer = 565 'RX Slot 1 Input Status
        handleGetText(p, CShort(sxInputCmdId), sbGetText, 50) ' get info from slot 1
        AddMsg("Get SX Input status")
        AddMsg(sbGetText.ToString())

        '/*------------------------------------------------set Rx events filter-------------------------------------------------------*/
        pObjAddr = GetProcAddress(pDLL, "SetText")
        Dim handleSetText As SetText = DirectCast(Marshal.GetDelegateForFunctionPointer(pObjAddr, GetType(SetText)), SetText)
        AddMsg("Setting Rx events filter text to:- Morgan")
        Dim sbSetText As New System.Text.StringBuilder("Morgan")
        handleSetText.Invoke(p, CShort(eventsFilterCmdId), sbSetText)
        AddMsg("Done setting events filter text")

        '/*--------------------------------------get pattern name at specified index--------------------------------------------------------*/
        '/*--------------------------------------getter--------------------------------------------------------*/
        pObjAddr = GetProcAddress(pDLL, "GetItemText")
        Dim handleGetItemText As GetItemText = DirectCast(Marshal.GetDelegateForFunctionPointer(pObjAddr, GetType(GetItemText)), GetItemText)
        ' The same command ID serves GetItemCount, GetItemValue, SetItemValue and SetItemText, so
        ' all of them act on one list.
        Dim cmdIdPatternSel As Integer = 15
        Dim itemIndex As Integer = 5 ' 75% bars
        Dim sbGetItemText As New System.Text.StringBuilder(100)
        handleGetItemText(p, CShort(cmdIdPatternSel), sbGetItemText, 100, itemIndex)
        AddMsg("Get Item Text for COM_GEN1_PATTERN_SEL, e.g. item number 5")
        AddMsg(sbGetItemText.ToString())

        '/*--------------------------------------get Drop Down List(DDL) number of patterns--------------------------------------------------------*/
        '/*--------------------------------------getter--------------------------------------------------------*/
        pObjAddr = GetProcAddress(pDLL, "GetItemCount")
        Dim handleGetItemCount As GetItemCount = DirectCast(Marshal.GetDelegateForFunctionPointer(pObjAddr, GetType(GetItemCount)), GetItemCount)
        handleGetItemCount(p, CShort(cmdIdPatternSel), dataValue)
        AddMsg("Get Item Count for COM_GEN1_PATTERN_SEL")
        AddMsg(dataValue)

        '/*--------------------------------------Get Item Value indexed by combo box item count --------------------------------------------------------*/
        '/*--------------------------------------getter--------------------------------------------------------*/
        pObjAddr = GetProcAddress(pDLL, "GetItemValue")
        Dim handleGetItemValue As GetItemValue = DirectCast(Marshal.GetDelegateForFunctionPointer(pObjAddr, GetType(GetItemValue)), GetItemValue)
        AddMsg("Get Item Value for COM_GEN1_PATTERN_SEL, e.g. item number 5")
        handleGetItemValue(p, CShort(cmdIdPatternSel), dataValue, itemIndex)
        AddMsg(dataValue)

        '/*--------------------------------------Set Item Value indexed by combo box item count --------------------------------------------------------*/
        '/*--------------------------------------setter--------------------------------------------------------*/
        pObjAddr = GetProcAddress(pDLL, "SetItemValue")
        Dim handleSetItemValue As SetItemValue = DirectCast(Marshal.GetDelegateForFunctionPointer(pObjAddr, GetType(SetItemValue)), SetItemValue)
        AddMsg("Set Item Value for COM_GEN1_PATTERN_SEL, e.g. item number 5")
        ' SetItemValue reads dataValue as its input, so it is set just before the call.
        dataValue = 5
        handleSetItemValue(p, CShort(cmdIdPatternSel), dataValue, itemIndex)

        '/*--------------------------------------Set Item Text indexed by combo box item count --------------------------------------------------------*/
        '/*--------------------------------------setter--------------------------------------------------------*/
        AddMsg("Set Item Text for COM_GEN1_PATTERN_SEL, e.g. item number 5 to:- 75%NewerBars")
        pObjAddr = GetProcAddress(pDLL, "SetItemText")
        Dim handleSetItemText As SetItemText = DirectCast(Marshal.GetDelegateForFunctionPointer(pObjAddr, GetType(SetItemText)), SetItemText)
        Dim sbSetItemText As New System.Text.StringBuilder("75NewerBars")
        handleSetItemText(p, CShort(cmdIdPatternSel), sbSetItemText, itemIndex)

        '/*-----------------------------------------------------------get the RX HDMI*-----------------------------------------------------------------*/

        pObjAddr = GetProcAddress(pDLL, "GetLCD")

        Dim handlelcd As GetLCD = DirectCast(Marshal.GetDelegateForFunctionPointer(pObjAddr, GetType(GetLCD)), GetLCD)

        ' VB has no backslash escapes, so this path holds both backslashes exactly as typed.
        Dim sbLcd As New System.Text.StringBuilder(".\\HDMI.bmp")

        '/*-----------------------------------------get RX HDMI LCD*-----------------------------------------------------------------*/
        ' which lcd go see headers
        'typedef enum PhLcdTypesTag
        '{
        '	PH_TX_LCD,
        '	PH_SX_LCD,
        '	PH_RX_LCD,
        '	PH_MIX_VIDEO_PATH_LCD = 6,
        '	PH_MIX_VIDEO_PATH_ONLY_LCD,
        '	PH_GEN_LCD = 11

        'Finding required lcd solves the need for cycling through all slots to establich which is the correct slot at time of call

        AddMsg("Get the RX HDMI LCD")
        ' By the enum above, PH_TX_LCD = 0, PH_SX_LCD = 1 and PH_RX_LCD = 2.
        Dim RxHdmlcd As Integer = 2
        ' The builder carries only the target path. This code writes no file itself, unlike the
        ' new path, which receives the bytes.
        handlelcd(p, RxHdmlcd, sbLcd)
        AddMsg("Done:- Got the RX HDMI LCD")

        '/*-----------------------------------------get SX LCD*-----------------------------------------------------------------*/

        Dim SxLcd As Integer = 1
        AddMsg("Get the SX")
        sbLcd = New System.Text.StringBuilder(".\\SX_LCD.bmp")
        handlelcd(p, SxLcd, sbLcd)
        AddMsg("Done:- Got the SX LCD")

        '/*------------------------------------------------Close Connection-------------------------------------------------------*/

        pObjAddr = GetProcAddress(pDLL, "CloseConnection")

        Dim handleClose As CloseConnection = DirectCast(Marshal.GetDelegateForFunctionPointer(pObjAddr, GetType(CloseConnection)), CloseConnection)

        handleClose(p)

        ' FreeLibrary must stay after CloseConnection, because every delegate above points into
        ' the loaded module.
        FreeLibrary(pDLL)

    End Sub

    ''' <summary>
    ''' Uses the statically imported PhSendMsg, where every call carries the IP and port itself and
    ''' no connection handle is kept.
    ''' </summary>
    Private Sub RunNewBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RunNewBtn.Click

        ' Message types (CommandType), then command ids (CommandId).
        Dim setValueCmdType As UInteger = 5
        Dim getValueCmdType As UInteger = 21
        Dim getTextCmdType As UInteger = 20
        Dim setTextCmdType As UInteger = 6
        Dim getItemStringsCmdType As UInteger = 29
        Dim getItemValuesCmdType As UInteger = 28
        Dim getLcdCmdType As UInteger = 56

        Dim genBouncingBoxCmdId As UInteger = 16
        Dim miscStatusCmdId As UInteger = 682
        Dim rxInputCmdId As UInteger = 2713
        Dim eventsFilterCmdId As UInteger = 10882

        Dim FrArr As Integer()
        Dim FrStrArr As String()
        Dim eLogsArr As String()

        Dim status As Integer
        Dim returnValue As Integer
        Dim buff As String
        Dim objfilestream As FileStream

        '/*--------------------------------------------------------Phabrix--------------------------------------------------------------------------*/

        '/*--------------------------------------------------------Open Connection--------------------------------------------------------------------*/

        Dim IpdAdd As System.Text.StringBuilder = New System.Text.StringBuilder("")
        ' An empty builder passed with length 0 tells the call there is no room for return text.
        Dim inputPath As System.Text.StringBuilder = New System.Text.StringBuilder("")
        Dim IpAd As System.Text.StringBuilder = New System.Text.StringBuilder(Me.IpBox.Text)

        Dim NewIpPort As UInteger = Convert.ToUInt32(Port.Value)
        AddMsg("Phabrix New Dll")
        AddMsg("Turn on generator bouncing box")

        '/*--------------------------------------------Test Pattern Generator Operation Mode=1---------------------------------------------------------------*/
        '/*--------------------------------------------Turn on Generator and see bouncing box--------------------------------------------------------------------------*/
        status = PhSendMsg(IpAd, NewIpPort, setValueCmdType, genBouncingBoxCmdId, 0, 1, IpdAdd, inputPath, returnValue, 0)

        ' 0 is treated as a connection failure and -5 as remote control disabled. Any other result
        ' continues.
        If status = 0 Then
            MessageBox.Show("Check ip, port", "Error")
            Exit Sub
        End If

        If (status = -5) Then
            MessageBox.Show("Remote Control Disabled", "Error")
            Exit Sub
        End If


        AddMsg("Return status")
        AddMsg(status)

        '/*-----------------------------------------------------get Misc Status Block--------------------------------------------------*/
        status = PhSendMsg(IpAd, NewIpPort, getValueCmdType, miscStatusCmdId, 0, 0, IpdAdd, inputPath, returnValue, 0)
        AddMsg("Get Misc Status-All Pixels")

        ' returnValue is shared by all calls, so this prints whatever the latest call left in it.
        AddMsg(returnValue)
        AddMsg("Return status")
        AddMsg(status)

        '/*-------------------------------------------------get picture line number------------------------------------------------------------*/
        Dim getPictureLineNumberCommand As UInteger = 575
        status = PhSendMsg(IpAd, NewIpPort, getValueCmdType, getPictureLineNumberCommand, 0, 0, IpdAdd, inputPath, returnValue, 0)
        AddMsg("Get Picture Line Number")
        AddMsg(returnValue)
        AddMsg("Return status")
        AddMsg(status)

        '/*--------------------------------------------get RX input 1 text such as std standard info-------------------------------------------------*/
        Dim IpText As System.Text.StringBuilder = New System.Text.StringBuilder("")
        ' Capacity 100 matches the SuppliedStringLength of 100, and Text is reused by the next
        ' read.
        Dim Text As System.Text.StringBuilder = New System.Text.StringBuilder(100)
        AddMsg("Get RX input 1 status")
        status = PhSendMsg(IpAd, NewIpPort, getTextCmdType, rxInputCmdId, 0, 0, IpText, Text, returnValue, 100)
        AddMsg("RX Input 1 std=")
        AddMsg(Text.ToString())
        AddMsg("Return status")
        AddMsg(status)

        '/*--------------------------------------------get RX input status text such as std standard info---------------------------------------------*/
        Dim sxInputCmdId As Integer = 565 'RX Slot 1 Input Status
        ' CType to UInteger throws OverflowException on a negative ID.
        status = PhSendMsg(IpAd, NewIpPort, getTextCmdType, CType(sxInputCmdId, UInteger), 0, 0, IpText, Text, returnValue, 100)
        AddMsg("Get SX Input status")
        AddMsg(Text.ToString())

        '/*----------------------------------------change RX event filter---------------------------------------------*/

        Dim rxEvFiltText As System.Text.StringBuilder = New System.Text.StringBuilder("TestingVb")
        Dim rxEvFiltOpBuf As System.Text.StringBuilder = New System.Text.StringBuilder("")
        AddMsg("Change RX Eventsfilter text to:- TestingVb")
        status = PhSendMsg(IpAd, NewIpPort, setTextCmdType, eventsFilterCmdId, 0, 0, rxEvFiltText, rxEvFiltOpBuf, returnValue, 0)
        AddMsg("Return status")
        AddMsg(status)

        '/*----------------------------------------Get Logs-----------------------------------------------------------------------------------------*/
        Dim strLogInipText As System.Text.StringBuilder = New System.Text.StringBuilder("")
        Dim logsOpBuf As System.Text.StringBuilder = New System.Text.StringBuilder(1000)
        Dim getLogCmd As UInteger = 400
        AddMsg("Get Log Strings")
        status = PhSendMsg(IpAd, NewIpPort, getItemStringsCmdType, getLogCmd, 0, 0, strLogInipText, logsOpBuf, returnValue, 1000)
        ' The logs come back as one tab-separated string. "a<tab>b" gives {"a", "b"}, and an empty
        ' reply gives one empty entry.
        eLogsArr = logsOpBuf.ToString().Split(New [Char]() {Microsoft.VisualBasic.ChrW(9)})
        AddMsg("Start printing Log Strings")
        For Each buff In eLogsArr
            AddMsg(buff)
        Next
        AddMsg("End printing Log Strings")
        AddMsg("Return status")
        AddMsg(status)

        '/*------------------------------------------get Generator Frame array---------------------------------------------*/

        Dim GenFrRArrayInText As System.Text.StringBuilder = New System.Text.StringBuilder("")
        Dim GenFrArrayBuf As System.Text.StringBuilder = New System.Text.StringBuilder(500)
        Dim getGeneratorFramRateCmdId As UInteger = 13
        AddMsg("Get Rx Generator Frame Rate Array")
        status = PhSendMsg(IpAd, NewIpPort, getItemValuesCmdType, getGeneratorFramRateCmdId, 0, 0, GenFrRArrayInText, GenFrArrayBuf, returnValue, 500)
        FrStrArr = GenFrArrayBuf.ToString().Split(New [Char]() {Microsoft.VisualBasic.ChrW(9)})
        ' ReDim gives an upper bound, so FrArr has one more slot than there are fields. For
        ' "25<tab>30<tab>" FrStrArr is {"25", "30", ""}, FrArr has 4 slots and only 2 are filled.
        ReDim FrArr(FrStrArr.Length)
        Dim position As Integer = 0
        AddMsg("Return status")
        AddMsg(status)

        ' Frame rates are parsed only when the call returns 1.
        If (status = 1) Then
            AddMsg("Printing Generator frame rate array")
            For Each buff In FrStrArr
                ' Empty fields, such as the one after a trailing tab, are skipped so that position
                ' counts only parsed values.
                If (buff <> "") Then
                    ' Integer.Parse throws FormatException on any non-numeric field.
                    FrArr(position) = Integer.Parse(buff)
                    AddMsg(FrArr(position))
                    position = position + 1
                End If
            Next
        Else
            AddMsg("Can't get Generator frame rate array")
        End If

        '/*------------------------------------------get RX HDMI LCD*-----------------------------------------------------------------*/
        ' which lcd go see headers
        'typedef enum PhLcdTypesTag
        '{
        '	PH_TX_LCD,
        '	PH_SX_LCD,
        '	PH_RX_LCD,
        '	PH_MIX_VIDEO_PATH_LCD = 6,
        '	PH_MIX_VIDEO_PATH_ONLY_LCD,
        '	PH_GEN_LCD = 11

        'Finding required lcd solves the need for cycling through all slots to establish which is the correct slot at time of call

        AddMsg("Get RX HDMI LCD")
        Dim RxHdmlcdInp As System.Text.StringBuilder = New System.Text.StringBuilder("")
        ' The bound 10000000 gives 10,000,001 bytes, and that length is passed as the buffer size.
        ' The same buffer is reused for the second capture.
        Dim RxHdlcdArr(10000000) As Byte
        Dim RxHdmlcd As Integer = 2
        ' For LCD captures the LCD selector goes in DataValue with CommandId 0, and returnValue
        ' receives the byte count that is then written to the file.
        status = PhSendMsg(IpAd, NewIpPort, getLcdCmdType, 0, 0, RxHdmlcd, RxHdmlcdInp, RxHdlcdArr, returnValue, CUInt(RxHdlcdArr.Length))
        ' Only a capture that succeeded (1) set returnValue, so only that one is written.
        If status = 1 Then
            objfilestream = New FileStream("HDMI.bmp", FileMode.Create, FileAccess.Write)
            ' Write throws if returnValue is negative or larger than the buffer. A relative file
            ' name resolves against the current directory.
            objfilestream.Write(RxHdlcdArr, 0, returnValue)
            ' The stream is closed before objfilestream is reassigned for the next file.
            objfilestream.Close()
        End If

        '/*-----------------------------------------get SX LCD*-----------------------------------------------------------------*/

        Dim SxLcd As Integer = 1
        AddMsg("Get SX LCD")
        status = PhSendMsg(IpAd, NewIpPort, getLcdCmdType, 0, 0, SxLcd, RxHdmlcdInp, RxHdlcdArr, returnValue, CUInt(RxHdlcdArr.Length))
        If status = 1 Then
            objfilestream = New FileStream("SX_LCD.bmp", FileMode.Create, FileAccess.Write)
            objfilestream.Write(RxHdlcdArr, 0, returnValue)
            objfilestream.Close()
        End If
        AddMsg("Return status")
        AddMsg(status)

    End Sub


End Class
