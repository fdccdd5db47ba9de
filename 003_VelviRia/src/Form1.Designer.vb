<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Disconnect = New System.Windows.Forms.Button()
        Me.Connect = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.EventBox = New System.Windows.Forms.ListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ANC = New System.Windows.Forms.Label()
        Me.EDH_FF = New System.Windows.Forms.Label()
        Me.EDH_AP = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.AdvancedJitterBox = New System.Windows.Forms.GroupBox()
        Me.Jitter2_Level = New System.Windows.Forms.Label()
        Me.Jitter2_Filter = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Eye_Rise = New System.Windows.Forms.Label()
        Me.Eye_Fall = New System.Windows.Forms.Label()
        Me.Eye_Cable_Length = New System.Windows.Forms.Label()
        Me.Eye_Undershoot = New System.Windows.Forms.Label()
        Me.Eye_Overshoot = New System.Windows.Forms.Label()
        Me.Eye_Diff = New System.Windows.Forms.Label()
        Me.Eye_Ampltiude = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Total_Events = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.ClearEventBtn = New System.Windows.Forms.Button()
        Me.Logging_Enabled = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.VideoStatusLogSettings = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.EyeAndJitterErrors = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.InputStandardLongName = New System.Windows.Forms.Label()
        Me.Event_Group_Box = New System.Windows.Forms.GroupBox()
        Me.LoadLogBtn = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Jitter1_Level = New System.Windows.Forms.Label()
        Me.Jitter1_Filter = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.UpdateTime = New System.Windows.Forms.Label()
        Me.IpAddress = New System.Windows.Forms.ComboBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.MSG_ERROR = New System.Windows.Forms.Label()
        Me.Selected_Event = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.AdvancedJitterBox.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Event_Group_Box.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.SuspendLayout()
        '
        'Disconnect
        '
        Me.Disconnect.Enabled = False
        Me.Disconnect.Location = New System.Drawing.Point(413, 7)
        Me.Disconnect.Name = "Disconnect"
        Me.Disconnect.Size = New System.Drawing.Size(69, 23)
        Me.Disconnect.TabIndex = 0
        Me.Disconnect.Text = "Disconnect"
        Me.Disconnect.UseVisualStyleBackColor = True
        '
        'Connect
        '
        Me.Connect.Location = New System.Drawing.Point(315, 7)
        Me.Connect.Name = "Connect"
        Me.Connect.Size = New System.Drawing.Size(64, 23)
        Me.Connect.TabIndex = 1
        Me.Connect.Text = "Connect"
        Me.Connect.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Unit Address"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(320, 180)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(162, 44)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Set Refresh Rate(sec)"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(119, 18)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(37, 17)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.Text = "10"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(82, 18)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(31, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "5"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(43, 18)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(31, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(31, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'EventBox
        '
        Me.EventBox.FormattingEnabled = True
        Me.EventBox.Location = New System.Drawing.Point(6, 285)
        Me.EventBox.Name = "EventBox"
        Me.EventBox.Size = New System.Drawing.Size(756, 472)
        Me.EventBox.TabIndex = 12
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ANC)
        Me.GroupBox2.Controls.Add(Me.EDH_FF)
        Me.GroupBox2.Controls.Add(Me.EDH_AP)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(320, 75)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(162, 99)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "CRC Error Counts"
        '
        'ANC
        '
        Me.ANC.AutoSize = True
        Me.ANC.BackColor = System.Drawing.Color.White
        Me.ANC.Location = New System.Drawing.Point(70, 76)
        Me.ANC.Name = "ANC"
        Me.ANC.Size = New System.Drawing.Size(45, 13)
        Me.ANC.TabIndex = 5
        Me.ANC.Text = "Label13"
        '
        'EDH_FF
        '
        Me.EDH_FF.AutoSize = True
        Me.EDH_FF.BackColor = System.Drawing.Color.White
        Me.EDH_FF.Location = New System.Drawing.Point(70, 49)
        Me.EDH_FF.Name = "EDH_FF"
        Me.EDH_FF.Size = New System.Drawing.Size(45, 13)
        Me.EDH_FF.TabIndex = 4
        Me.EDH_FF.Text = "Label12"
        '
        'EDH_AP
        '
        Me.EDH_AP.AutoSize = True
        Me.EDH_AP.BackColor = System.Drawing.Color.White
        Me.EDH_AP.Location = New System.Drawing.Point(70, 22)
        Me.EDH_AP.Name = "EDH_AP"
        Me.EDH_AP.Size = New System.Drawing.Size(45, 13)
        Me.EDH_AP.TabIndex = 3
        Me.EDH_AP.Text = "Label10"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "ANC"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "EDH FF"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "EDH AP"
        '
        'AdvancedJitterBox
        '
        Me.AdvancedJitterBox.Controls.Add(Me.Jitter2_Level)
        Me.AdvancedJitterBox.Controls.Add(Me.Jitter2_Filter)
        Me.AdvancedJitterBox.Controls.Add(Me.Label2)
        Me.AdvancedJitterBox.Controls.Add(Me.Label11)
        Me.AdvancedJitterBox.Location = New System.Drawing.Point(186, 75)
        Me.AdvancedJitterBox.Name = "AdvancedJitterBox"
        Me.AdvancedJitterBox.Size = New System.Drawing.Size(128, 76)
        Me.AdvancedJitterBox.TabIndex = 17
        Me.AdvancedJitterBox.TabStop = False
        Me.AdvancedJitterBox.Text = "Jitter-2 Readings"
        '
        'Jitter2_Level
        '
        Me.Jitter2_Level.AutoSize = True
        Me.Jitter2_Level.BackColor = System.Drawing.Color.White
        Me.Jitter2_Level.Location = New System.Drawing.Point(70, 49)
        Me.Jitter2_Level.Name = "Jitter2_Level"
        Me.Jitter2_Level.Size = New System.Drawing.Size(45, 13)
        Me.Jitter2_Level.TabIndex = 3
        Me.Jitter2_Level.Text = "Label17"
        '
        'Jitter2_Filter
        '
        Me.Jitter2_Filter.AutoSize = True
        Me.Jitter2_Filter.BackColor = System.Drawing.Color.White
        Me.Jitter2_Filter.Location = New System.Drawing.Point(70, 22)
        Me.Jitter2_Filter.Name = "Jitter2_Filter"
        Me.Jitter2_Filter.Size = New System.Drawing.Size(45, 13)
        Me.Jitter2_Filter.TabIndex = 2
        Me.Jitter2_Filter.Text = "Label16"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "LEVEL (UI)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "FILTER"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Eye_Rise)
        Me.GroupBox5.Controls.Add(Me.Eye_Fall)
        Me.GroupBox5.Controls.Add(Me.Eye_Cable_Length)
        Me.GroupBox5.Controls.Add(Me.Eye_Undershoot)
        Me.GroupBox5.Controls.Add(Me.Eye_Overshoot)
        Me.GroupBox5.Controls.Add(Me.Eye_Diff)
        Me.GroupBox5.Controls.Add(Me.Eye_Ampltiude)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 151)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(311, 123)
        Me.GroupBox5.TabIndex = 18
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Eye Readings"
        '
        'Eye_Rise
        '
        Me.Eye_Rise.AutoSize = True
        Me.Eye_Rise.BackColor = System.Drawing.Color.White
        Me.Eye_Rise.Location = New System.Drawing.Point(97, 51)
        Me.Eye_Rise.Name = "Eye_Rise"
        Me.Eye_Rise.Size = New System.Drawing.Size(45, 13)
        Me.Eye_Rise.TabIndex = 13
        Me.Eye_Rise.Text = "Label31"
        '
        'Eye_Fall
        '
        Me.Eye_Fall.AutoSize = True
        Me.Eye_Fall.BackColor = System.Drawing.Color.White
        Me.Eye_Fall.Location = New System.Drawing.Point(97, 74)
        Me.Eye_Fall.Name = "Eye_Fall"
        Me.Eye_Fall.Size = New System.Drawing.Size(45, 13)
        Me.Eye_Fall.TabIndex = 12
        Me.Eye_Fall.Text = "Label30"
        '
        'Eye_Cable_Length
        '
        Me.Eye_Cable_Length.AutoSize = True
        Me.Eye_Cable_Length.BackColor = System.Drawing.Color.White
        Me.Eye_Cable_Length.Location = New System.Drawing.Point(97, 102)
        Me.Eye_Cable_Length.Name = "Eye_Cable_Length"
        Me.Eye_Cable_Length.Size = New System.Drawing.Size(45, 13)
        Me.Eye_Cable_Length.TabIndex = 11
        Me.Eye_Cable_Length.Text = "Label29"
        '
        'Eye_Undershoot
        '
        Me.Eye_Undershoot.AutoSize = True
        Me.Eye_Undershoot.BackColor = System.Drawing.Color.White
        Me.Eye_Undershoot.Location = New System.Drawing.Point(252, 74)
        Me.Eye_Undershoot.Name = "Eye_Undershoot"
        Me.Eye_Undershoot.Size = New System.Drawing.Size(45, 13)
        Me.Eye_Undershoot.TabIndex = 10
        Me.Eye_Undershoot.Text = "Label28"
        '
        'Eye_Overshoot
        '
        Me.Eye_Overshoot.AutoSize = True
        Me.Eye_Overshoot.BackColor = System.Drawing.Color.White
        Me.Eye_Overshoot.Location = New System.Drawing.Point(252, 51)
        Me.Eye_Overshoot.Name = "Eye_Overshoot"
        Me.Eye_Overshoot.Size = New System.Drawing.Size(45, 13)
        Me.Eye_Overshoot.TabIndex = 9
        Me.Eye_Overshoot.Text = "Label27"
        '
        'Eye_Diff
        '
        Me.Eye_Diff.AutoSize = True
        Me.Eye_Diff.BackColor = System.Drawing.Color.White
        Me.Eye_Diff.Location = New System.Drawing.Point(252, 26)
        Me.Eye_Diff.Name = "Eye_Diff"
        Me.Eye_Diff.Size = New System.Drawing.Size(45, 13)
        Me.Eye_Diff.TabIndex = 8
        Me.Eye_Diff.Text = "Label26"
        '
        'Eye_Ampltiude
        '
        Me.Eye_Ampltiude.AutoSize = True
        Me.Eye_Ampltiude.BackColor = System.Drawing.Color.White
        Me.Eye_Ampltiude.Location = New System.Drawing.Point(97, 26)
        Me.Eye_Ampltiude.Name = "Eye_Ampltiude"
        Me.Eye_Ampltiude.Size = New System.Drawing.Size(45, 13)
        Me.Eye_Ampltiude.TabIndex = 7
        Me.Eye_Ampltiude.Text = "Label25"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 102)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(88, 13)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "CABLE LENGTH"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(155, 74)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 13)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "UNDERSHOOT"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(157, 51)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(75, 13)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "OVERSHOOT"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(157, 26)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(30, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "DIFF"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 74)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(54, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "FALL (pS)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 51)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(54, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "RISE (pS)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 26)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(93, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "AMPLITUDE (mV)"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.DarkGray
        Me.GroupBox6.Controls.Add(Me.GroupBox7)
        Me.GroupBox6.Controls.Add(Me.GroupBox11)
        Me.GroupBox6.Controls.Add(Me.GroupBox10)
        Me.GroupBox6.Controls.Add(Me.GroupBox9)
        Me.GroupBox6.Location = New System.Drawing.Point(488, 7)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(274, 267)
        Me.GroupBox6.TabIndex = 19
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Event Settings on SX"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Total_Events)
        Me.GroupBox7.Location = New System.Drawing.Point(164, 108)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(106, 63)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Total No. Events"
        '
        'Total_Events
        '
        Me.Total_Events.AutoSize = True
        Me.Total_Events.BackColor = System.Drawing.Color.White
        Me.Total_Events.Location = New System.Drawing.Point(6, 25)
        Me.Total_Events.Name = "Total_Events"
        Me.Total_Events.Size = New System.Drawing.Size(39, 13)
        Me.Total_Events.TabIndex = 6
        Me.Total_Events.Text = "Label3"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.ClearEventBtn)
        Me.GroupBox11.Controls.Add(Me.Logging_Enabled)
        Me.GroupBox11.Location = New System.Drawing.Point(164, 185)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(106, 75)
        Me.GroupBox11.TabIndex = 3
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Logging"
        '
        'ClearEventBtn
        '
        Me.ClearEventBtn.Location = New System.Drawing.Point(6, 44)
        Me.ClearEventBtn.Name = "ClearEventBtn"
        Me.ClearEventBtn.Size = New System.Drawing.Size(62, 23)
        Me.ClearEventBtn.TabIndex = 1
        Me.ClearEventBtn.Text = "Clear"
        Me.ClearEventBtn.UseVisualStyleBackColor = True
        '
        'Logging_Enabled
        '
        Me.Logging_Enabled.FormattingEnabled = True
        Me.Logging_Enabled.Items.AddRange(New Object() {"Enable"})
        Me.Logging_Enabled.Location = New System.Drawing.Point(6, 19)
        Me.Logging_Enabled.Name = "Logging_Enabled"
        Me.Logging_Enabled.Size = New System.Drawing.Size(88, 19)
        Me.Logging_Enabled.TabIndex = 0
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.VideoStatusLogSettings)
        Me.GroupBox10.Location = New System.Drawing.Point(13, 19)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(112, 73)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Video Status"
        '
        'VideoStatusLogSettings
        '
        Me.VideoStatusLogSettings.FormattingEnabled = True
        Me.VideoStatusLogSettings.Items.AddRange(New Object() {"Input Status", "EHC/CRC"})
        Me.VideoStatusLogSettings.Location = New System.Drawing.Point(6, 16)
        Me.VideoStatusLogSettings.Name = "VideoStatusLogSettings"
        Me.VideoStatusLogSettings.Size = New System.Drawing.Size(96, 49)
        Me.VideoStatusLogSettings.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.EyeAndJitterErrors)
        Me.GroupBox9.Location = New System.Drawing.Point(13, 108)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(145, 150)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Eye/Jitter"
        '
        'EyeAndJitterErrors
        '
        Me.EyeAndJitterErrors.FormattingEnabled = True
        Me.EyeAndJitterErrors.Items.AddRange(New Object() {"Eye Amplitude", "Eye Overshoot", "Eye Undershoot", "Eye Rise Time", "Eye Fall Time", "Eye Rise-Fall Time", "Jitter-1 Errors", "Jitter-2 Errors"})
        Me.EyeAndJitterErrors.Location = New System.Drawing.Point(12, 19)
        Me.EyeAndJitterErrors.Name = "EyeAndJitterErrors"
        Me.EyeAndJitterErrors.Size = New System.Drawing.Size(120, 124)
        Me.EyeAndJitterErrors.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.InputStandardLongName)
        Me.GroupBox8.Location = New System.Drawing.Point(186, 29)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(193, 40)
        Me.GroupBox8.TabIndex = 20
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Input Standard"
        '
        'InputStandardLongName
        '
        Me.InputStandardLongName.AutoSize = True
        Me.InputStandardLongName.BackColor = System.Drawing.Color.White
        Me.InputStandardLongName.Location = New System.Drawing.Point(17, 16)
        Me.InputStandardLongName.Name = "InputStandardLongName"
        Me.InputStandardLongName.Size = New System.Drawing.Size(39, 13)
        Me.InputStandardLongName.TabIndex = 4
        Me.InputStandardLongName.Text = "Label8"
        '
        'Event_Group_Box
        '
        Me.Event_Group_Box.Controls.Add(Me.LoadLogBtn)
        Me.Event_Group_Box.Controls.Add(Me.Button4)
        Me.Event_Group_Box.Location = New System.Drawing.Point(315, 230)
        Me.Event_Group_Box.Name = "Event_Group_Box"
        Me.Event_Group_Box.Size = New System.Drawing.Size(167, 44)
        Me.Event_Group_Box.TabIndex = 21
        Me.Event_Group_Box.TabStop = False
        Me.Event_Group_Box.Text = "Event Log"
        '
        'LoadLogBtn
        '
        Me.LoadLogBtn.Location = New System.Drawing.Point(11, 14)
        Me.LoadLogBtn.Name = "LoadLogBtn"
        Me.LoadLogBtn.Size = New System.Drawing.Size(47, 23)
        Me.LoadLogBtn.TabIndex = 3
        Me.LoadLogBtn.Text = "Load"
        Me.LoadLogBtn.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(69, 13)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(82, 23)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "Save To File"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Jitter1_Level)
        Me.GroupBox3.Controls.Add(Me.Jitter1_Filter)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 73)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(128, 76)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Jitter-1 Readings"
        '
        'Jitter1_Level
        '
        Me.Jitter1_Level.AutoSize = True
        Me.Jitter1_Level.BackColor = System.Drawing.Color.White
        Me.Jitter1_Level.Location = New System.Drawing.Point(70, 49)
        Me.Jitter1_Level.Name = "Jitter1_Level"
        Me.Jitter1_Level.Size = New System.Drawing.Size(39, 13)
        Me.Jitter1_Level.TabIndex = 3
        Me.Jitter1_Level.Text = "Label8"
        '
        'Jitter1_Filter
        '
        Me.Jitter1_Filter.AutoSize = True
        Me.Jitter1_Filter.BackColor = System.Drawing.Color.White
        Me.Jitter1_Filter.Location = New System.Drawing.Point(70, 22)
        Me.Jitter1_Filter.Name = "Jitter1_Filter"
        Me.Jitter1_Filter.Size = New System.Drawing.Size(39, 13)
        Me.Jitter1_Filter.TabIndex = 2
        Me.Jitter1_Filter.Text = "Label9"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(13, 49)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "LEVEL (UI)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(13, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "FILTER"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.UpdateTime)
        Me.GroupBox13.Location = New System.Drawing.Point(6, 31)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(174, 36)
        Me.GroupBox13.TabIndex = 21
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Last Update Time"
        '
        'UpdateTime
        '
        Me.UpdateTime.AutoSize = True
        Me.UpdateTime.BackColor = System.Drawing.Color.White
        Me.UpdateTime.Location = New System.Drawing.Point(18, 16)
        Me.UpdateTime.Name = "UpdateTime"
        Me.UpdateTime.Size = New System.Drawing.Size(39, 13)
        Me.UpdateTime.TabIndex = 3
        Me.UpdateTime.Text = "Label9"
        '
        'IpAddress
        '
        Me.IpAddress.FormattingEnabled = True
        Me.IpAddress.Location = New System.Drawing.Point(82, 4)
        Me.IpAddress.Name = "IpAddress"
        Me.IpAddress.Size = New System.Drawing.Size(227, 21)
        Me.IpAddress.TabIndex = 22
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.MSG_ERROR)
        Me.GroupBox14.Location = New System.Drawing.Point(384, 29)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(98, 40)
        Me.GroupBox14.TabIndex = 23
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "MSG ERROR"
        '
        'MSG_ERROR
        '
        Me.MSG_ERROR.AutoSize = True
        Me.MSG_ERROR.BackColor = System.Drawing.Color.White
        Me.MSG_ERROR.Location = New System.Drawing.Point(15, 20)
        Me.MSG_ERROR.Name = "MSG_ERROR"
        Me.MSG_ERROR.Size = New System.Drawing.Size(39, 13)
        Me.MSG_ERROR.TabIndex = 5
        Me.MSG_ERROR.Text = "Label8"
        '
        'Selected_Event
        '
        Me.Selected_Event.AutoSize = True
        Me.Selected_Event.Location = New System.Drawing.Point(649, 766)
        Me.Selected_Event.Name = "Selected_Event"
        Me.Selected_Event.Size = New System.Drawing.Size(82, 13)
        Me.Selected_Event.TabIndex = 24
        Me.Selected_Event.Text = "Selected: 0 of 0"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(762, 788)
        Me.Controls.Add(Me.Selected_Event)
        Me.Controls.Add(Me.GroupBox14)
        Me.Controls.Add(Me.IpAddress)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Event_Group_Box)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.AdvancedJitterBox)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.EventBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Connect)
        Me.Controls.Add(Me.Disconnect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Form1"
        Me.Text = "Mirobex Sx/Rx Eye and Jitter Monitor v1.0"
        Me.TransparencyKey = System.Drawing.Color.DimGray
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.AdvancedJitterBox.ResumeLayout(False)
        Me.AdvancedJitterBox.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.Event_Group_Box.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Disconnect As System.Windows.Forms.Button
    Friend WithEvents Connect As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents EventBox As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents EDH_AP As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ANC As System.Windows.Forms.Label
    Friend WithEvents EDH_FF As System.Windows.Forms.Label
    Friend WithEvents AdvancedJitterBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Jitter2_Level As System.Windows.Forms.Label
    Friend WithEvents Jitter2_Filter As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Eye_Rise As System.Windows.Forms.Label
    Friend WithEvents Eye_Fall As System.Windows.Forms.Label
    Friend WithEvents Eye_Cable_Length As System.Windows.Forms.Label
    Friend WithEvents Eye_Undershoot As System.Windows.Forms.Label
    Friend WithEvents Eye_Overshoot As System.Windows.Forms.Label
    Friend WithEvents Eye_Diff As System.Windows.Forms.Label
    Friend WithEvents Eye_Ampltiude As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents EyeAndJitterErrors As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents ClearEventBtn As System.Windows.Forms.Button
    Friend WithEvents Logging_Enabled As System.Windows.Forms.CheckedListBox
    Friend WithEvents VideoStatusLogSettings As System.Windows.Forms.CheckedListBox
    Friend WithEvents Event_Group_Box As System.Windows.Forms.GroupBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Jitter1_Level As System.Windows.Forms.Label
    Friend WithEvents Jitter1_Filter As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents UpdateTime As System.Windows.Forms.Label
    Friend WithEvents InputStandardLongName As System.Windows.Forms.Label
    Friend WithEvents IpAddress As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents MSG_ERROR As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Total_Events As System.Windows.Forms.Label
    Friend WithEvents Selected_Event As System.Windows.Forms.Label
    Friend WithEvents LoadLogBtn As System.Windows.Forms.Button

End Class
