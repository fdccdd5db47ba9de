' Windows form that connects to a remote unit by IP address, polls its eye, jitter and error
' readings on a timer, and lets the user switch the unit's logging options and fetch or export its
' event log. A successful connect saves the address under the current user's registry key, and the
' address list is rebuilt from there when the form loads. While connected, Connect.Enabled is
' False; the check-list handlers and the log loader read that as the connection state, so writes
' to the unit happen only between connect and disconnect. RefreshTimer drives UpdateValues,
' guarded by the Updating flag, because DoEvents and message boxes inside it and inside the log
' loader let further ticks arrive.
Imports Microsoft.Win32

Public Class Form1
    ''' <summary>
    ''' Each value is a number of seconds; SetRefreshPeriod multiplies it by 1000 to get the timer
    ''' interval.
    ''' </summary>
    Enum RefreshTimerPeriod
        OneSec = 1
        TwoSec = 2
        FiveSec = 5
        TenSec = 10
    End Enum

    ''' <summary>
    ''' Shared by SaveRemoteIpAddr and LoadIpAddresses; each opens the key itself and closes it
    ''' before returning.
    ''' </summary>
    Dim RegRemoteIpSettings As RegistryKey
    ''' <summary>
    ''' Subkey of HKEY_CURRENT_USER that holds the saved addresses and the selected position.
    ''' </summary>
    Private Const RegistryStr As String = "SOFTWARE\\Mirobex\\SXMonApp"
    ''' <summary>
    ''' Value name holding the combo list position of the last connected address; every other value
    ''' in the key is an AddrN address.
    ''' </summary>
    Private Const SelIndexKey As String = "SelectedIpAddress"
    Private Const UnknownLevel As String = "Unknown"
    Private Const MsgErrorNone As String = "None"

    ''' <summary>
    ''' True for the whole of an UpdateValues pass, so RefreshTimer_Tick skips ticks that arrive
    ''' before the pass ends.
    ''' </summary>
    Private Updating As Boolean = False
    Private LastRefreshTime As Date
    ''' <summary>
    ''' Twelve-hour hours with an AM/PM marker, used for the last-refresh label.
    ''' </summary>
    Public DateFormat As String = "M/d/yyyy hh:mm:ss tt"

    ''' <summary>
    ''' Colour code compared by SetCol; only this exact value turns a label red.
    ''' </summary>
    Private Const SxLightRed As Integer = &HFF0000

    ''' <summary>
    ''' The single connection used for every read and write to the unit.
    ''' </summary>
    Dim SxUnit As New SxConnection

    Private Sub SaveRemoteIpAddr(ByVal AddrStr As String, Selindex As Integer)
        Dim IpAddress As String
        Dim Duplicate As Boolean
        Dim AddrCount As Integer

        ' Opened writable; when the key is absent, it is created and the first address is stored
        ' as Addr0 with no duplicate check needed.
        RegRemoteIpSettings = Registry.CurrentUser.OpenSubKey(RegistryStr, True)
        If RegRemoteIpSettings Is Nothing Then
            RegRemoteIpSettings = Registry.CurrentUser.CreateSubKey(RegistryStr)
            RegRemoteIpSettings.SetValue(SelIndexKey, Selindex)
            RegRemoteIpSettings.SetValue("Addr0", AddrStr)
        Else
            ' The index is written before the duplicate check, so choosing an address already
            ' saved still updates the selection.
            RegRemoteIpSettings.SetValue(SelIndexKey, Selindex)
            ' ValueCount also counts the selection value, so new names are numbered from the full
            ' count: after the first save the values are SelectedIpAddress and Addr0, so the next
            ' new address becomes Addr2 and no Addr1 exists.
            AddrCount = RegRemoteIpSettings.ValueCount
            Dim Keys() As String = RegRemoteIpSettings.GetValueNames()
            Duplicate = False
            ' The selection index is skipped by its name, which the registry may enumerate in any
            ' place. Only the other values are compared as addresses.
            For Each Key In Keys
                ' Within this method IpAddress is the local string, which hides the combo box of
                ' the same name.
                IpAddress = RegRemoteIpSettings.GetValue(Key)
                If Key <> SelIndexKey And AddrStr = IpAddress Then
                    Duplicate = True
                    Exit For
                End If
            Next
            If Not Duplicate Then
                RegRemoteIpSettings.SetValue("Addr" & AddrCount.ToString, AddrStr)
            End If
        End If
        RegRemoteIpSettings.Close()
    End Sub

    ''' <summary>
    ''' Reads addresses back into the combo box in save order and restores the saved selection; when
    ''' the key is absent, the list stays empty.
    ''' </summary>
    Private Sub LoadIpAddresses()
        Dim i As Integer
        RegRemoteIpSettings = Registry.CurrentUser.OpenSubKey(RegistryStr, False)
        If Not RegRemoteIpSettings Is Nothing Then
            Dim AddrCount As Integer = RegRemoteIpSettings.ValueCount
            ' Addresses are listed in the order they were saved, AddrN by N, which stays below
            ' ValueCount.
            For i = 0 To AddrCount - 1
                Dim Addr As Object = RegRemoteIpSettings.GetValue("Addr" & i.ToString)
                ' Absent numbers, such as Addr1 in the case traced in SaveRemoteIpAddr, come back
                ' as Nothing and are skipped, so combo positions follow save order with no gaps.
                If Not Addr Is Nothing Then
                    IpAddress.Items.Add(Addr)
                End If
            Next
            ' The saved index is a position in the combo list. It is applied to the list rebuilt
            ' above in the order the addresses were saved.
            IpAddress.SelectedIndex = RegRemoteIpSettings.GetValue(SelIndexKey)
            RegRemoteIpSettings.Close()
        End If
    End Sub

    ''' <summary>
    ''' Also reached from IpAddress_KeyDown when Enter is pressed.
    ''' </summary>
    Private Sub Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Connect.Click
        Dim Res As Boolean
        Dim IpStr As String = IpAddress.Text.Trim
        Dim itemIndex As Integer
        Res = SxUnit.Connect(IpStr)
        If Res Then
            ' The trimmed text is added only if absent, so the position passed to SaveRemoteIpAddr
            ' below always points at an existing item.
            itemIndex = IpAddress.Items.IndexOf(IpStr)
            If itemIndex = -1 Then
                IpAddress.Items.Add(IpStr)
            End If
            SaveRemoteIpAddr(IpStr, IpAddress.Items.IndexOf(IpStr))
            ' Connect.Enabled False is the connected state that the ItemCheck handlers and
            ' LoadLogBtn_Click test.
            Connect.Enabled = False
            Disconnect.Enabled = Res
            RefreshTimer.Enabled = True
            ' The log lists become usable but stay unchecked until the first UpdateValues pass
            ' fills them from the unit.
            SetEventSetting(True)
        Else
            MsgBox("Failed to connect to remote unit" & Environment.NewLine & "Please check IP address and try again!", MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "Connection Error!")
        End If
    End Sub

    Private Sub Disconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Disconnect.Click
        SxUnit.Close()
        ' Connect is re-enabled before SetEventSetting(False), so the unchecks it makes raise
        ' ItemCheck while the handlers see no connection and send nothing to the unit.
        Connect.Enabled = True
        Disconnect.Enabled = False
        RefreshTimer.Enabled = False
        SetEventSetting(False)
    End Sub

    ''' <summary>
    ''' Resets every reading to its placeholder text; colour 0 is not SxLightRed, so each label
    ''' turns black.
    ''' </summary>
    Private Sub InitialiseUnknown()
        Jitter1_Filter.Text = UnknownLevel
        SetCol(Jitter1_Filter, 0)
        Jitter2_Filter.Text = UnknownLevel
        SetCol(Jitter2_Filter, 0)
        Jitter1_Level.Text = UnknownLevel
        SetCol(Jitter1_Level, 0)
        Jitter2_Level.Text = UnknownLevel
        SetCol(Jitter2_Level, 0)
        Eye_Ampltiude.Text = UnknownLevel
        SetCol(Eye_Ampltiude, 0)
        Eye_Cable_Length.Text = UnknownLevel
        SetCol(Eye_Cable_Length, 0)
        Eye_Fall.Text = UnknownLevel
        SetCol(Eye_Fall, 0)
        Eye_Overshoot.Text = UnknownLevel
        SetCol(Eye_Overshoot, 0)
        Eye_Rise.Text = UnknownLevel
        SetCol(Eye_Rise, 0)
        Eye_Undershoot.Text = UnknownLevel
        SetCol(Eye_Undershoot, 0)
        Eye_Diff.Text = UnknownLevel
        SetCol(Eye_Diff, 0)
        EDH_AP.Text = UnknownLevel
        SetCol(EDH_AP, 0)
        EDH_FF.Text = UnknownLevel
        SetCol(EDH_FF, 0)
        ANC.Text = UnknownLevel
        SetCol(ANC, 0)
        UpdateTime.Text = UnknownLevel
        SetCol(UpdateTime, 0)
        InputStandardLongName.Text = UnknownLevel
        SetCol(InputStandardLongName, 0)
        Total_Events.Text = UnknownLevel
        SetCol(Total_Events, 0)
        MSG_ERROR.Text = MsgErrorNone
        SetCol(MSG_ERROR, 0)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Labels are reset before SetEventSetting(False), which resets them again as part of
        ' clearing the lists.
        InitialiseUnknown()
        SetRefreshPeriod(RefreshTimerPeriod.OneSec)
        SetEventSetting(False)
        Updating = False
        ' Runs last, once the other controls are in their disconnected state.
        LoadIpAddresses()
    End Sub

    ''' <summary>
    ''' With Enable False, all boxes are unchecked and the readings reset; in both cases the buttons
    ''' and lists end enabled exactly when Enable is True.
    ''' </summary>
    Private Sub SetEventSetting(Enable As Boolean)
        VideoStatusLogSettings.Enabled = True
        EyeAndJitterErrors.Enabled = True
        Logging_Enabled.Enabled = True

        If Enable = False Then
            For i = 0 To VideoStatusLogSettings.Items.Count - 1
                VideoStatusLogSettings.SetItemChecked(i, False)
            Next
            For i = 0 To EyeAndJitterErrors.Items.Count - 1
                EyeAndJitterErrors.SetItemChecked(i, False)
            Next
            ' Logging_Enabled is cleared only at item 0, the one item its ItemCheck handler acts
            ' on.
            Logging_Enabled.SetItemChecked(0, False)
            InitialiseUnknown()
        End If

        ClearEventBtn.Enabled = Enable
        LoadLogBtn.Enabled = Enable
        VideoStatusLogSettings.Enabled = Enable
        EyeAndJitterErrors.Enabled = Enable
        Logging_Enabled.Enabled = Enable
    End Sub

    Public Sub SetRefreshPeriod(Period As RefreshTimerPeriod)
        ' For example, FiveSec (5) gives 5000 ms.
        RefreshTimer.Interval = Period * 1000 'in ms
    End Sub

    Private Sub UpdateRefreshTime()
        LastRefreshTime = Date.Now
        UpdateTime.Text = LastRefreshTime.ToString(DateFormat)
    End Sub

    ''' <summary>
    ''' Any colour other than SxLightRed, including 0, gives black.
    ''' </summary>
    Private Sub SetCol(ByRef Lab As Label, ByVal Col As Integer)
        If Col = SxLightRed Then
            Lab.ForeColor = Color.Red
        Else
            Lab.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' One polling pass: reads every reading, colour and logging flag from the unit into the form,
    ''' then the event count and error string, and disconnects if the unit rejected remote control.
    ''' </summary>
    Private Sub UpdateValues()
        Dim EdhCrcEnabled As Boolean
        Dim InputStatusEnabled As Boolean
        Dim EyeAmplitudeErrVisibility As Boolean
        Dim EyeDiffErrVisibility As Boolean
        Dim EyeOvershootErrVisibility As Boolean
        Dim EyeUndershootErrVisibility As Boolean
        Dim EyeFallErrVisibility As Boolean
        Dim EyeRiseErrVisibility As Boolean
        Dim Jitter2ModeVisibility As Boolean
        Dim Jitter1ErrVisibility As Boolean
        Dim Jitter2ErrVisibility As Boolean
        Dim LoggingEnabled As Boolean
        Dim EyeAmpColour As Int32
        Dim EyeRiseColour As Integer
        Dim EyeFallColour As Integer
        Dim EyeDiffColour As Integer
        Dim EyeOverShootColour As Integer
        Dim EyeUnderShootColour As Integer
        Dim EyeCableLenColour As Integer
        Dim Jitter1Colour As Integer
        Dim Jitter2Colour As Integer
        Dim Events As Integer
        Dim OverShootVal As Integer
        Dim UnderShootVal As Integer
        Dim Jitter1Val As Integer
        Dim Jitter2Val As Integer
        ' Set for the whole pass so ticks arriving during DoEvents or the message box below are
        ' skipped.
        Updating = True

        InputStandardLongName.Text = SxUnit.GetSxText(PhSxApi.COM_ANLYS_INP1_LONG_STD)
        Eye_Ampltiude.Text = SxUnit.GetSxValue(PhSxApi.COM_EYE_AMPLITUDE, 0).ToString
        Eye_Rise.Text = SxUnit.GetSxValue(PhSxApi.COM_EYE_RISE_TIME, 0).ToString
        Eye_Fall.Text = SxUnit.GetSxValue(PhSxApi.COM_EYE_FALL_TIME, 0).ToString
        Eye_Diff.Text = SxUnit.GetSxValue(PhSxApi.COM_EYE_DIFF_TIME, 0).ToString
        OverShootVal = SxUnit.GetSxValue(PhSxApi.COM_EYE_OVERSHOOT_TOP, 0)
        ' The value is in tenths, so 123 shows as "12.3".
        Eye_Overshoot.Text = (OverShootVal / 10.0).ToString("0.0")
        ' Also in tenths: 45 shows as "4.5".
        UnderShootVal = SxUnit.GetSxValue(PhSxApi.COM_EYE_OVERSHOOT_BOT, 0)
        Eye_Undershoot.Text = (UnderShootVal / 10.0).ToString("0.0")
        Eye_Cable_Length.Text = SxUnit.GetSxValue(PhSxApi.COM_EYE_CABLE_LENGTH, 0).ToString
        EyeAmpColour = SxUnit.GetSxColour(PhSxApi.COM_EYE_AMPLITUDE)
        EyeRiseColour = SxUnit.GetSxColour(PhSxApi.COM_EYE_RISE_TIME)
        EyeFallColour = SxUnit.GetSxColour(PhSxApi.COM_EYE_FALL_TIME)
        EyeDiffColour = SxUnit.GetSxColour(PhSxApi.COM_EYE_DIFF_TIME)
        EyeOverShootColour = SxUnit.GetSxColour(PhSxApi.COM_EYE_OVERSHOOT_TOP)
        EyeUnderShootColour = SxUnit.GetSxColour(PhSxApi.COM_EYE_OVERSHOOT_BOT)
        EyeCableLenColour = SxUnit.GetSxColour(PhSxApi.COM_EYE_CABLE_LENGTH)

        SetCol(Eye_Ampltiude, EyeAmpColour)
        SetCol(Eye_Rise, EyeRiseColour)
        SetCol(Eye_Fall, EyeFallColour)
        SetCol(Eye_Diff, EyeDiffColour)
        SetCol(Eye_Overshoot, EyeOverShootColour)
        SetCol(Eye_Undershoot, EyeUnderShootColour)
        SetCol(Eye_Cable_Length, EyeCableLenColour)

        ' The numeric result is converted to text on assignment.
        EDH_AP.Text = SxUnit.GetSxValue(PhSxApi.COM_STATUS_CRC_Y_ERRORS, 0)
        EDH_FF.Text = SxUnit.GetSxValue(PhSxApi.COM_STATUS_CRC_CRCB_ERRORS, 0)
        ANC.Text = SxUnit.GetSxValue(PhSxApi.COM_STATUS_ANC_ERRORS, 0)

        Jitter1_Filter.Text = SxUnit.GetSxText(PhSxApi.COM_JITTER_FILTER_1_VALUE)
        Jitter1Val = SxUnit.GetSxValue(PhSxApi.COM_JITTER_1_LEVEL, 0)
        ' A reading of -1 leaves the label showing its last value; otherwise it is in hundredths,
        ' so 150 shows as "1.50".
        If Jitter1Val <> -1 Then
            Jitter1_Level.Text = (Jitter1Val / 100.0).ToString("0.00")
        End If
        Jitter1Colour = SxUnit.GetSxColour(PhSxApi.COM_JITTER_1_LEVEL)
        SetCol(Jitter1_Level, Jitter1Colour)


        ' Jitter-2 is read only when COM_JITTER_2_MODE is visible. Otherwise its box is hidden.
        Jitter2ModeVisibility = SxUnit.GetVisible(PhSxApi.COM_JITTER_2_MODE)
        AdvancedJitterBox.Visible = Jitter2ModeVisibility
        If Jitter2ModeVisibility Then
            Jitter2_Filter.Text = SxUnit.GetSxText(PhSxApi.COM_JITTER_FILTER_2_VALUE)
            Jitter2Val = SxUnit.GetSxValue(PhSxApi.COM_JITTER_2_LEVEL, 0)
            If Jitter2Val <> -1 Then
                Jitter2_Level.Text = (Jitter2Val / 100.0).ToString("0.00")
            End If
            Jitter2Colour = SxUnit.GetSxColour(PhSxApi.COM_JITTER_2_LEVEL)
            SetCol(Jitter2_Level, Jitter2Colour)
        End If

        ' Any nonzero value counts as enabled.
        EdhCrcEnabled = (SxUnit.GetSxValue(PhSxApi.COM_ANLYS_LOG_EDHCRC_ENABLE, 0) <> 0)
        InputStatusEnabled = (SxUnit.GetSxValue(PhSxApi.COM_ANLYS_LOG_INP_STATUS_ENABLE, 0) <> 0)
        ' Box index 0 maps to COM_ANLYS_LOG_INP_STATUS_ENABLE and index 1 to
        ' COM_ANLYS_LOG_EDHCRC_ENABLE. VideoStatusLogSettings_ItemCheck uses the same map.
        VideoStatusLogSettings.SetItemChecked(0, InputStatusEnabled)
        VideoStatusLogSettings.SetItemChecked(1, EdhCrcEnabled)

        EyeRiseErrVisibility = (SxUnit.GetSxValue(PhSxApi.COM_ANLYS_LOG_EYE_RISE_TIME, 0) <> 0)
        EyeFallErrVisibility = (SxUnit.GetSxValue(PhSxApi.COM_ANLYS_LOG_EYE_FALL_TIME, 0) <> 0)
        EyeDiffErrVisibility = (SxUnit.GetSxValue(PhSxApi.COM_ANLYS_LOG_EYE_DIFF_TIME, 0) <> 0)
        EyeAmplitudeErrVisibility = (SxUnit.GetSxValue(PhSxApi.COM_ANLYS_LOG_EYE_AMPLITUDE, 0) <> 0)
        EyeOvershootErrVisibility = (SxUnit.GetSxValue(PhSxApi.COM_ANLYS_LOG_EYE_OVERSHOOT, 0) <> 0)
        EyeUndershootErrVisibility = (SxUnit.GetSxValue(PhSxApi.COM_ANLYS_LOG_EYE_UNDERSHOOT, 0) <> 0)
        Jitter1ErrVisibility = (SxUnit.GetSxValue(PhSxApi.COM_ANLYS_LOG_JITTER_1_ENABLE, 0) <> 0)
        Jitter2ErrVisibility = (SxUnit.GetSxValue(PhSxApi.COM_ANLYS_LOG_JITTER_2_ENABLE, 0) <> 0)

        ' The list positions differ from the read order above; they must match the Select Case in
        ' EyeAndJitterErrors_ItemCheck. A change made here raises ItemCheck, so the handler sends
        ' the same value back to the unit while connected.
        EyeAndJitterErrors.SetItemChecked(0, EyeAmplitudeErrVisibility)
        EyeAndJitterErrors.SetItemChecked(1, EyeOvershootErrVisibility)
        EyeAndJitterErrors.SetItemChecked(2, EyeUndershootErrVisibility)
        EyeAndJitterErrors.SetItemChecked(3, EyeRiseErrVisibility)
        EyeAndJitterErrors.SetItemChecked(4, EyeFallErrVisibility)
        EyeAndJitterErrors.SetItemChecked(5, EyeDiffErrVisibility)
        EyeAndJitterErrors.SetItemChecked(6, Jitter1ErrVisibility)
        EyeAndJitterErrors.SetItemChecked(7, Jitter2ErrVisibility)

        LoggingEnabled = (SxUnit.GetSxValue(PhSxApi.COM_ANLYS_LOG_ENABLE, 0) <> 0)
        Logging_Enabled.SetItemChecked(0, LoggingEnabled)

        ' Only the count is read here; the event texts are fetched by LoadLogBtn_Click.
        Events = SxUnit.GetSxItemCount(PhSxApi.COM_ANLYS_LOG_VIEW)
        Total_Events.Text = Events.ToString
        MSG_ERROR.Text = SxUnit.GetErrorString

        UpdateRefreshTime()

        ' A "NACK" together with RemoteDisabledError means the unit answered but refused remote
        ' control, so the session is closed.
        If (MSG_ERROR.Text = "NACK") And SxUnit.RemoteDisabledError Then
            Dim MsgErr As String = "We connected but the remote unit does not have remote ctrl enabled" & Environment.NewLine & "or lacks the remote option. Disconnecting..." & Environment.NewLine & "Please enable remote and re-connect!"
            Disconnect_Click(Me, EventArgs.Empty)
            ' Lets the form repaint its reset, disconnected state before the modal box blocks.
            Application.DoEvents()
            MsgBox(MsgErr, MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "Remote Control Error!")
        End If
        Updating = False
    End Sub

    ''' <summary>
    ''' Each radio button sets the timer interval for its period, with the enum value in seconds.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        SetRefreshPeriod(RefreshTimerPeriod.TwoSec)
    End Sub
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        SetRefreshPeriod(RefreshTimerPeriod.FiveSec)
    End Sub
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        SetRefreshPeriod(RefreshTimerPeriod.TenSec)
    End Sub
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        SetRefreshPeriod(RefreshTimerPeriod.OneSec)
    End Sub
    Private Sub RefreshTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshTimer.Tick
        ' Skips the tick while a pass is still running.
        If Updating = False Then
            UpdateValues()
        End If
    End Sub

    Private Sub VideoStatusLogSettings_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles VideoStatusLogSettings.ItemCheck
        ' Sends only while connected; e.NewValue is the CheckState about to be applied, sent as 0
        ' for unchecked and 1 for checked.
        If Connect.Enabled = False Then
            If e.Index = 0 Then
                SxUnit.SendSxValue(PhSxApi.COM_ANLYS_LOG_INP_STATUS_ENABLE, 0, e.NewValue)
            ElseIf e.Index = 1 Then
                SxUnit.SendSxValue(PhSxApi.COM_ANLYS_LOG_EDHCRC_ENABLE, 0, e.NewValue)
            End If
        End If
    End Sub


    Private Sub EyeAndJitterErrors_ItemCheck(sender As Object, e As System.Windows.Forms.ItemCheckEventArgs) Handles EyeAndJitterErrors.ItemCheck
        If Connect.Enabled = False Then
            ' Index to command mapping mirrors the order UpdateValues uses at positions 0 to 7.
            Select Case e.Index
                Case 0 : SxUnit.SendSxValue(PhSxApi.COM_ANLYS_LOG_EYE_AMPLITUDE, 0, e.NewValue)
                Case 1 : SxUnit.SendSxValue(PhSxApi.COM_ANLYS_LOG_EYE_OVERSHOOT, 0, e.NewValue)
                Case 2 : SxUnit.SendSxValue(PhSxApi.COM_ANLYS_LOG_EYE_UNDERSHOOT, 0, e.NewValue)
                Case 3 : SxUnit.SendSxValue(PhSxApi.COM_ANLYS_LOG_EYE_RISE_TIME, 0, e.NewValue)
                Case 4 : SxUnit.SendSxValue(PhSxApi.COM_ANLYS_LOG_EYE_FALL_TIME, 0, e.NewValue)
                Case 5 : SxUnit.SendSxValue(PhSxApi.COM_ANLYS_LOG_EYE_DIFF_TIME, 0, e.NewValue)
                Case 6 : SxUnit.SendSxValue(PhSxApi.COM_ANLYS_LOG_JITTER_1_ENABLE, 0, e.NewValue)
                Case 7 : SxUnit.SendSxValue(PhSxApi.COM_ANLYS_LOG_JITTER_2_ENABLE, 0, e.NewValue)
            End Select
        End If
    End Sub

    Private Sub ClearEventBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearEventBtn.Click
        Dim DialogStr As String = "Do you want to clear the event box? (" + Total_Events.Text + " events)"
        ' The count shown comes from the Total_Events label as last refreshed.
        Dim Ret As MsgBoxResult = MsgBox(DialogStr, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "Clear Events")
        If Ret = MsgBoxResult.Yes Then
            EventBox.Items.Clear()
            'Init::Tell Sx unit that buffer has been read at index 0 so it can update new events in it.
            SxUnit.SendSxValue(PhSxApi.COM_ANLYS_LOG_FORCE_CLEAR, 0, 1)
        End If
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Needs more than 22 characters, otherwise returns an empty string. Takes character 0,
    ''' characters 2 to 9, characters 11 to 20, and the trimmed rest from 22, dropping the
    ''' characters at 1, 10 and 21; a 23-character line gives four fields with a last field one
    ''' character long.
    ''' </summary>
    Private Function CSVTransform(ByRef S As String) As String
        CSVTransform = ""
        If S.Length > 22 Then
            CSVTransform = S.Substring(0, 1)
            CSVTransform += ","
            CSVTransform += S.Substring(2, 8)
            CSVTransform += ","
            CSVTransform += S.Substring(11, 10)
            CSVTransform += ","
            CSVTransform += S.Substring(22, S.Length - 22).Trim
        End If
    End Function

    ''' <summary>
    ''' Writes each event line, converted by CSVTransform, to the file the user picks; lines of 22
    ''' characters or fewer come out as empty lines.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim saveFileDialog1 As New SaveFileDialog
        Dim S As String

        saveFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True

        If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim FileName As String = saveFileDialog1.FileName
            Dim OutputString As String
            ' OpenMode.Output replaces any existing file; file number 1 is released by FileClose
            ' after the loop.
            FileOpen(1, FileName, OpenMode.Output)
            For i = 0 To EventBox.Items.Count - 1
                S = EventBox.Items(i)
                OutputString = CSVTransform(S)
                PrintLine(1, OutputString)
            Next
            FileClose(1)
        End If
    End Sub

    Private Sub Logging_Enabled_ItemCheck(sender As Object, e As System.Windows.Forms.ItemCheckEventArgs) Handles Logging_Enabled.ItemCheck
        If Connect.Enabled = False Then
            ' Only item 0 maps to a command.
            If (e.Index = 0) Then
                SxUnit.SendSxValue(PhSxApi.COM_ANLYS_LOG_ENABLE, 0, e.NewValue)
            End If
        End If
    End Sub

    Private Sub EventBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EventBox.SelectedIndexChanged
        ' SelectedIndex is -1 with nothing selected, giving "Selected: 0 of N"; index 4 gives
        ' "Selected: 5 of N".
        Selected_Event.Text = "Selected: " + (EventBox.SelectedIndex + 1).ToString + " of " + EventBox.Items.Count.ToString
    End Sub

    ''' <summary>
    ''' Clears the local list and reads the unit's event log one entry at a time, adding each text
    ''' that is not blank.
    ''' </summary>
    Private Sub LoadLogBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadLogBtn.Click
        Dim Str As String
        Dim Events As Integer = SxUnit.GetSxItemCount(PhSxApi.COM_ANLYS_LOG_VIEW)

        EventBox.Items.Clear()
        Total_Events.Text = Events.ToString
        ' Off while loading, so that a click during DoEvents starts no second load.
        LoadLogBtn.Enabled = False

        ' Indices 0 through Events are read, both ends included.
        For i = 0 To Events
            Str = SxUnit.GetItemText(PhSxApi.COM_ANLYS_LOG_VIEW, i)
            If Str.Trim <> "" Then
                EventBox.Items.Add(Str)
            End If
            ' Keeps the window painting during a long load. Timer ticks can also run UpdateValues
            ' between reads, and a disconnect there ends the load.
            Application.DoEvents()
            If Connect.Enabled Then Exit For
        Next
        ' The button comes back only if still connected; after a disconnect,
        ' SetEventSetting(False) has already turned it off, and it stays off.
        LoadLogBtn.Enabled = Not Connect.Enabled
    End Sub

    Private Sub Event_Group_Box_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Event_Group_Box.Enter

    End Sub

    Private Sub IpAddress_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles IpAddress.KeyDown
        ' Enter runs the same path as the Connect button.
        If e.KeyCode = Keys.Enter Then
            Connect_Click(Me, EventArgs.Empty)
        End If
    End Sub
End Class
