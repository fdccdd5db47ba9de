''' <summary>
''' Defines a flat table of named Integer codes, each a Public Const written in hexadecimal, with no
''' methods, fields or state; callers pass or compare these names instead of bare numbers. Names
''' that share a prefix such as COM_GEN, COM_ANLYS, COM_STATUS, COM_INFO, COM_NETWORK, COM_SCRIPTS
''' or CMD_EXT_LCD mostly occupy their own numeric band. Declaration order does not follow numeric
''' order, so names that sit together in the source can be far apart in value. Many per-channel
''' families are laid out arithmetically, so a code can be computed from its group, pair and side
''' indices. Because Const values are compiled into every caller, changing one means rebuilding each
''' project that reads it, and a few names share one number.
''' </summary>
Public Class PhSxApi
    ''' <summary>
    ''' The COM_SPKR_ names fill the unbroken run &amp;H21C through &amp;H222 (BALANCE, LEVEL, MUTE,
    ''' MUTE_ON_PHONES, SOURCE, SOURCE_INP, SOURCE_OUT), though they are declared out of that order,
    ''' so any new code placed inside that run would collide with one of them.
    ''' </summary>
    Public Const COM_SPKR_LEVEL As Integer = &H21D
    Public Const COM_SPKR_MUTE As Integer = &H21E
    Public Const COM_SPKR_SOURCE As Integer = &H220
    ''' <summary>
    ''' COM_GEN_AUDIO_ON_Gn equals &amp;H88 + n for n = 1 to 4, so G4 gives &amp;H88 + 4 = &amp;H8C.
    ''' COM_GEN_AUDIO_MASTER_LEVEL takes &amp;H88 just below G1, and COM_GEN_AUDIO_ON_TEXT takes
    ''' &amp;H8D just above G4.
    ''' </summary>
    Public Const COM_GEN_AUDIO_ON_G1 As Integer = &H89
    ''' <summary>
    ''' Every SOURCE code follows &amp;H91 + 4*(group-1) + 2*(pair-1) + side, with L as 0 and R as
    ''' 1, so the sixteen codes fill &amp;H91 to &amp;HA0 without gaps. For example, G3_P2_R is
    ''' &amp;H91 + 8 + 2 + 1 = &amp;H9C. The SUBSOURCE lines declared between these do not break the
    ''' rule.
    ''' </summary>
    Public Const COM_GEN_AUDIO_SOURCE_G1_P1_L As Integer = &H91
    Public Const COM_GEN_AUDIO_SOURCE_G1_P1_R As Integer = &H92
    ''' <summary>
    ''' SUBSOURCE codes use the same group, pair and side layout from base &amp;HA1, so each one is
    ''' its SOURCE code plus &amp;H10: G4_P2_R is &amp;HA0 + &amp;H10 = &amp;HB0. The sixteen codes
    ''' &amp;HA1 to &amp;HB0 are split across two places in the declarations.
    ''' </summary>
    Public Const COM_GEN_AUDIO_SUBSOURCE_G1_P1_L As Integer = &HA1
    Public Const COM_GEN_AUDIO_SOURCE_G1_P2_L As Integer = &H93
    Public Const COM_GEN_AUDIO_SOURCE_G1_P2_R As Integer = &H94
    Public Const COM_GEN_AUDIO_SUBSOURCE_G1_P2_L As Integer = &HA3
    Public Const COM_GEN_AUDIO_SUBSOURCE_G1_P2_R As Integer = &HA4
    Public Const COM_GEN_AUDIO_ON_G2 As Integer = &H8A
    Public Const COM_GEN_AUDIO_SOURCE_G2_P1_L As Integer = &H95
    Public Const COM_GEN_AUDIO_SOURCE_G2_P1_R As Integer = &H96
    Public Const COM_GEN_AUDIO_SUBSOURCE_G2_P1_L As Integer = &HA5
    Public Const COM_GEN_AUDIO_SUBSOURCE_G2_P1_R As Integer = &HA6
    Public Const COM_GEN_AUDIO_SOURCE_G2_P2_L As Integer = &H97
    Public Const COM_GEN_AUDIO_SOURCE_G2_P2_R As Integer = &H98
    Public Const COM_GEN_AUDIO_SUBSOURCE_G2_P2_L As Integer = &HA7
    Public Const COM_GEN_AUDIO_SUBSOURCE_G2_P2_R As Integer = &HA8
    Public Const COM_GEN_AUDIO_ON_G3 As Integer = &H8B
    Public Const COM_GEN_AUDIO_SOURCE_G3_P1_L As Integer = &H99
    Public Const COM_GEN_AUDIO_SOURCE_G3_P1_R As Integer = &H9A
    Public Const COM_GEN_AUDIO_SOURCE_G3_P2_L As Integer = &H9B
    Public Const COM_GEN_AUDIO_SOURCE_G3_P2_R As Integer = &H9C
    Public Const COM_GEN_AUDIO_ON_G4 As Integer = &H8C
    Public Const COM_GEN_AUDIO_SOURCE_G4_P1_L As Integer = &H9D
    Public Const COM_GEN_AUDIO_SOURCE_G4_P1_R As Integer = &H9E
    Public Const COM_GEN_AUDIO_SOURCE_G4_P2_L As Integer = &H9F
    Public Const COM_GEN_AUDIO_SOURCE_G4_P2_R As Integer = &HA0
    ''' <summary>
    ''' The COM_GEN1_ basics sit low in the table, from &amp;HA to &amp;H26. The gaps at &amp;H10,
    ''' &amp;H12 and &amp;H17 to &amp;H1A have no name, and the COM_GEN_IMAGEFILE_INFO_ run and
    ''' COM_GEN2_OUT_LINE fall inside this span.
    ''' </summary>
    Public Const COM_GEN1_ERROR_RATE As Integer = &H16
    ''' <summary>
    ''' The GEN1 ident settings take the unbroken run &amp;H32 (ON) to &amp;H39 (COLOUR), with
    ''' FILENAME declared later at &amp;H36. The GEN2 ident settings live at &amp;H32E to &amp;H334
    ''' in another order, so no single offset maps one set to the other: TEXT moves by &amp;H331 -
    ''' &amp;H34 = &amp;H2FD, but COLOUR moves by &amp;H332 - &amp;H39 = &amp;H2F9.
    ''' </summary>
    Public Const COM_GEN1_IDENT_COLOUR As Integer = &H39
    Public Const COM_GEN1_IDENT_FONT_NAME As Integer = &H37
    Public Const COM_GEN1_IDENT_FONT_SIZE As Integer = &H38
    Public Const COM_GEN1_IDENT_ON As Integer = &H32
    Public Const COM_GEN1_IDENT_POSITION As Integer = &H35
    Public Const COM_GEN1_IDENT_TEXT As Integer = &H34
    Public Const COM_GEN1_IDENT_TYPE As Integer = &H33
    Public Const COM_GEN1_LINES As Integer = &HC
    Public Const COM_GEN1_OUT_ENABLE As Integer = &HA
    Public Const COM_GEN1_PATTERN_SEL As Integer = &HF
    Public Const COM_GEN1_RATE As Integer = &HD
    ''' <summary>
    ''' The four COM_GEN_REF_ codes run in a row: SOURCE is &amp;H28, DELAY_US is &amp;H29,
    ''' DELAY_PIXELS is &amp;H2A and DELAY_LINES is &amp;H2B, in the reverse of their declaration
    ''' order.
    ''' </summary>
    Public Const COM_GEN_REF_DELAY_LINES As Integer = &H2B
    Public Const COM_GEN_REF_DELAY_PIXELS As Integer = &H2A
    Public Const COM_GEN_REF_DELAY_US As Integer = &H29
    Public Const COM_GEN_REF_SOURCE As Integer = &H28
    Public Const COM_GEN1_USER_FILE_SEL As Integer = &H11
    ''' <summary>
    ''' The *_TAB_SELECT codes and COM_DIALOG_MAIN fill &amp;H1 through &amp;H8 with no gaps:
    ''' DIALOG_MAIN, MAIN, GENERATOR, MONITOR, STATUS, SETUP, LOGGING and AUDIO.
    ''' COM_REMOTE_TAB_SELECT is the one exception, at &amp;H177 next to COM_REMOTE_CONNECTIONS.
    ''' </summary>
    Public Const COM_GENERATOR_TAB_SELECT As Integer = &H3
    ''' <summary>
    ''' The COM_INFO_ band spans &amp;HF0 to &amp;H11E. BATTERY_LEVEL and BATTERY_STATE take the
    ''' first two codes, and BATTERY_LOG sits apart at &amp;HF6, between the calibrate pair
    ''' &amp;HF4/&amp;HF5 and the date codes.
    ''' </summary>
    Public Const COM_INFO_BATTERY_LEVEL As Integer = &HF0
    Public Const COM_INFO_BOOT_VERSION As Integer = &HF3
    Public Const COM_INFO_MAC_ADDRESS As Integer = &H110
    Public Const COM_INFO_OS_DATE As Integer = &H113
    Public Const COM_INFO_SERIAL_NO As Integer = &H116
    Public Const COM_INFO_VERSION As Integer = &H11D
    Public Const COM_MAIN_TAB_SELECT As Integer = &H2
    ''' <summary>
    ''' The GEN memory codes run &amp;H131 to &amp;H134 (VIDEO_1, REF, AUDIO, ANC) and the ANLYS
    ''' memory codes run &amp;H136 to &amp;H139 (VIDEO, AUDIO, ANC, EYE_JITTER). AUDIO and ANC sit 4
    ''' above their GEN partners (&amp;H133 to &amp;H137, &amp;H134 to &amp;H138), but VIDEO sits 5
    ''' above GEN_VIDEO_1, so no one offset links the two sets.
    ''' </summary>
    Public Const COM_MEMORY_ANLYS_ANC As Integer = &H138
    Public Const COM_MEMORY_ANLYS_AUDIO As Integer = &H137
    Public Const COM_MEMORY_ANLYS_VIDEO As Integer = &H136
    Public Const COM_MEMORY_CLEAR As Integer = &H128
    Public Const COM_MEMORY_GEN_ANC As Integer = &H134
    Public Const COM_MEMORY_GEN_AUDIO As Integer = &H133
    Public Const COM_MEMORY_GEN_REF As Integer = &H132
    Public Const COM_MEMORY_GEN_VIDEO_1 As Integer = &H131
    Public Const COM_MEMORY_NAME As Integer = &H126
    Public Const COM_MEMORY_RECALL As Integer = &H125
    Public Const COM_MEMORY_SAVE As Integer = &H123
    Public Const COM_MEMORY_SEL As Integer = &H122
    ''' <summary>
    ''' The COM_NETWORK_ band runs without gaps from &amp;H154 (DHCP) to &amp;H16B (APPLY), and
    ''' COM_REMOTE_DISABLE_KEYBOARD follows at &amp;H16C.
    ''' </summary>
    Public Const COM_NETWORK_DHCP As Integer = &H154
    ''' <summary>
    ''' Each four-part address setting takes four consecutive codes, with part n at base + n - 1.
    ''' The four blocks sit back to back in the order DNS &amp;H159, GATEWAY &amp;H15D, IP &amp;H161
    ''' and MASK &amp;H165, so code = &amp;H159 + 4*block + (n-1). For example, MASK_4 is &amp;H159
    ''' + 12 + 3 = &amp;H168.
    ''' </summary>
    Public Const COM_NETWORK_GATEWAY_1 As Integer = &H15D
    Public Const COM_NETWORK_GATEWAY_2 As Integer = &H15E
    Public Const COM_NETWORK_GATEWAY_3 As Integer = &H15F
    Public Const COM_NETWORK_GATEWAY_4 As Integer = &H160
    Public Const COM_NETWORK_IP_1 As Integer = &H161
    Public Const COM_NETWORK_IP_2 As Integer = &H162
    Public Const COM_NETWORK_IP_3 As Integer = &H163
    Public Const COM_NETWORK_IP_4 As Integer = &H164
    Public Const COM_NETWORK_MASK_1 As Integer = &H165
    Public Const COM_NETWORK_MASK_2 As Integer = &H166
    Public Const COM_NETWORK_MASK_3 As Integer = &H167
    Public Const COM_NETWORK_MASK_4 As Integer = &H168
    Public Const COM_SETUP_TAB_SELECT As Integer = &H6
    Public Const COM_MONITOR_TAB_SELECT As Integer = &H4
    ''' <summary>
    ''' This name fills the slot between SUBSOURCE_G1_P1_L (&amp;HA1) and SUBSOURCE_G1_P2_L
    ''' (&amp;HA3). The G3 and G4 SUBSOURCE codes that follow complete the run &amp;HA1 to &amp;HB0
    ''' declared earlier.
    ''' </summary>
    Public Const COM_GEN_AUDIO_SUBSOURCE_G1_P1_R As Integer = &HA2
    Public Const COM_GEN_AUDIO_SUBSOURCE_G3_P1_L As Integer = &HA9
    Public Const COM_GEN_AUDIO_SUBSOURCE_G3_P1_R As Integer = &HAA
    Public Const COM_GEN_AUDIO_SUBSOURCE_G3_P2_L As Integer = &HAB
    Public Const COM_GEN_AUDIO_SUBSOURCE_G3_P2_R As Integer = &HAC
    Public Const COM_GEN_AUDIO_SUBSOURCE_G4_P1_L As Integer = &HAD
    Public Const COM_GEN_AUDIO_SUBSOURCE_G4_P1_R As Integer = &HAE
    Public Const COM_GEN_AUDIO_SUBSOURCE_G4_P2_L As Integer = &HAF
    Public Const COM_GEN_AUDIO_SUBSOURCE_G4_P2_R As Integer = &HB0
    Public Const COM_INFO_BATTERY_STATE As Integer = &HF1
    ''' <summary>
    ''' The date codes span &amp;HF7 (DATE_EDIT) to &amp;HFF (DATE_DATE): FORMAT is &amp;HF8, HOUR
    ''' and MIN are &amp;HF9/&amp;HFA, and TIME, YEAR, MONTH and DATE are &amp;HFC to &amp;HFF.
    ''' &amp;HFB carries no name in this table.
    ''' </summary>
    Public Const COM_INFO_DATE_DATE As Integer = &HFF
    Public Const COM_INFO_DATE_EDIT As Integer = &HF7
    Public Const COM_INFO_DATE_HOUR As Integer = &HF9
    Public Const COM_INFO_DATE_MIN As Integer = &HFA
    Public Const COM_INFO_DATE_MONTH As Integer = &HFE
    Public Const COM_INFO_DATE_YEAR As Integer = &HFD
    ''' <summary>
    ''' Each COM_INFO_ENABLE_ code is exactly one below its action code: ENABLE_CLEAR_MEM &amp;H104
    ''' pairs with CLEAR_MEMORIES &amp;H105, ENABLE_DEFAULTS &amp;H106 with SET_DEFAULTS &amp;H107,
    ''' and ENABLE_SETUP_DELETE &amp;H108 with SETUP_DELETE &amp;H109.
    ''' </summary>
    Public Const COM_INFO_ENABLE_DEFAULTS As Integer = &H106
    Public Const COM_INFO_SET_DEFAULTS As Integer = &H107
    Public Const COM_INFO_OS_RELEASE As Integer = &H114
    Public Const COM_SPKR_MUTE_ON_PHONES As Integer = &H21F
    ''' <summary>
    ''' Most COM_SCRIPTS_ codes fill &amp;H6AE (SETUP) to &amp;H6C8 (EDIT_MOVE_STEP_DOWN), with
    ''' &amp;H6B5 and &amp;H6C5 unnamed. EDIT_STEP_TAB (&amp;H3E8), EDIT_STEP_INPUT (&amp;H3EA) and
    ''' TOTAL_ERRORS (&amp;H3EC) sit far outside that band, two apart.
    ''' </summary>
    Public Const COM_SCRIPTS_CURRENT_SCRIPT As Integer = &H6B3
    ''' <summary>
    ''' The EDIT_STEP_ editing codes run &amp;H6B6 (ADD) and &amp;H6B7 (DELETE), then FUNCTION,
    ''' MEMORY, NO, TEXT and TIME at &amp;H6B8 to &amp;H6BC, in the same alphabetical order as their
    ''' names.
    ''' </summary>
    Public Const COM_SCRIPTS_EDIT_STEP_FUNCTION As Integer = &H6B8
    Public Const COM_SCRIPTS_EDIT_STEP_NO As Integer = &H6BA
    Public Const COM_SCRIPTS_EDIT_STEP_TIME As Integer = &H6BC
    Public Const COM_SCRIPTS_NEW_SCRIPT As Integer = &H6BE
    Public Const COM_SCRIPTS_SCRIPT_NAME As Integer = &H6C0
    ''' <summary>
    ''' Sits at &amp;H153, directly after the two meter source-type codes &amp;H151 and &amp;H152
    ''' and directly before COM_NETWORK_DHCP at &amp;H154.
    ''' </summary>
    Public Const COM_ANLYS_METER_LEVEL As Integer = &H153
    Public Const COM_MEMORY_LAST_RECALL As Integer = &H127
    ''' <summary>
    ''' The vector codes run &amp;H1B8 (VECTOR_100_75), &amp;H1B9 (VECTOR_SCOPE), &amp;H1BA
    ''' (VECTORSCOPE_POS) and &amp;H1BB (VECTORSCOPE_ZOOM). The names are spelled two ways, so a
    ''' text search for one spelling misses the others.
    ''' </summary>
    Public Const COM_ANLYS_VECTOR_SCOPE As Integer = &H1B9
    ''' <summary>
    ''' The input and reference status codes fill &amp;H230 to &amp;H236. Each INPn_LONG_STD is its
    ''' INPn_STD plus 5 (&amp;H230 to &amp;H235, &amp;H231 to &amp;H236), and AUDIO_STATUS
    ''' (&amp;H233) sits between REF_LOCK and REF_STD.
    ''' </summary>
    Public Const COM_ANLYS_INP1_STD As Integer = &H230
    Public Const COM_ANLYS_INP2_STD As Integer = &H231
    Public Const COM_ANLYS_REF_LOCK As Integer = &H232
    Public Const COM_ANLYS_REF_STD As Integer = &H234
    Public Const COM_INFO_DATE_TIME As Integer = &HFC
    Public Const COM_SCRIPTS_DELETE_SCRIPT As Integer = &H6B4
    Public Const COM_SCRIPTS_EDIT_STEP_ADD As Integer = &H6B6
    Public Const COM_SCRIPTS_EDIT_STEP_DELETE As Integer = &H6B7
    Public Const COM_SCRIPTS_RUN_SCRIPT As Integer = &H6BF
    Public Const COM_SCRIPTS_EDIT_STEP_MEMORY As Integer = &H6B9
    Public Const COM_SCRIPTS_EDIT_STEP_TEXT As Integer = &H6BB
    Public Const COM_SCRIPTS_LOOP_FOREVER As Integer = &H6BD
    ''' <summary>
    ''' Follows COM_SYS_SCREEN_DUMP_FILE (&amp;H1ED), which in turn follows
    ''' COM_STATUS_CRC_ANC_ERROR_TITLE_B (&amp;H1EC), so the status, system and log-threshold bands
    ''' meet here without a gap.
    ''' </summary>
    Public Const COM_SYS_STATUS As Integer = &H1EE
    ''' <summary>
    ''' The data-view codes span &amp;H23A (DATA_INP_SEL) to &amp;H24B (PICT_BLUE), with &amp;H244
    ''' and &amp;H248 unnamed. FIELD, LINE, SAMPLE and ALL_LINES take the run &amp;H23E to
    ''' &amp;H241.
    ''' </summary>
    Public Const COM_ANLYS_FIELD As Integer = &H23E
    Public Const COM_ANLYS_LINE As Integer = &H23F
    Public Const COM_ANLYS_PICT_CURSOR As Integer = &H245
    Public Const COM_ANLYS_PICT_ZOOM As Integer = &H243
    Public Const COM_ANLYS_SAMPLE As Integer = &H240
    ''' <summary>
    ''' The waveform setup codes spread from &amp;H1BC to &amp;H1D5 with several unnamed gaps. The
    ''' cursor readouts that go with them live far away at &amp;H2AE to &amp;H2B9.
    ''' </summary>
    Public Const COM_ANLYS_WFM_MODE As Integer = &H1CB
    Public Const COM_ANLYS_WFM_V_MAG As Integer = &H1D4
    Public Const COM_ANLYS_INP_SEL As Integer = &H23D
    ''' <summary>
    ''' Each meter code is &amp;H140 + 4*(group-1) + 2*(pair-1) + side, with L as 0 and R as 1, the
    ''' same layout as the audio SOURCE codes. For example, GP4_P2_R is &amp;H140 + 12 + 2 + 1 =
    ''' &amp;H14F, and COM_METER_SCALE takes the next code, &amp;H150.
    ''' </summary>
    Public Const COM_METER_GP1_P1_L As Integer = &H140
    Public Const COM_METER_GP1_P1_R As Integer = &H141
    Public Const COM_METER_GP1_P2_L As Integer = &H142
    Public Const COM_METER_GP1_P2_R As Integer = &H143
    Public Const COM_METER_GP2_P1_L As Integer = &H144
    Public Const COM_METER_GP2_P1_R As Integer = &H145
    Public Const COM_METER_GP2_P2_L As Integer = &H146
    Public Const COM_METER_GP2_P2_R As Integer = &H147
    Public Const COM_METER_GP3_P1_L As Integer = &H148
    Public Const COM_METER_GP3_P1_R As Integer = &H149
    Public Const COM_METER_GP3_P2_L As Integer = &H14A
    Public Const COM_METER_GP3_P2_R As Integer = &H14B
    Public Const COM_METER_GP4_P1_L As Integer = &H14C
    Public Const COM_METER_GP4_P1_R As Integer = &H14D
    Public Const COM_METER_GP4_P2_L As Integer = &H14E
    Public Const COM_METER_GP4_P2_R As Integer = &H14F
    Public Const COM_ANLYS_DATA_TYPE As Integer = &H242
    ''' <summary>
    ''' INV codes use base &amp;H60 and the layout &amp;H60 + 4*(group-1) + 2*(pair-1) + side.
    ''' LEVEL_VAR uses the same layout at &amp;H70, so each LEVEL_VAR is its INV plus &amp;H10, and
    ''' FREQ_VAR uses it at &amp;H50, so each FREQ_VAR is its INV minus &amp;H10. For example,
    ''' G2_P2_R gives INV &amp;H67, LEVEL_VAR &amp;H77 and FREQ_VAR &amp;H57.
    ''' </summary>
    Public Const COM_GEN_AUDIO_INV_G1_P1_L As Integer = &H60
    Public Const COM_GEN_AUDIO_INV_G1_P1_R As Integer = &H61
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G1_P1_L As Integer = &H70
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G1_P1_R As Integer = &H71
    ''' <summary>
    ''' LINK codes have no side index: code = &amp;H80 + 2*(group-1) + (pair-1), so G4_P2 is
    ''' &amp;H80 + 6 + 1 = &amp;H87. Together with FREQ_VAR, INV, LEVEL_VAR, MASTER_LEVEL, ON,
    ''' SOURCE, SUBSOURCE and AES_OUT_SOURCE, the audio family covers &amp;H50 to &amp;HB1, with
    ''' only &amp;H8E to &amp;H90 unnamed.
    ''' </summary>
    Public Const COM_GEN_AUDIO_LINK_G1_P1 As Integer = &H80
    Public Const COM_GEN_AUDIO_INV_G1_P2_L As Integer = &H62
    Public Const COM_GEN_AUDIO_INV_G1_P2_R As Integer = &H63
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G1_P2_L As Integer = &H72
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G1_P2_R As Integer = &H73
    Public Const COM_GEN_AUDIO_LINK_G1_P2 As Integer = &H81
    Public Const COM_GEN_AUDIO_INV_G2_P1_L As Integer = &H64
    Public Const COM_GEN_AUDIO_INV_G2_P1_R As Integer = &H65
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G2_P1_L As Integer = &H74
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G2_P1_R As Integer = &H75
    Public Const COM_GEN_AUDIO_LINK_G2_P1 As Integer = &H82
    Public Const COM_GEN_AUDIO_INV_G2_P2_L As Integer = &H66
    Public Const COM_GEN_AUDIO_INV_G2_P2_R As Integer = &H67
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G2_P2_L As Integer = &H76
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G2_P2_R As Integer = &H77
    Public Const COM_GEN_AUDIO_LINK_G2_P2 As Integer = &H83
    Public Const COM_GEN_AUDIO_INV_G3_P1_L As Integer = &H68
    Public Const COM_GEN_AUDIO_INV_G3_P1_R As Integer = &H69
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G3_P1_L As Integer = &H78
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G3_P1_R As Integer = &H79
    Public Const COM_GEN_AUDIO_LINK_G3_P1 As Integer = &H84
    Public Const COM_GEN_AUDIO_INV_G3_P2_L As Integer = &H6A
    Public Const COM_GEN_AUDIO_INV_G3_P2_R As Integer = &H6B
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G3_P2_L As Integer = &H7A
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G3_P2_R As Integer = &H7B
    Public Const COM_GEN_AUDIO_LINK_G3_P2 As Integer = &H85
    Public Const COM_GEN_AUDIO_INV_G4_P1_L As Integer = &H6C
    Public Const COM_GEN_AUDIO_INV_G4_P1_R As Integer = &H6D
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G4_P1_L As Integer = &H7C
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G4_P1_R As Integer = &H7D
    Public Const COM_GEN_AUDIO_LINK_G4_P1 As Integer = &H86
    Public Const COM_GEN_AUDIO_INV_G4_P2_L As Integer = &H6E
    Public Const COM_GEN_AUDIO_INV_G4_P2_R As Integer = &H6F
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G4_P2_L As Integer = &H7E
    Public Const COM_GEN_AUDIO_LEVEL_VAR_G4_P2_R As Integer = &H7F
    Public Const COM_GEN_AUDIO_LINK_G4_P2 As Integer = &H87
    Public Const COM_GEN_AUDIO_MASTER_LEVEL As Integer = &H88
    Public Const COM_GEN_AUDIO_FREQ_VAR_G1_P1_L As Integer = &H50
    Public Const COM_GEN_AUDIO_FREQ_VAR_G1_P1_R As Integer = &H51
    Public Const COM_GEN_AUDIO_FREQ_VAR_G1_P2_L As Integer = &H52
    Public Const COM_GEN_AUDIO_FREQ_VAR_G1_P2_R As Integer = &H53
    Public Const COM_GEN_AUDIO_FREQ_VAR_G2_P1_L As Integer = &H54
    Public Const COM_GEN_AUDIO_FREQ_VAR_G2_P1_R As Integer = &H55
    Public Const COM_GEN_AUDIO_FREQ_VAR_G2_P2_L As Integer = &H56
    Public Const COM_GEN_AUDIO_FREQ_VAR_G2_P2_R As Integer = &H57
    Public Const COM_GEN_AUDIO_FREQ_VAR_G3_P1_L As Integer = &H58
    Public Const COM_GEN_AUDIO_FREQ_VAR_G3_P1_R As Integer = &H59
    Public Const COM_GEN_AUDIO_FREQ_VAR_G3_P2_L As Integer = &H5A
    Public Const COM_GEN_AUDIO_FREQ_VAR_G3_P2_R As Integer = &H5B
    Public Const COM_GEN_AUDIO_FREQ_VAR_G4_P1_L As Integer = &H5C
    Public Const COM_GEN_AUDIO_FREQ_VAR_G4_P1_R As Integer = &H5D
    Public Const COM_GEN_AUDIO_FREQ_VAR_G4_P2_L As Integer = &H5E
    Public Const COM_GEN_AUDIO_FREQ_VAR_G4_P2_R As Integer = &H5F
    Public Const COM_ANLYS_VECTOR_100_75 As Integer = &H1B8
    Public Const COM_ANLYS_DATA_FORMAT As Integer = &H246
    ''' <summary>
    ''' The four log thresholds each take three consecutive codes in the order ENABLE, FRAMES,
    ''' LEVEL. The blocks sit at MUTED &amp;H1F4, HIGH &amp;H1F7, QUIET &amp;H1FA and CLIP
    ''' &amp;H1FD, three apart, so CLIP_LEVEL is &amp;H1FD + 2 = &amp;H1FF.
    ''' </summary>
    Public Const COM_ANLYS_LOG_CLIP_ENABLE As Integer = &H1FD
    Public Const COM_ANLYS_LOG_CLIP_FRAMES As Integer = &H1FE
    Public Const COM_ANLYS_LOG_CLIP_LEVEL As Integer = &H1FF
    Public Const COM_ANLYS_LOG_HIGH_ENABLE As Integer = &H1F7
    Public Const COM_ANLYS_LOG_HIGH_FRAMES As Integer = &H1F8
    Public Const COM_ANLYS_LOG_HIGH_LEVEL As Integer = &H1F9
    Public Const COM_ANLYS_LOG_MUTED_ENABLE As Integer = &H1F4
    Public Const COM_ANLYS_LOG_MUTED_FRAMES As Integer = &H1F5
    Public Const COM_ANLYS_LOG_MUTED_LEVEL As Integer = &H1F6
    Public Const COM_ANLYS_LOG_QUIET_ENABLE As Integer = &H1FA
    Public Const COM_ANLYS_LOG_QUIET_FRAMES As Integer = &H1FB
    Public Const COM_ANLYS_LOG_QUIET_LEVEL As Integer = &H1FC
    Public Const COM_SPKR_BALANCE As Integer = &H21C
    Public Const COM_SPKR_SOURCE_INP As Integer = &H221
    Public Const COM_SPKR_SOURCE_OUT As Integer = &H222
    ''' <summary>
    ''' The log enable and level codes fill &amp;H200 to &amp;H21B in an unbroken run, with the LOG
    ''' start and end time fields at &amp;H217 to &amp;H21A inside it. COM_GEN_LOG_OUT_STD_ENABLE
    ''' (&amp;H203) carries a different prefix but sits in the same run.
    ''' </summary>
    Public Const COM_ANLYS_LOG_EDHCRC_ENABLE As Integer = &H202
    ''' <summary>
    ''' Fills &amp;H36, the slot between IDENT_POSITION (&amp;H35) and IDENT_FONT_NAME (&amp;H37),
    ''' which completes the GEN1 ident run &amp;H32 to &amp;H39.
    ''' </summary>
    Public Const COM_GEN1_IDENT_FILENAME As Integer = &H36
    Public Const COM_ANLYS_DATA_BIT_FORMAT As Integer = &H247
    Public Const COM_ANLYS_ALL_LINES As Integer = &H241
    Public Const COM_ANLYS_WFM_V_SCALE As Integer = &H1CD
    Public Const COM_METER_SCALE As Integer = &H150
    Public Const COM_MEMORY_ADD As Integer = &H12A
    Public Const COM_INFO_CLEAR_MEMORIES As Integer = &H105
    Public Const COM_INFO_ENABLE_CLEAR_MEM As Integer = &H104
    Public Const COM_INFO_LCD_BRIGHTNESS As Integer = &H10F
    ''' <summary>
    ''' The COM_INFO_SW_ codes and their neighbours run without gaps from SW_SHOW_CHANGES &amp;H117
    ''' through DOWNLOAD, INSTALL, PROGRESS, STATUS and SW_VERSION to INFO_VERSION &amp;H11D and
    ''' SW_FILE_LINES &amp;H11E.
    ''' </summary>
    Public Const COM_INFO_SW_DOWNLOAD As Integer = &H118
    Public Const COM_INFO_SW_INSTALL As Integer = &H119
    Public Const COM_INFO_SW_PROGRESS As Integer = &H11A
    Public Const COM_INFO_SW_VERSION As Integer = &H11C
    Public Const COM_GEN1_STD_TEXT As Integer = &HE
    ''' <summary>
    ''' This GEN2 code sits at &amp;HB, directly after COM_GEN1_OUT_ENABLE (&amp;HA), while most
    ''' other GEN2 codes sit in the &amp;H321 to &amp;H335 band.
    ''' </summary>
    Public Const COM_GEN2_OUT_ENABLE As Integer = &HB
    Public Const COM_GEN1_PAYLOAD_ID As Integer = &H14
    Public Const COM_GEN_AUDIO_ON_TEXT As Integer = &H8D
    ''' <summary>
    ''' The calibrate codes are split into two pairs: REFERENCE/VALUE at &amp;HF4/&amp;HF5, and
    ''' PROGRESS/START at &amp;H100/&amp;H101 after the date block.
    ''' </summary>
    Public Const COM_INFO_CALIBRATE_REFERENCE As Integer = &HF4
    Public Const COM_INFO_CALIBRATE_VALUE As Integer = &HF5
    Public Const COM_INFO_BOOT_DATE As Integer = &HF2
    ''' <summary>
    ''' The DHCP_ flags follow the same DNS, GATEWAY, IP, MASK order as the four-part blocks. With k
    ''' = 0 to 3 in that order, DHCP_x is &amp;H155 + k and x_1 is &amp;H159 + 4k. For example, IP
    ''' has k = 2, giving &amp;H157 and &amp;H161.
    ''' </summary>
    Public Const COM_NETWORK_DHCP_GATEWAY As Integer = &H156
    Public Const COM_NETWORK_DHCP_IP As Integer = &H157
    Public Const COM_NETWORK_DHCP_MASK As Integer = &H158
    Public Const COM_NETWORK_NAME As Integer = &H169
    Public Const COM_NETWORK_DHCP_DNS As Integer = &H155
    Public Const COM_NETWORK_DNS_1 As Integer = &H159
    Public Const COM_NETWORK_DNS_2 As Integer = &H15A
    Public Const COM_NETWORK_DNS_3 As Integer = &H15B
    Public Const COM_NETWORK_DNS_4 As Integer = &H15C
    Public Const COM_INFO_ENABLE_SETUP_DELETE As Integer = &H108
    Public Const COM_INFO_SETUP_DELETE As Integer = &H109
    Public Const COM_INFO_SW_STATUS As Integer = &H11B
    Public Const COM_ANLYS_AUDIO_STATUS As Integer = &H233
    Public Const COM_INFO_OPTIONS As Integer = &H111
    Public Const COM_ANLYS_LOG_INP_STATUS_ENABLE As Integer = &H200
    Public Const COM_ANLYS_LOG_REF_STATUS_ENABLE As Integer = &H201
    ''' <summary>
    ''' The log control codes fill &amp;H18E (SYSTEM_INFO) to &amp;H1A0 (END_TIME).
    ''' COM_SYS_EVENT_STATUS (&amp;H194) and the STATUS_CSS_ codes (&amp;H197 to &amp;H199) are
    ''' interleaved inside that run.
    ''' </summary>
    Public Const COM_ANLYS_LOG_VIEW As Integer = &H190
    Public Const COM_GEN_LOG_OUT_STD_ENABLE As Integer = &H203
    Public Const COM_LOGGING_TAB_SELECT As Integer = &H7
    Public Const COM_ANLYS_LOG_CLEAR As Integer = &H191
    Public Const COM_ANLYS_LOG_SIZE As Integer = &H192
    Public Const COM_STATUS_TAB_SELECT As Integer = &H5
    ''' <summary>
    ''' The error counts and their clear codes are in different orders, so no single offset maps one
    ''' to the other. The counts run CRCB &amp;H1A4, Y &amp;H1A5, ANC &amp;H1A6, and the clears run
    ''' ANC &amp;H1AA, CRCB &amp;H1AB, Y &amp;H1AC. That makes the clear code the count plus 7 for
    ''' CRCB and Y but plus 4 for ANC, and the _B codes at &amp;H1AD to &amp;H1B5 repeat the same
    ''' offsets.
    ''' </summary>
    Public Const COM_STATUS_CLEAR_ALL_ERRORS As Integer = &H1A9
    Public Const COM_STATUS_CLEAR_CRC_ANC_ERRORS As Integer = &H1AA
    Public Const COM_STATUS_CLEAR_CRC_CRCB_ERRORS As Integer = &H1AB
    Public Const COM_STATUS_CLEAR_CRC_Y_ERRORS As Integer = &H1AC
    Public Const COM_STATUS_CRC_CRCB_ERRORS As Integer = &H1A4
    Public Const COM_STATUS_CRC_Y_ERRORS As Integer = &H1A5
    Public Const COM_STATUS_ANC_ERRORS As Integer = &H1A6
    ''' <summary>
    ''' CSS_SOURCE_SELECT and the two CSS lines take &amp;H197 to &amp;H199, but
    ''' COM_STATUS_CSS_INP_SELECT sits apart at &amp;H1A2.
    ''' </summary>
    Public Const COM_STATUS_CSS_LINE_1 As Integer = &H198
    Public Const COM_STATUS_CSS_LINE_2 As Integer = &H199
    Public Const COM_STATUS_CSS_SOURCE_SELECT As Integer = &H197
    ''' <summary>
    ''' The error-title codes are not consecutive: 1 and 2 are &amp;H1A7/&amp;H1A8, 3 and 4 are
    ''' &amp;H1B0/&amp;H1B1, and LINK_1 and LINK_2 are &amp;H1B6/&amp;H1B7.
    ''' </summary>
    Public Const COM_STATUS_1_ERROR_TITLE As Integer = &H1A7
    Public Const COM_STATUS_2_ERROR_TITLE As Integer = &H1A8
    Public Const COM_ANLYS_LOG_ENABLE As Integer = &H193
    Public Const COM_INFO_SCREEN_SAVER As Integer = &H115
    Public Const COM_SYS_EVENT_STATUS As Integer = &H194
    Public Const COM_ANLYS_VECTORSCOPE_POS As Integer = &H1BA
    Public Const COM_ANLYS_VECTORSCOPE_ZOOM As Integer = &H1BB
    Public Const COM_ANLYS_WFM_CURSOR_1 As Integer = &H1C7
    Public Const COM_ANLYS_WFM_CURSOR_2 As Integer = &H1D5
    Public Const COM_ANLYS_WFM_H_MAG As Integer = &H1C6
    Public Const COM_ANLYS_WFM_CURSOR_X_100 As Integer = &H1C4
    Public Const COM_ANLYS_WFM_SETUP As Integer = &H1CE
    ''' <summary>
    ''' The COM_EYE_ band runs from &amp;HBB (CABLE_TYPE) to &amp;HD5 (SETUP), with &amp;HBD and
    ''' &amp;HC5 unnamed. It starts just after COM_GEN_AUDIO_AES_OUT_SOURCE (&amp;HB1), and the
    ''' measurement readouts FALL_TIME through OVERSHOOT_BOT take &amp;HCA to &amp;HCF.
    ''' </summary>
    Public Const COM_EYE_CLEAR_WAVEFORM As Integer = &HBE
    Public Const COM_EYE_NUM_EYES As Integer = &HC1
    Public Const COM_EYE_PERSISTENCE As Integer = &HC2
    Public Const COM_EYE_RUN As Integer = &HC3
    Public Const COM_EYE_SHOW_HISTOGRAM As Integer = &HC4
    ''' <summary>
    ''' The jitter codes span &amp;H26C to &amp;H27B. For MODE and LEVEL, channel 2 is channel 1
    ''' plus 1 (&amp;H26C to &amp;H26D, &amp;H272 to &amp;H273), but FILTER_2_VALUE is
    ''' FILTER_1_VALUE plus 2 (&amp;H275 to &amp;H277).
    ''' </summary>
    Public Const COM_JITTER_1_MODE As Integer = &H26C
    Public Const COM_STATUS_CRC_ANC_ERROR_SECS As Integer = &H1E7
    Public Const COM_STATUS_CRC_CRCB_ERROR_SECS As Integer = &H1E6
    Public Const COM_STATUS_CRC_Y_ERROR_SECS As Integer = &H1E5
    Public Const COM_INFO_DATE_FORMAT As Integer = &HF8
    ''' <summary>
    ''' The memory backup codes interleave with the other memory codes: FILELIST &amp;H129, FILENAME
    ''' &amp;H12B, LOAD &amp;H12D, BACKUP &amp;H12E, DATE &amp;H12F and SAVE &amp;H130. The later
    ''' COM_FILE_ codes use a different arrangement.
    ''' </summary>
    Public Const COM_MEMORY_BACKUP As Integer = &H12E
    Public Const COM_MEMORY_BACKUP_FILELIST As Integer = &H129
    Public Const COM_MEMORY_BACKUP_FILENAME As Integer = &H12B
    Public Const COM_MEMORY_BACKUP_LOAD As Integer = &H12D
    Public Const COM_MEMORY_RESTORE As Integer = &H124
    Public Const COM_STATUS_CRC_ANC_ERROR_TITLE As Integer = &H1E8
    ''' <summary>
    ''' The EDH field codes follow fixed steps: field 2 is field 1 plus 1, RX is CALC plus 2, and FF
    ''' is AP plus 6. For example, FF_RX_FIELD_2 is &amp;H1D6 + 6 + 2 + 1 = &amp;H1DF. The flag and
    ''' group codes fill &amp;H1DA/&amp;H1DB and &amp;H1E0 to &amp;H1E3.
    ''' </summary>
    Public Const COM_STATUS_EDH_AP_CALC_FIELD_1 As Integer = &H1D6
    Public Const COM_STATUS_EDH_AP_CALC_FIELD_2 As Integer = &H1D7
    Public Const COM_STATUS_EDH_AP_RX_FIELD_1 As Integer = &H1D8
    Public Const COM_STATUS_EDH_AP_RX_FIELD_2 As Integer = &H1D9
    Public Const COM_STATUS_EDH_FF_CALC_FIELD_1 As Integer = &H1DC
    Public Const COM_STATUS_EDH_FF_CALC_FIELD_2 As Integer = &H1DD
    Public Const COM_STATUS_EDH_FF_RX_FIELD_1 As Integer = &H1DE
    Public Const COM_STATUS_EDH_FF_RX_FIELD_2 As Integer = &H1DF
    Public Const COM_GEN1_EDH_ON As Integer = &H15
    Public Const COM_STATUS_EDH_EDA_FLAGS As Integer = &H1DA
    Public Const COM_STATUS_EDH_EDH_FLAGS As Integer = &H1DB
    Public Const COM_STATUS_EDH_IDA_FLAGS As Integer = &H1E1
    Public Const COM_STATUS_EDH_IDH_FLAGS As Integer = &H1E2
    Public Const COM_STATUS_EDH_UES_FLAGS As Integer = &H1E3
    Public Const COM_STATUS_EDH_GROUP As Integer = &H1E0
    Public Const COM_ANLYS_SD_ASPECT_RATIO As Integer = &H249
    Public Const COM_DIALOG_MAIN As Integer = &H1
    Public Const COM_MEMORY_BACKUP_DATE As Integer = &H12F
    Public Const COM_ANLYS_ACTIVE_PICTURE_ONLY As Integer = &H24A
    ''' <summary>
    ''' PAYLOAD_1 takes &amp;H24E/&amp;H24F and PAYLOAD_2 takes &amp;H251/&amp;H252.
    ''' COM_ANLYS_INP2_LINE (&amp;H250) sits between them, so PAYLOAD_2 is PAYLOAD_1 plus 3, not
    ''' plus 2.
    ''' </summary>
    Public Const COM_STATUS_PAYLOAD_1_LINE_1 As Integer = &H24E
    ''' <summary>
    ''' The ANC inspection codes span &amp;H258 (DID) to &amp;H266 (SAMPLE_NO), with &amp;H259,
    ''' &amp;H261 and &amp;H265 unnamed. ANC_INP_SEL (&amp;H25F) and INSPECT_INP_SEL (&amp;H260) are
    ''' adjacent.
    ''' </summary>
    Public Const COM_ANLYS_ANC_DATA As Integer = &H25B
    Public Const COM_ANLYS_ANC_DID As Integer = &H258
    Public Const COM_ANLYS_ANC_DID_TYPE As Integer = &H25A
    Public Const COM_ANLYS_ANC_TRIGGER_REASON As Integer = &H25C
    Public Const COM_ANLYS_ANC_LINE_1 As Integer = &H25E
    Public Const COM_ANLYS_ANC_CALC_CHECKSUM As Integer = &H25D
    Public Const COM_ANLYS_ANC_FREEZE As Integer = &H262
    Public Const COM_ANLYS_ANC_FREEZE_ON_ERROR As Integer = &H263
    Public Const COM_JITTER_H_SCALE As Integer = &H270
    Public Const COM_JITTER_V_SCALE As Integer = &H271
    Public Const COM_MEMORY_ANLYS_EYE_JITTER As Integer = &H139
    Public Const COM_JITTER_2_LEVEL As Integer = &H273
    Public Const COM_JITTER_1_LEVEL As Integer = &H272
    Public Const COM_EYE_V_HISTOGRAM As Integer = &HC6
    Public Const COM_JITTER_RESET As Integer = &H27A
    Public Const COM_JITTER_RUN As Integer = &H27B
    Public Const COM_JITTER_FILTER_1_VALUE As Integer = &H275
    ''' <summary>
    ''' Takes &amp;HB1, directly after the last SUBSOURCE code (&amp;HB0), which closes the audio
    ''' family.
    ''' </summary>
    Public Const COM_GEN_AUDIO_AES_OUT_SOURCE As Integer = &HB1
    Public Const COM_STATUS_CSS_INP_SELECT As Integer = &H1A2
    ''' <summary>
    ''' The five IMAGEFILE_INFO codes take &amp;H1E to &amp;H22 in a row. They sit between
    ''' COM_GEN1_ZONE_SEL (&amp;H1D) and COM_GEN2_OUT_LINE (&amp;H23).
    ''' </summary>
    Public Const COM_GEN_IMAGEFILE_INFO_NAME As Integer = &H1E
    Public Const COM_GEN_IMAGEFILE_INFO_PIXELS As Integer = &H1F
    Public Const COM_GEN_IMAGEFILE_INFO_LINES As Integer = &H20
    Public Const COM_GEN_IMAGEFILE_INFO_FORMAT1 As Integer = &H21
    Public Const COM_GEN_IMAGEFILE_INFO_FORMAT2 As Integer = &H22
    Public Const COM_EYE_H_HISTOGRAM As Integer = &HC9
    Public Const COM_ANLYS_LOG_SAVE As Integer = &H195
    Public Const COM_INFO_CALIBRATE_PROGRESS As Integer = &H100
    Public Const COM_INFO_CALIBRATE_START As Integer = &H101
    Public Const COM_ANLYS_PICT_BLUE As Integer = &H24B
    Public Const COM_EYE_AMPLITUDE As Integer = &HCC
    Public Const COM_EYE_DIFF_TIME As Integer = &HCB
    Public Const COM_EYE_FALL_TIME As Integer = &HCA
    Public Const COM_EYE_OVERSHOOT_BOT As Integer = &HCF
    Public Const COM_EYE_OVERSHOOT_TOP As Integer = &HCE
    Public Const COM_EYE_RISE_TIME As Integer = &HCD
    Public Const COM_JITTER_FILTER_2_VALUE As Integer = &H277
    Public Const COM_JITTER_2_MODE As Integer = &H26D
    Public Const COM_ANLYS_LOG_BEEP As Integer = &H196
    Public Const COM_ANLYS_LOG_JITTER_1_ENABLE As Integer = &H205
    Public Const COM_ANLYS_LOG_JITTER_1_SD_LEVEL As Integer = &H204
    Public Const COM_ANLYS_LOG_JITTER_2_ENABLE As Integer = &H207
    Public Const COM_ANLYS_LOG_JITTER_2_SD_LEVEL As Integer = &H206
    Public Const COM_ANLYS_LOG_SYSTEM_ERRORS As Integer = &H18F
    ''' <summary>
    ''' The disk codes FREE, TOTAL and USED take &amp;H6A4 to &amp;H6A6, just past the last log
    ''' audio pair (&amp;H6A1).
    ''' </summary>
    Public Const COM_DISK_FREE_SPACE As Integer = &H6A4
    Public Const COM_DISK_TOTAL_SPACE As Integer = &H6A5
    Public Const COM_DISK_USED_SPACE As Integer = &H6A6
    Public Const COM_SCRIPTS_LOOP_COUNT As Integer = &H6C1
    Public Const COM_SCRIPTS_LOOP_TIME As Integer = &H6C2
    Public Const COM_REMOTE_CONNECTIONS As Integer = &H176
    ''' <summary>
    ''' GEN1 CFLD_SEL is &amp;H13, while CFLD_EDIT, ZONE_EDIT and ZONE_SEL take &amp;H1B to
    ''' &amp;H1D. The colour-field editor codes run &amp;H46 (EDIT_SEL) to &amp;H4D, where RED,
    ''' GREEN and BLUE are &amp;H47 to &amp;H49 and LUMA, CB and CR are the same trio plus 3
    ''' (&amp;H4A to &amp;H4C).
    ''' </summary>
    Public Const COM_GEN1_CFLD_SEL As Integer = &H13
    Public Const COM_GEN1_CFLD_EDIT As Integer = &H1B
    Public Const COM_GEN1_ZONE_EDIT As Integer = &H1C
    Public Const COM_GEN1_CFLD_BLUE_EDIT As Integer = &H49
    Public Const COM_GEN1_CFLD_CB_EDIT As Integer = &H4B
    Public Const COM_GEN1_CFLD_COLOUR_LIST As Integer = &H4D
    Public Const COM_GEN1_CFLD_CR_EDIT As Integer = &H4C
    Public Const COM_GEN1_CFLD_EDIT_SEL As Integer = &H46
    Public Const COM_GEN1_CFLD_GREEN_EDIT As Integer = &H48
    Public Const COM_GEN1_CFLD_LUMA_EDIT As Integer = &H4A
    Public Const COM_GEN1_CFLD_RED_EDIT As Integer = &H47
    Public Const COM_EYE_CALIBRATE As Integer = &HC7
    Public Const COM_EYE_CALIBRATE_GAIN As Integer = &HBF
    Public Const COM_EYE_CALIBRATE_ZERO As Integer = &HC0
    Public Const COM_EYE_CALIBRATE_PROGRESS As Integer = &HD0
    Public Const COM_EYE_CALIBRATE_START As Integer = &HC8
    ''' <summary>
    ''' The SYS_INFO readouts fill &amp;H294 to &amp;H29C. The four SYS_INFO_BOARD_ names declared
    ''' at the end reuse &amp;H296, &amp;H298, &amp;H299 and &amp;H29A.
    ''' </summary>
    Public Const COM_SYS_INFO_CENTIGRADE As Integer = &H294
    Public Const COM_SYS_INFO_FAHRENHEIT As Integer = &H295
    Public Const COM_SYS_INFO_VOLTAGE_2V5 As Integer = &H29A
    Public Const COM_SYS_INFO_VOLTAGE_3V3 As Integer = &H297
    Public Const COM_SYS_INFO_VOLTAGE_5V0 As Integer = &H298
    Public Const COM_SYS_INFO_VOLTAGE_PSU As Integer = &H296
    Public Const COM_SYS_INFO_VOLTAGE_NEG_5V0 As Integer = &H299
    ''' <summary>
    ''' The LOG_EYE codes take &amp;H208 to &amp;H20D. FALL_TIME, DIFF_TIME and AMPLITUDE are their
    ''' COM_EYE_ partners plus &amp;H13E (&amp;HCA to &amp;H208), but RISE_TIME is &amp;HCD to
    ''' &amp;H20C, so that offset does not hold for the rest.
    ''' </summary>
    Public Const COM_ANLYS_LOG_EYE_AMPLITUDE As Integer = &H20A
    Public Const COM_ANLYS_LOG_EYE_DIFF_TIME As Integer = &H209
    Public Const COM_ANLYS_LOG_EYE_FALL_TIME As Integer = &H208
    Public Const COM_ANLYS_LOG_EYE_OVERSHOOT As Integer = &H20D
    Public Const COM_ANLYS_LOG_EYE_RISE_TIME As Integer = &H20C
    Public Const COM_ANLYS_LOG_EYE_UNDERSHOOT As Integer = &H20B
    Public Const COM_STATUS_RUNNING_TIME As Integer = &H1E4
    Public Const COM_GEN1_ZONE_SEL As Integer = &H1D
    Public Const COM_ANLYS_INP1_LABEL As Integer = &H24C
    Public Const COM_ANLYS_INP2_LABEL As Integer = &H24D
    Public Const COM_INFO_SW_SHOW_CHANGES As Integer = &H117
    Public Const COM_INFO_SW_FILE_LINES As Integer = &H11E
    Public Const COM_ANLYS_LOG_SYSTEM_INFO As Integer = &H18E
    ''' <summary>
    ''' The B-side clear codes take &amp;H1B3 to &amp;H1B5 in ANC, CRCB, Y order, while the B-side
    ''' counts take &amp;H1AD to &amp;H1AF in CRCB, Y, ANC order.
    ''' </summary>
    Public Const COM_STATUS_CLEAR_CRC_ANC_ERRORS_B As Integer = &H1B3
    Public Const COM_STATUS_CLEAR_CRC_CRCB_ERRORS_B As Integer = &H1B4
    Public Const COM_STATUS_CLEAR_CRC_Y_ERRORS_B As Integer = &H1B5
    ''' <summary>
    ''' The A-side ERROR_SECS run Y &amp;H1E5, CRCB &amp;H1E6, ANC &amp;H1E7, then ANC_TITLE
    ''' &amp;H1E8. The B side reverses this to ANC &amp;H1E9, CRCB &amp;H1EA, Y &amp;H1EB, then
    ''' ANC_TITLE_B &amp;H1EC, so no single offset maps A to B here.
    ''' </summary>
    Public Const COM_STATUS_CRC_ANC_ERROR_SECS_B As Integer = &H1E9
    Public Const COM_STATUS_CRC_ANC_ERRORS_B As Integer = &H1AF
    Public Const COM_STATUS_CRC_CRCB_ERROR_SECS_B As Integer = &H1EA
    Public Const COM_STATUS_CRC_CRCB_ERRORS_B As Integer = &H1AD
    Public Const COM_STATUS_CRC_Y_ERROR_SECS_B As Integer = &H1EB
    Public Const COM_STATUS_CRC_Y_ERRORS_B As Integer = &H1AE
    ''' <summary>
    ''' In each line and pixel pair, the B code is the A code plus 1: ALL_LINES is
    ''' &amp;H2A8/&amp;H2A9, ALL_PIXELS is &amp;H2AA/&amp;H2AB and ACTIVE_PIXELS is
    ''' &amp;H2AC/&amp;H2AD. FREQ_A and FREQ_B at &amp;H2A5/&amp;H2A6 follow the same rule.
    ''' </summary>
    Public Const COM_STATUS_ACTIVE_PIXELS_A As Integer = &H2AC
    Public Const COM_STATUS_ALL_LINES_A As Integer = &H2A8
    Public Const COM_STATUS_ALL_PIXELS_A As Integer = &H2AA
    Public Const COM_STATUS_ALL_PIXELS_B As Integer = &H2AB
    Public Const COM_STATUS_ACTIVE_PIXELS_B As Integer = &H2AD
    Public Const COM_STATUS_ALL_LINES_B As Integer = &H2A9
    Public Const COM_STATUS_PAYLOAD_1_LINE_2 As Integer = &H24F
    ''' <summary>
    ''' Each waveform selector has a _BUTTON partner one code above it: CURSOR_DIR
    ''' &amp;H1BC/&amp;H1BD, WINDOW_SEL &amp;H1BE/&amp;H1BF, H_CURSOR_SEL &amp;H1C0/&amp;H1C1 and
    ''' V_CURSOR_SEL &amp;H1D0/&amp;H1D1.
    ''' </summary>
    Public Const COM_ANLYS_WFM_H_CURSOR_SEL As Integer = &H1C0
    Public Const COM_ANLYS_WFM_WINDOW_SEL As Integer = &H1BE
    Public Const COM_ANLYS_WFM_CURSOR_DIR As Integer = &H1BC
    Public Const COM_ANLYS_WFM_CURSOR_DIR_BUTTON As Integer = &H1BD
    Public Const COM_ANLYS_WFM_WINDOW_SEL_BUTTON As Integer = &H1BF
    Public Const COM_ANLYS_WFM_H_CURSOR_SEL_BUTTON As Integer = &H1C1
    ''' <summary>
    ''' The cursor readouts fill &amp;H2AE to &amp;H2B9. Cursors 1 and 2 take &amp;H2AE/&amp;H2AF
    ''' with 12_DIFF at &amp;H2B0, and cursors 3 and 4 take &amp;H2B7/&amp;H2B8 with 34_DIFF at
    ''' &amp;H2B9. The LUMA, CBCR and TIMING pairs take &amp;H2B1 to &amp;H2B6.
    ''' </summary>
    Public Const COM_ANLYS_WFM_CURSOR_1_VALUE As Integer = &H2AE
    Public Const COM_ANLYS_WFM_CURSOR_2_VALUE As Integer = &H2AF
    Public Const COM_ANLYS_WFM_CURSOR_12_DIFF As Integer = &H2B0
    Public Const COM_ANLYS_WFM_CBCR_CURSOR_1 As Integer = &H2B3
    Public Const COM_ANLYS_WFM_CBCR_CURSOR_2 As Integer = &H2B4
    Public Const COM_ANLYS_WFM_LUMA_CURSOR_1 As Integer = &H2B1
    Public Const COM_ANLYS_WFM_LUMA_CURSOR_2 As Integer = &H2B2
    Public Const COM_ANLYS_WFM_TIMING_CURSOR_1 As Integer = &H2B5
    Public Const COM_ANLYS_WFM_TIMING_CURSOR_2 As Integer = &H2B6
    Public Const COM_ANLYS_WFM_V_CURSOR_SEL As Integer = &H1D0
    Public Const COM_ANLYS_WFM_V_CURSOR_SEL_BUTTON As Integer = &H1D1
    Public Const COM_ANLYS_WFM_CURSOR_3_VALUE As Integer = &H2B7
    Public Const COM_ANLYS_WFM_CURSOR_34_DIFF As Integer = &H2B9
    Public Const COM_ANLYS_WFM_CURSOR_4_VALUE As Integer = &H2B8
    Public Const COM_SCRIPTS_DIALOG_TIMEOUT As Integer = &H6C3
    Public Const COM_SCRIPTS_ARCHIVE_FILE As Integer = &H6B2
    Public Const COM_SCRIPTS_LOOPS As Integer = &H6C4
    Public Const COM_SCRIPTS_TOTAL_STEP_TIME As Integer = &H6B1
    Public Const COM_ANLYS_METER_1_8_SOURCE_TYPE As Integer = &H151
    ''' <summary>
    ''' Group names are &amp;H2D0 + (group-1), so GP4 is &amp;H2D3. Pair names are &amp;H2D4 +
    ''' 2*(group-1) + (pair-1), so GP3_P2 is &amp;H2D4 + 4 + 1 = &amp;H2D9. Pair names carry no side
    ''' index.
    ''' </summary>
    Public Const COM_METER_GP1_NAME As Integer = &H2D0
    Public Const COM_METER_GP1_P1_NAME As Integer = &H2D4
    Public Const COM_METER_GP1_P2_NAME As Integer = &H2D5
    Public Const COM_METER_GP2_NAME As Integer = &H2D1
    Public Const COM_METER_GP2_P1_NAME As Integer = &H2D6
    Public Const COM_METER_GP2_P2_NAME As Integer = &H2D7
    Public Const COM_METER_GP3_NAME As Integer = &H2D2
    Public Const COM_METER_GP3_P1_NAME As Integer = &H2D8
    Public Const COM_METER_GP3_P2_NAME As Integer = &H2D9
    Public Const COM_METER_GP4_NAME As Integer = &H2D3
    Public Const COM_METER_GP4_P1_NAME As Integer = &H2DA
    Public Const COM_METER_GP4_P2_NAME As Integer = &H2DB
    Public Const COM_ANLYS_LOG_AES_ERRORS_ENABLE As Integer = &H20E
    Public Const COM_ANLYS_LOG_AES_STATUS_ENABLE As Integer = &H20F
    Public Const COM_ANLYS_INP2_LINE As Integer = &H250
    Public Const COM_GEN2_OUT_LINE As Integer = &H23
    Public Const COM_EYE_CABLE_LENGTH As Integer = &HD1
    ''' <summary>
    ''' The DB meter codes repeat the meter layout from base &amp;H2EE, so each DB code is its plain
    ''' COM_METER_ code plus &amp;H1AE. For example, GP2_P1_R is &amp;H145 + &amp;H1AE = &amp;H2F3.
    ''' </summary>
    Public Const COM_METER_DB_GP1_P1_L As Integer = &H2EE
    Public Const COM_METER_DB_GP1_P1_R As Integer = &H2EF
    Public Const COM_METER_DB_GP1_P2_L As Integer = &H2F0
    Public Const COM_METER_DB_GP1_P2_R As Integer = &H2F1
    Public Const COM_METER_DB_GP2_P1_L As Integer = &H2F2
    Public Const COM_METER_DB_GP2_P1_R As Integer = &H2F3
    Public Const COM_METER_DB_GP2_P2_L As Integer = &H2F4
    Public Const COM_METER_DB_GP2_P2_R As Integer = &H2F5
    Public Const COM_METER_DB_GP3_P1_L As Integer = &H2F6
    Public Const COM_METER_DB_GP3_P1_R As Integer = &H2F7
    Public Const COM_METER_DB_GP3_P2_L As Integer = &H2F8
    Public Const COM_METER_DB_GP3_P2_R As Integer = &H2F9
    Public Const COM_METER_DB_GP4_P1_L As Integer = &H2FA
    Public Const COM_METER_DB_GP4_P1_R As Integer = &H2FB
    Public Const COM_METER_DB_GP4_P2_L As Integer = &H2FC
    Public Const COM_METER_DB_GP4_P2_R As Integer = &H2FD
    Public Const COM_ANLYS_METER_9_16_SOURCE_TYPE As Integer = &H152
    ''' <summary>
    ''' The timing codes span &amp;H302 to &amp;H31B. IN1 and IN2 each have a three-code block in
    ''' the same order, PIX, TOTAL_US, US: IN1 at &amp;H311 to &amp;H313 and IN2 at &amp;H314 to
    ''' &amp;H316, so those IN2 codes are IN1 plus 3. LINES and the plain TIMING pair differ by only
    ''' 1.
    ''' </summary>
    Public Const COM_ANLYS_TIMING_DIFF As Integer = &H307
    Public Const COM_ANLYS_TIMING_IN1 As Integer = &H302
    Public Const COM_ANLYS_TIMING_IN2 As Integer = &H303
    Public Const COM_ANLYS_TIMING_LINES_DIFF As Integer = &H304
    Public Const COM_ANLYS_TIMING_LINES_IN1 As Integer = &H30D
    Public Const COM_ANLYS_TIMING_LINES_IN2 As Integer = &H30E
    Public Const COM_ANLYS_TIMING_OFFSET_FROM_IN1 As Integer = &H308
    Public Const COM_ANLYS_TIMING_OFFSET_FROM_IN2 As Integer = &H309
    Public Const COM_ANLYS_TIMING_OFFSET_LINES As Integer = &H30A
    Public Const COM_ANLYS_TIMING_OFFSET_US As Integer = &H30C
    Public Const COM_ANLYS_TIMING_US_DIFF As Integer = &H310
    Public Const COM_ANLYS_TIMING_PIX_IN1 As Integer = &H311
    Public Const COM_ANLYS_TIMING_PIX_IN2 As Integer = &H314
    Public Const COM_ANLYS_TIMING_US_IN1 As Integer = &H313
    Public Const COM_ANLYS_TIMING_US_IN2 As Integer = &H316
    Public Const COM_ANLYS_TIMING_OFFSET_PIX As Integer = &H317
    Public Const COM_ANLYS_TIMING_PIX_DIFF As Integer = &H318
    Public Const COM_EYE_CALIBRATE_GROUND As Integer = &HBC
    Public Const COM_JITTER_PERSISTENCE As Integer = &H26E
    Public Const COM_INFO_BATTERY_LOG As Integer = &HF6
    Public Const COM_GEN1_COLOUR_TYPE As Integer = &H25
    Public Const COM_GEN1_LINK_TYPE As Integer = &H24
    ''' <summary>
    ''' Most GEN2 codes sit in &amp;H320 to &amp;H335. COM_GEN1_IDENT_EDIT (&amp;H326) and
    ''' COM_GEN1_IDENT_INFO (&amp;H32C) fall inside that band despite their GEN1 prefix.
    ''' </summary>
    Public Const COM_GEN1_IDENT_EDIT As Integer = &H326
    Public Const COM_GEN2_IDENT_EDIT As Integer = &H325
    Public Const COM_GEN2_IDENT_ON As Integer = &H328
    Public Const COM_GEN2_MOVING_BOX As Integer = &H327
    Public Const COM_GEN2_PATTERN_SEL As Integer = &H324
    Public Const COM_GEN2_USER_FILE_SEL As Integer = &H321
    Public Const COM_GEN_OUT_MONITOR_SEL As Integer = &H320
    Public Const COM_GEN2_CFLD_EDIT As Integer = &H323
    Public Const COM_GEN2_CFLD_SEL As Integer = &H322
    Public Const COM_GEN2_USER_FILE_INFO As Integer = &H32B
    Public Const COM_GEN2_ZONE_EDIT As Integer = &H32A
    Public Const COM_GEN2_ZONE_SEL As Integer = &H329
    Public Const COM_GEN1_IDENT_INFO As Integer = &H32C
    Public Const COM_GEN2_IDENT_INFO As Integer = &H32D
    Public Const COM_GEN2_IDENT_FILENAME As Integer = &H32F
    Public Const COM_GEN2_IDENT_POSITION As Integer = &H32E
    Public Const COM_GEN2_IDENT_TEXT As Integer = &H331
    Public Const COM_GEN2_IDENT_TYPE As Integer = &H330
    Public Const COM_GEN2_IDENT_COLOUR As Integer = &H332
    Public Const COM_GEN2_IDENT_FONT_NAME As Integer = &H333
    Public Const COM_GEN2_IDENT_FONT_SIZE As Integer = &H334
    Public Const COM_STATUS_3_ERROR_TITLE As Integer = &H1B0
    Public Const COM_STATUS_4_ERROR_TITLE As Integer = &H1B1
    Public Const COM_STATUS_CRC_ANC_ERROR_TITLE_B As Integer = &H1EC
    Public Const COM_STATUS_LINK_1_ERROR_TITLE As Integer = &H1B6
    Public Const COM_STATUS_LINK_2_ERROR_TITLE As Integer = &H1B7
    Public Const COM_STATUS_PAYLOAD_2_LINE_1 As Integer = &H251
    Public Const COM_STATUS_PAYLOAD_2_LINE_2 As Integer = &H252
    Public Const COM_INFO_HW_REVISION As Integer = &H102
    ''' <summary>
    ''' For each error rate, the B code is the A code plus 1. The pairs run CRCB
    ''' &amp;H348/&amp;H349, ANC &amp;H34A/&amp;H34B and Y &amp;H34C/&amp;H34D, a different type
    ''' order from the counts and the seconds.
    ''' </summary>
    Public Const COM_STATUS_CRC_ANC_ERROR_RATE As Integer = &H34A
    Public Const COM_STATUS_CRC_ANC_ERROR_RATE_B As Integer = &H34B
    Public Const COM_STATUS_CRC_CRCB_ERROR_RATE As Integer = &H348
    Public Const COM_STATUS_CRC_CRCB_ERROR_RATE_B As Integer = &H349
    Public Const COM_STATUS_CRC_Y_ERROR_RATE As Integer = &H34C
    Public Const COM_STATUS_CRC_Y_ERROR_RATE_B As Integer = &H34D
    ''' <summary>
    ''' The two link checksums are adjacent at &amp;H2A3/&amp;H2A4, just below the FREQ pair.
    ''' </summary>
    Public Const COM_STATUS_LINK_1_ACTIVE_PICTURE_CHECKSUM As Integer = &H2A3
    ''' <summary>
    ''' The GEN1 zone codes fill &amp;H398 (X_POS) to &amp;H3A5 (SCALE_X_TEXT), with &amp;H39E
    ''' unnamed. SCALE_X and SCALE_Y are not adjacent: SCALE_Y is &amp;H39C and SCALE_X is
    ''' &amp;H3A0.
    ''' </summary>
    Public Const COM_GEN1_ZONE_ANGLE As Integer = &H39A
    Public Const COM_GEN1_ZONE_SCALE_Y As Integer = &H39C
    ''' <summary>
    ''' Each custom zone block starts at &amp;H35C + &amp;H14*(n-1), that is &amp;H35C, &amp;H370
    ''' and &amp;H384. Inside each block the offsets are ANGLE 0, PHASE_INC 1, PHASE_START 2, RADIUS
    ''' 3, XPOS 4, XSWEEP 5, YPOS 6, YSWEEP 7, LINK_RATES 8 and MODE 9. For example, CUSTOM2_RADIUS
    ''' is &amp;H370 + 3 = &amp;H373.
    ''' </summary>
    Public Const COM_GEN1_ZONE_CUSTOM1_ANGLE As Integer = &H35C
    Public Const COM_GEN1_ZONE_CUSTOM1_YSWEEP As Integer = &H363
    Public Const COM_GEN1_ZONE_CUSTOM1_PHASE_INC As Integer = &H35D
    Public Const COM_GEN1_ZONE_CUSTOM1_PHASE_START As Integer = &H35E
    Public Const COM_GEN1_ZONE_CUSTOM1_RADIUS As Integer = &H35F
    Public Const COM_GEN1_ZONE_CUSTOM1_XPOS As Integer = &H360
    Public Const COM_GEN1_ZONE_CUSTOM1_XSWEEP As Integer = &H361
    Public Const COM_GEN1_ZONE_CUSTOM1_YPOS As Integer = &H362
    Public Const COM_GEN1_ZONE_CUSTOM2_ANGLE As Integer = &H370
    Public Const COM_GEN1_ZONE_CUSTOM2_YSWEEP As Integer = &H377
    Public Const COM_GEN1_ZONE_CUSTOM2_PHASE_INC As Integer = &H371
    Public Const COM_GEN1_ZONE_CUSTOM2_PHASE_START As Integer = &H372
    Public Const COM_GEN1_ZONE_CUSTOM2_RADIUS As Integer = &H373
    Public Const COM_GEN1_ZONE_CUSTOM2_XPOS As Integer = &H374
    Public Const COM_GEN1_ZONE_CUSTOM2_XSWEEP As Integer = &H375
    Public Const COM_GEN1_ZONE_CUSTOM2_YPOS As Integer = &H376
    Public Const COM_GEN1_ZONE_CUSTOM3_ANGLE As Integer = &H384
    Public Const COM_GEN1_ZONE_CUSTOM3_YSWEEP As Integer = &H38B
    Public Const COM_GEN1_ZONE_CUSTOM3_PHASE_INC As Integer = &H385
    Public Const COM_GEN1_ZONE_CUSTOM3_PHASE_START As Integer = &H386
    Public Const COM_GEN1_ZONE_CUSTOM3_RADIUS As Integer = &H387
    Public Const COM_GEN1_ZONE_CUSTOM3_XPOS As Integer = &H388
    Public Const COM_GEN1_ZONE_CUSTOM3_XSWEEP As Integer = &H389
    Public Const COM_GEN1_ZONE_CUSTOM3_YPOS As Integer = &H38A
    Public Const COM_GEN1_ZONE_DATA_COPY As Integer = &H39B
    Public Const COM_GEN1_ZONE_PHASE_INC As Integer = &H39D
    Public Const COM_GEN1_ZONE_SEL2 As Integer = &H3A1
    Public Const COM_GEN1_ZONE_START_PHASE As Integer = &H39F
    Public Const COM_GEN1_ZONE_SCALE_X As Integer = &H3A0
    Public Const COM_GEN1_ZONE_X_POS As Integer = &H398
    Public Const COM_GEN1_ZONE_Y_POS As Integer = &H399
    Public Const COM_GEN1_ZONE_LINK_SWEEP_RATE As Integer = &H3A2
    Public Const COM_GEN1_ZONE_MODE As Integer = &H3A3
    ''' <summary>
    ''' LINK_RATES and MODE are declared apart from the rest of their blocks but take offsets 8 and
    ''' 9. CUSTOM1 therefore ends at &amp;H365, CUSTOM3 at &amp;H38D, and codes 10 to 19 of each
    ''' block carry no name.
    ''' </summary>
    Public Const COM_GEN1_ZONE_CUSTOM1_LINK_RATES As Integer = &H364
    Public Const COM_GEN1_ZONE_CUSTOM1_MODE As Integer = &H365
    Public Const COM_GEN1_ZONE_CUSTOM2_LINK_RATES As Integer = &H378
    Public Const COM_GEN1_ZONE_CUSTOM2_MODE As Integer = &H379
    Public Const COM_GEN1_ZONE_CUSTOM3_LINK_RATES As Integer = &H38C
    Public Const COM_GEN1_ZONE_CUSTOM3_MODE As Integer = &H38D
    Public Const COM_GEN1_ZONE_SCALE_Y_TEXT As Integer = &H3A4
    Public Const COM_GEN1_ZONE_SCALE_X_TEXT As Integer = &H3A5
    Public Const COM_SYS_INFO_LABEL_3V3_EYE As Integer = &H2A1
    Public Const COM_SYS_INFO_VOLTAGE_3V5 As Integer = &H29C
    ''' <summary>
    ''' COM_INFO_BOARD_ID (&amp;H103) and COM_SYS_INFO_BOARD_ID (&amp;H298) are different codes with
    ''' similar names, so picking the wrong prefix silently selects the other one.
    ''' </summary>
    Public Const COM_INFO_BOARD_ID As Integer = &H103
    Public Const COM_EYE_CABLE_TYPE As Integer = &HBB
    Public Const COM_STATUS_FREQ_A As Integer = &H2A5
    Public Const COM_STATUS_FREQ_B As Integer = &H2A6
    Public Const COM_NETWORK_APPLY As Integer = &H16B
    Public Const COM_NETWORK_SETUP As Integer = &H16A
    Public Const COM_GEN1_STD_LONG_TEXT As Integer = &H26
    Public Const COM_ANLYS_DATA_DISPLAY As Integer = &H23C
    Public Const COM_ANLYS_ANC_INP_SEL As Integer = &H25F
    Public Const COM_ANLYS_DATA_INP_SEL As Integer = &H23A
    Public Const COM_ANLYS_DATA_UNPACK As Integer = &H23B
    Public Const COM_STATUS_LINK_2_ACTIVE_PICTURE_CHECKSUM As Integer = &H2A4
    Public Const COM_ANLYS_INP1_LONG_STD As Integer = &H235
    Public Const COM_ANLYS_INP2_LONG_STD As Integer = &H236
    Public Const COM_SCRIPTS_EDIT_STEP_TEXT_LABEL As Integer = &H6B0
    Public Const COM_EYE_CABLE_LENGTH_2 As Integer = &HD2
    ''' <summary>
    ''' For the jitter log codes, channel 2 is always channel 1 plus 2: SD_LEVEL &amp;H204 to
    ''' &amp;H206, ENABLE &amp;H205 to &amp;H207, HD_LEVEL &amp;H210 to &amp;H212 and 3G_LEVEL
    ''' &amp;H211 to &amp;H213.
    ''' </summary>
    Public Const COM_ANLYS_LOG_JITTER_2_HD_LEVEL As Integer = &H212
    Public Const COM_ANLYS_LOG_JITTER_2_3G_LEVEL As Integer = &H213
    Public Const COM_ANLYS_LOG_JITTER_1_HD_LEVEL As Integer = &H210
    Public Const COM_ANLYS_LOG_JITTER_1_3G_LEVEL As Integer = &H211
    Public Const COM_SYS_SCREEN_DUMP_FILE As Integer = &H1ED
    Public Const COM_ANLYS_TIMING_TOTAL_US_IN2 As Integer = &H315
    Public Const COM_ANLYS_TIMING_TOTAL_US_IN1 As Integer = &H312
    Public Const COM_ANLYS_TIMING_TOTAL_US_DIFF As Integer = &H30F
    Public Const COM_ANLYS_TIMING_OFFSET_TOTAL_US As Integer = &H30B
    Public Const COM_ANLYS_TIMING_ERROR_MSG_DIFF As Integer = &H31B
    Public Const COM_ANLYS_TIMING_ERROR_MSG_IN1 As Integer = &H319
    Public Const COM_ANLYS_TIMING_ERROR_MSG_IN2 As Integer = &H31A
    Public Const COM_SCRIPTS_MAKE_REPORT As Integer = &H6AF
    Public Const COM_SCRIPTS_SETUP As Integer = &H6AE
    ''' <summary>
    ''' EDIT_STEP_TAB is &amp;H3E8 (1000 decimal) and sits with EDIT_STEP_INPUT &amp;H3EA and
    ''' TOTAL_ERRORS &amp;H3EC, away from the &amp;H6AE script band.
    ''' </summary>
    Public Const COM_SCRIPTS_EDIT_STEP_TAB As Integer = &H3E8
    Public Const COM_MEMORY_BACKUP_SAVE As Integer = &H130
    Public Const COM_EYE_LOCKED As Integer = &HD3
    Public Const COM_SCRIPTS_EDIT_STEP_INPUT As Integer = &H3EA
    Public Const COM_EYE_COLOUR As Integer = &HD4
    ''' <summary>
    ''' COM_CHECK_YES and COM_CHECK_NO are adjacent, at &amp;H411 and &amp;H412.
    ''' </summary>
    Public Const COM_CHECK_YES As Integer = &H411
    Public Const COM_CHECK_NO As Integer = &H412
    Public Const COM_ANLYS_TIMING_SCALE As Integer = &H305
    Public Const COM_ANLYS_LOG_MARK As Integer = &H19A
    Public Const COM_EYE_SETUP As Integer = &HD5
    Public Const COM_MEMORY_MISC_EXT_LCD As Integer = &H13C
    Public Const COM_MEMORY_LAST_RESTORE As Integer = &H13B
    ''' <summary>
    ''' The user codes are spread out: LOG_IN is &amp;H672, LOG_OUT is &amp;H67A,
    ''' LOG_IN_PROMPT_INSERT_LINE is &amp;H67F and CURRENT_USER is &amp;H680.
    ''' </summary>
    Public Const COM_SYS_LOG_IN As Integer = &H672
    Public Const COM_SYS_LOG_OUT As Integer = &H67A
    Public Const COM_SYS_INFO_ERROR_COUNTS As Integer = &H2A2
    Public Const COM_SCRIPTS_TOTAL_ERRORS As Integer = &H3EC
    ''' <summary>
    ''' PACKET_LOG_USER_n is &amp;H5A7 + n, so user 3 is &amp;H5AA. The Dolby analysis error pair
    ''' follows directly at &amp;H5AB/&amp;H5AC.
    ''' </summary>
    Public Const COM_ANLYS_ANC_PACKET_LOG_USER_1 As Integer = &H5A8
    Public Const COM_ANLYS_ANC_PACKET_LOG_USER_2 As Integer = &H5A9
    Public Const COM_ANLYS_ANC_PACKET_LOG_USER_3 As Integer = &H5AA
    ''' <summary>
    ''' The ANC packet setup codes are spread out: USER_SETUP &amp;H514, CLEAR_ERRORS &amp;H515,
    ''' MARK_FOR_DELETE &amp;H543 and PACKET_LOG_ACTIVE &amp;H579.
    ''' </summary>
    Public Const COM_ANLYS_ANC_PACKET_MARK_FOR_DELETE As Integer = &H543
    Public Const COM_ANLYS_ANC_PACKET_USER_SETUP As Integer = &H514
    ''' <summary>
    ''' Each user packet takes four codes from &amp;H5DC + 4*(n-1), in the order DID, NAME, SDID,
    ''' STREAM. For example, user 3 STREAM is &amp;H5DC + 8 + 3 = &amp;H5E7.
    ''' </summary>
    Public Const COM_ANC_PACKET_USER_1_DID As Integer = &H5DC
    Public Const COM_ANC_PACKET_USER_1_SDID As Integer = &H5DE
    Public Const COM_ANC_PACKET_USER_1_STREAM As Integer = &H5DF
    Public Const COM_ANC_PACKET_USER_2_DID As Integer = &H5E0
    Public Const COM_ANC_PACKET_USER_2_SDID As Integer = &H5E2
    Public Const COM_ANC_PACKET_USER_2_STREAM As Integer = &H5E3
    Public Const COM_ANC_PACKET_USER_3_DID As Integer = &H5E4
    Public Const COM_ANC_PACKET_USER_3_SDID As Integer = &H5E6
    Public Const COM_ANC_PACKET_USER_3_STREAM As Integer = &H5E7
    Public Const COM_ANC_PACKET_USER_1_NAME As Integer = &H5DD
    Public Const COM_ANC_PACKET_USER_2_NAME As Integer = &H5E1
    Public Const COM_ANC_PACKET_USER_3_NAME As Integer = &H5E5
    Public Const COM_ANLYS_ANC_PACKET_LOG_ACTIVE As Integer = &H579
    Public Const COM_ANLYS_LOG_SDI_AUDIO_ERRORS_ENABLE As Integer = &H214
    ''' <summary>
    ''' AUDIO_DBN and AUDIO_PHASE_BITS (&amp;H5FA/&amp;H5FB) sit inside the ANC trigger span,
    ''' between TRIGGER_RANGE (&amp;H5F7) and TRIGGER_DID (&amp;H5FD).
    ''' </summary>
    Public Const COM_STATUS_AUDIO_DBN As Integer = &H5FA
    Public Const COM_STATUS_AUDIO_PHASE_BITS As Integer = &H5FB
    Public Const COM_ANLYS_DOLBY_SOURCE As Integer = &H604
    Public Const COM_ANLYS_DOLBY_OVERVIEW As Integer = &H605
    ''' <summary>
    ''' On the analysis side, F2 is F1 plus 2 for both NTSC (&amp;H622 to &amp;H624) and PAL
    ''' (&amp;H623 to &amp;H625). The GEN side orders them PAL_F1 &amp;H636, NTSC_F1 &amp;H637,
    ''' NTSC_F2 &amp;H638, PAL_F2 &amp;H639, so mapping NTSC_F1 needs plus &amp;H15 but PAL_F1 needs
    ''' plus &amp;H13.
    ''' </summary>
    Public Const COM_ANLYS_ANC_VI_AFD_TYPE As Integer = &H628
    Public Const COM_ANLYS_ANC_VI_PAL_LINE_F1 As Integer = &H623
    Public Const COM_ANLYS_ANC_VI_MODE As Integer = &H626
    Public Const COM_ANLYS_ANC_WSS_TYPE As Integer = &H61A
    Public Const COM_ANLYS_ANC_WSS_LINE As Integer = &H618
    Public Const COM_ANLYS_ANC_WSS_MODE As Integer = &H619
    Public Const COM_GEN_ANC_VI_PAL_LINE_F1 As Integer = &H636
    Public Const COM_GEN_ANC_WSS_LINE As Integer = &H62C
    ''' <summary>
    ''' The analysis PRESENT codes are adjacent: WSS &amp;H654, VI &amp;H655, CC &amp;H656. The GEN
    ''' ones are scattered: WSS &amp;H630, VI &amp;H63D, CC &amp;H643.
    ''' </summary>
    Public Const COM_ANLYS_CC_PRESENT As Integer = &H656
    Public Const COM_ANLYS_VI_PRESENT As Integer = &H655
    Public Const COM_ANLYS_WSS_PRESENT As Integer = &H654
    Public Const COM_GEN_CC_PRESENT As Integer = &H643
    Public Const COM_GEN_VI_PRESENT As Integer = &H63D
    Public Const COM_GEN_WSS_PRESENT As Integer = &H630
    Public Const COM_GEN_ANC_VI_PAL_LINE_F2 As Integer = &H639
    Public Const COM_ANLYS_ANC_VI_PAL_LINE_F2 As Integer = &H625
    Public Const COM_ANLYS_ANC_VI_NTSC_LINE_F1 As Integer = &H622
    Public Const COM_ANLYS_ANC_VI_NTSC_LINE_F2 As Integer = &H624
    Public Const COM_GEN_ANC_VI_NTSC_LINE_F1 As Integer = &H637
    Public Const COM_GEN_ANC_VI_NTSC_LINE_F2 As Integer = &H638
    Public Const COM_ANLYS_ANC_VI_AR_TYPE As Integer = &H627
    Public Const COM_ANLYS_DOLBY_PGM_SOURCE As Integer = &H606
    Public Const COM_ANLYS_DOLBY_PGM_STATUS As Integer = &H607
    Public Const COM_ANLYS_DOLBY_LINES As Integer = &H60B
    Public Const COM_ANLYS_DOLBY_REF_SOURCE As Integer = &H608
    Public Const COM_ANLYS_DOLBY_RELATIVE_NOMINAL As Integer = &H609
    Public Const COM_ANLYS_DOLBY_US As Integer = &H60C
    Public Const COM_ANLYS_DOLBY_PGM_GAINS As Integer = &H60E
    Public Const COM_ANLYS_DOLBY_PGM_DESCRIPTION As Integer = &H60D
    Public Const COM_ANLYS_DOLBY_CLEAR_ERRORS As Integer = &H5AB
    Public Const COM_ANLYS_DOLBY_ERRORS As Integer = &H5AC
    ''' <summary>
    ''' The four Dolby log enables fill &amp;H690 to &amp;H693 in the order ERRORS, TIMING,
    ''' COMMON_META_DATA, PROGRAM_META_DATA, not in their declaration order.
    ''' </summary>
    Public Const COM_ANLYS_LOG_DOLBY_COMMON_META_DATA_ENABLE As Integer = &H692
    Public Const COM_ANLYS_LOG_DOLBY_ERRORS_ENABLE As Integer = &H690
    Public Const COM_ANLYS_LOG_DOLBY_PROGRAM_META_DATA_ENABLE As Integer = &H693
    Public Const COM_ANLYS_LOG_DOLBY_TIMING_ENABLE As Integer = &H691
    ''' <summary>
    ''' AUDIO_GROUP_n_STATUS is &amp;H252 + n, so group 4 is &amp;H256, which sits just after
    ''' PAYLOAD_2_LINE_2 (&amp;H252).
    ''' </summary>
    Public Const COM_ANLYS_AUDIO_GROUP_1_STATUS As Integer = &H253
    Public Const COM_ANLYS_AUDIO_GROUP_2_STATUS As Integer = &H254
    Public Const COM_ANLYS_AUDIO_GROUP_3_STATUS As Integer = &H255
    Public Const COM_ANLYS_AUDIO_GROUP_4_STATUS As Integer = &H256
    Public Const COM_ANLYS_LOG_ACTIVE_PICTURE_CRC_ENABLE As Integer = &H215
    Public Const COM_ANLYS_DOLBY_REF_SOURCE_INFO As Integer = &H60A
    Public Const COM_SYS_LOG_IN_PROMPT_INSERT_LINE As Integer = &H67F
    Public Const COM_REMOTE_DISABLE_KEYBOARD As Integer = &H16C
    Public Const COM_SYS_CURRENT_USER As Integer = &H680
    Public Const COM_STATUS_IGNORE_SWITCH_LINE As Integer = &H1B2
    Public Const COM_ANLYS_LOG_TRS_ERRORS_ENABLE As Integer = &H216
    ''' <summary>
    ''' In each framer pair, the B code is the A code plus 1, and the clear code is the count code
    ''' plus 2: FRAMER_ERRORS &amp;H34E becomes CLEAR_FRAMER_ERRORS &amp;H350.
    ''' </summary>
    Public Const COM_STATUS_FRAMER_ERRORS As Integer = &H34E
    Public Const COM_STATUS_FRAMER_ERRORS_B As Integer = &H34F
    Public Const COM_STATUS_CLEAR_FRAMER_ERRORS As Integer = &H350
    Public Const COM_STATUS_CLEAR_FRAMER_ERRORS_B As Integer = &H351
    Public Const COM_ANLYS_LOG_FORCE_CLEAR As Integer = &H19B
    ''' <summary>
    ''' LOG_AUDIO_PAIR_n is &amp;H699 + n, so pair 8 is &amp;H6A1. The disk codes start three codes
    ''' later.
    ''' </summary>
    Public Const COM_ANLYS_LOG_AUDIO_PAIR_1 As Integer = &H69A
    Public Const COM_ANLYS_LOG_AUDIO_PAIR_2 As Integer = &H69B
    Public Const COM_ANLYS_LOG_AUDIO_PAIR_3 As Integer = &H69C
    Public Const COM_ANLYS_LOG_AUDIO_PAIR_4 As Integer = &H69D
    Public Const COM_ANLYS_LOG_AUDIO_PAIR_5 As Integer = &H69E
    Public Const COM_ANLYS_LOG_AUDIO_PAIR_6 As Integer = &H69F
    Public Const COM_ANLYS_LOG_AUDIO_PAIR_7 As Integer = &H6A0
    Public Const COM_ANLYS_LOG_AUDIO_PAIR_8 As Integer = &H6A1
    Public Const COM_SCRIPTS_CONTINUE As Integer = &H6C6
    ''' <summary>
    ''' Each CLEAR code is one below its CHANGES code, and link 2 is link 1 plus 2: LINK_1 is
    ''' &amp;H2BC/&amp;H2BD and LINK_2 is &amp;H2BE/&amp;H2BF.
    ''' </summary>
    Public Const COM_STATUS_LINK_1_ACTIVE_PICTURE_CHANGES As Integer = &H2BD
    Public Const COM_STATUS_LINK_1_ACTIVE_PICTURE_CHANGES_CLEAR As Integer = &H2BC
    Public Const COM_STATUS_LINK_2_ACTIVE_PICTURE_CHANGES As Integer = &H2BF
    Public Const COM_STATUS_LINK_2_ACTIVE_PICTURE_CHANGES_CLEAR As Integer = &H2BE
    Public Const COM_ANLYS_ANC_PACKET_CLEAR_ERRORS As Integer = &H515
    ''' <summary>
    ''' RANGE1, START and STOP take &amp;H5EB to &amp;H5ED, and RANGE2 repeats them plus 3 at
    ''' &amp;H5EE to &amp;H5F0. The remaining triggers run to VI_B2 at &amp;H602, with &amp;H5F2 and
    ''' &amp;H5F8 to &amp;H5FC not named as triggers.
    ''' </summary>
    Public Const COM_ANC_TRIGGER_ANC_GAPS As Integer = &H5F6
    Public Const COM_ANC_TRIGGER_CHECKSUM As Integer = &H5F3
    Public Const COM_ANC_TRIGGER_DBN As Integer = &H5F4
    Public Const COM_ANC_TRIGGER_HANC_VANC As Integer = &H5F1
    Public Const COM_ANC_TRIGGER_RANGE1 As Integer = &H5EB
    Public Const COM_ANC_TRIGGER_RANGE1_STOP As Integer = &H5ED
    Public Const COM_ANC_TRIGGER_RANGE1_START As Integer = &H5EC
    Public Const COM_ANC_TRIGGER_RANGE2 As Integer = &H5EE
    Public Const COM_ANC_TRIGGER_RANGE2_STOP As Integer = &H5F0
    Public Const COM_ANC_TRIGGER_RANGE2_START As Integer = &H5EF
    Public Const COM_ANC_TRIGGER_PARITY As Integer = &H5F5
    Public Const COM_ANC_TRIGGER_RANGE As Integer = &H5F7
    Public Const COM_ANC_TRIGGER_VI_A1 As Integer = &H5FF
    Public Const COM_ANC_TRIGGER_VI_A2 As Integer = &H600
    Public Const COM_ANC_TRIGGER_VI_B1 As Integer = &H601
    Public Const COM_ANC_TRIGGER_VI_B2 As Integer = &H602
    Public Const COM_ANLYS_ANC_SAMPLE_NO As Integer = &H266
    Public Const COM_ANC_TRIGGER_DID As Integer = &H5FD
    Public Const COM_ANC_TRIGGER_SDID As Integer = &H5FE
    Public Const COM_AUDIO_TAB_SELECT As Integer = &H8
    Public Const COM_ANLYS_LOUDNESS_METER As Integer = &H714
    Public Const COM_ANLYS_LOUDNESS_METER_VALUE As Integer = &H715
    ''' <summary>
    ''' The COM_FILE_ codes take &amp;H73A to &amp;H740, with &amp;H73D unnamed: FILENAME, FILELIST
    ''' and DATE come first, then SAVE, LOAD and DELETE.
    ''' </summary>
    Public Const COM_FILE_DATE As Integer = &H73C
    Public Const COM_FILE_FILELIST As Integer = &H73B
    Public Const COM_FILE_FILENAME As Integer = &H73A
    Public Const COM_FILE_LOAD As Integer = &H73F
    Public Const COM_FILE_SAVE As Integer = &H73E
    Public Const COM_FILE_DELETE As Integer = &H740
    ''' <summary>
    ''' The GEN1 and GEN2 moving-box colour codes sit at the end of their own bands (&amp;H4E and
    ''' &amp;H335), not at a fixed distance from each other.
    ''' </summary>
    Public Const COM_GEN1_MOVING_BOX_COLOUR As Integer = &H4E
    Public Const COM_GEN2_MOVING_BOX_COLOUR As Integer = &H335
    Public Const COM_ANLYS_ANC_COPY_TO_CURSOR As Integer = &H264
    Public Const COM_ANLYS_ANC_INSPECT_INP_SEL As Integer = &H260
    ''' <summary>
    ''' The AES status trio runs CLEAR &amp;H352, ERRORS &amp;H353 and ERROR_SECS &amp;H354,
    ''' directly after the framer clear codes.
    ''' </summary>
    Public Const COM_STATUS_AES_ERROR_SECS As Integer = &H354
    Public Const COM_STATUS_AES_ERRORS As Integer = &H353
    Public Const COM_STATUS_CLEAR_AES_ERRORS As Integer = &H352
    ''' <summary>
    ''' Each CMD_EXT_LCD_ _SIZE code is its _DISP code plus &amp;H32 (50): BOTTOM_MID2 &amp;H4BE
    ''' becomes &amp;H4F0, and TOP_MID2 &amp;H4B2 becomes &amp;H4E4. These names use the CMD_ prefix
    ''' rather than COM_.
    ''' </summary>
    Public Const CMD_EXT_LCD_BOTTOM_MID2_DISP As Integer = &H4BE
    Public Const CMD_EXT_LCD_BOTTOM_MID2_SIZE As Integer = &H4F0
    Public Const CMD_EXT_LCD_MID1_MID2_DISP As Integer = &H4B6
    Public Const CMD_EXT_LCD_MID1_MID2_SIZE As Integer = &H4E8
    Public Const CMD_EXT_LCD_MID2_LEFT_DISP As Integer = &H4B8
    Public Const CMD_EXT_LCD_MID2_LEFT_SIZE As Integer = &H4EA
    Public Const CMD_EXT_LCD_MID2_MID1_DISP As Integer = &H4B9
    Public Const CMD_EXT_LCD_MID2_MID1_SIZE As Integer = &H4EB
    Public Const CMD_EXT_LCD_MID2_MID2_DISP As Integer = &H4BA
    Public Const CMD_EXT_LCD_MID2_MID2_SIZE As Integer = &H4EC
    Public Const CMD_EXT_LCD_MID2_RIGHT_DISP As Integer = &H4BB
    Public Const CMD_EXT_LCD_MID2_RIGHT_SIZE As Integer = &H4ED
    Public Const CMD_EXT_LCD_TOP_MID2_DISP As Integer = &H4B2
    Public Const CMD_EXT_LCD_TOP_MID2_SIZE As Integer = &H4E4
    ''' <summary>
    ''' The Dolby metadata names are spaced 9 apart from &amp;H7ED in alphabetical order, so the
    ''' k-th one (counting from 0) is &amp;H7ED + 9k. For example, ROOM_TYPE is k = 22, giving
    ''' &amp;H7ED + 198 = &amp;H8B3. DOWN_MIX_MODE_1 (&amp;H82D) sits inside one of these gaps.
    ''' </summary>
    Public Const COM_GEN_DOLBY_BS_MOD As Integer = &H7ED
    Public Const COM_GEN_DOLBY_CHAN_MODE As Integer = &H7F6
    Public Const COM_GEN_DOLBY_COPYRIGHT As Integer = &H7FF
    Public Const COM_GEN_DOLBY_CTR_DOWN_MIX As Integer = &H808
    Public Const COM_GEN_DOLBY_DIALOG_NORM As Integer = &H811
    Public Const COM_GEN_DOLBY_DOLBY_SURND_EX As Integer = &H81A
    Public Const COM_GEN_DOLBY_DOLBY_SURROUND As Integer = &H823
    Public Const COM_GEN_DOLBY_DOWN_MIX_MODE As Integer = &H82C
    Public Const COM_GEN_DOLBY_ERRORS As Integer = &H7DA
    ''' <summary>
    ''' The Dolby setup codes fill &amp;H7D0 (PGM_CONFIG) to &amp;H7DC (INFO) without gaps, while
    ''' PGM_DESCRIPTION sits apart at &amp;H7E4.
    ''' </summary>
    Public Const COM_GEN_DOLBY_BIT_DEPTH As Integer = &H7D2
    Public Const COM_GEN_DOLBY_FRAME_RATE As Integer = &H7D6
    Public Const COM_GEN_DOLBY_HPF As Integer = &H835
    Public Const COM_GEN_DOLBY_LFE As Integer = &H83E
    Public Const COM_GEN_DOLBY_LFE_FILTER As Integer = &H847
    Public Const COM_GEN_DOLBY_LINE_MODE As Integer = &H850
    Public Const COM_GEN_DOLBY_LINES As Integer = &H7D3
    Public Const COM_GEN_DOLBY_LPF As Integer = &H859
    Public Const COM_GEN_DOLBY_LR_CTR_DOWN_MIX As Integer = &H862
    Public Const COM_GEN_DOLBY_LR_SUR_DOWN_MIX As Integer = &H86B
    Public Const COM_GEN_DOLBY_LRO_CTR_DOWN_MIX As Integer = &H874
    Public Const COM_GEN_DOLBY_LRO_SUR_DOWN_MIX As Integer = &H87D
    Public Const COM_GEN_DOLBY_MIX_LEVEL As Integer = &H886
    Public Const COM_GEN_DOLBY_ORIG_RATE As Integer = &H7D7
    Public Const COM_GEN_DOLBY_ORIG_STREAM As Integer = &H88F
    Public Const COM_GEN_DOLBY_PGM_CONFIG As Integer = &H7D0
    Public Const COM_GEN_DOLBY_PGM_DESCRIPTION As Integer = &H7E4
    Public Const COM_GEN_DOLBY_PGM_SOURCE As Integer = &H7D8
    Public Const COM_GEN_DOLBY_PHASE_FILTER As Integer = &H898
    Public Const COM_GEN_DOLBY_RELATIVE_NOMINAL As Integer = &H7D4
    Public Const COM_GEN_DOLBY_RF_MODE As Integer = &H8A1
    Public Const COM_GEN_DOLBY_RF_OV_PROT As Integer = &H8AA
    Public Const COM_GEN_DOLBY_ROOM_TYPE As Integer = &H8B3
    Public Const COM_GEN_DOLBY_SUR_3DB_ATT As Integer = &H8BC
    Public Const COM_GEN_DOLBY_SUR_DOWN_MIX As Integer = &H8C5
    Public Const COM_ANLYS_LOG_TIME_LIMIT As Integer = &H19C
    Public Const COM_ANLYS_LOG_END_TIME As Integer = &H1A0
    Public Const COM_ANLYS_LOG_SET_END_TIME As Integer = &H19F
    Public Const COM_ANLYS_LOG_START_TIME As Integer = &H19E
    Public Const COM_ANLYS_LOG_SET_START_TIME As Integer = &H19D
    ''' <summary>
    ''' The start and end hour and minute fields take &amp;H217 to &amp;H21A. START_TIME_HOURS and
    ''' START_TIME_MINUTES come before the END pair.
    ''' </summary>
    Public Const COM_LOG_END_TIME_HOURS As Integer = &H219
    Public Const COM_LOG_END_TIME_MINUTES As Integer = &H21A
    Public Const COM_LOG_START_TIME_HOURS As Integer = &H217
    Public Const COM_LOG_START_TIME_MINUTES As Integer = &H218
    Public Const COM_REMOTE_TAB_SELECT As Integer = &H177
    Public Const COM_GEN_DOLBY_SET_GAINS As Integer = &H7D9
    Public Const COM_GEN_DOLBY_TYPE As Integer = &H7D1
    ''' <summary>
    ''' Takes DOWN_MIX_MODE plus 1 (&amp;H82D), inside the nine-code gap before COM_GEN_DOLBY_HPF
    ''' (&amp;H835).
    ''' </summary>
    Public Const COM_GEN_DOLBY_DOWN_MIX_MODE_1 As Integer = &H82D
    Public Const COM_SCRIPTS_EDIT_MOVE_STEP_DOWN As Integer = &H6C8
    Public Const COM_SCRIPTS_EDIT_MOVE_STEP_UP As Integer = &H6C7
    Public Const COM_ANLYS_LOG_SMPTE_352_ERRORS_ENABLE As Integer = &H21B
    Public Const COM_GEN_DOLBY_INFO As Integer = &H7DC
    Public Const COM_GEN_DOLBY_NAME As Integer = &H7DB
    Public Const COM_GEN_DOLBY_DEFAULT As Integer = &H7D5
    ''' <summary>
    ''' These four BOARD names reuse numbers already held by SYS_INFO readouts: BOARD_SELECT matches
    ''' VOLTAGE_PSU (&amp;H296), BOARD_ID matches VOLTAGE_5V0 (&amp;H298) and BOARD_DESCRIPTION
    ''' matches VOLTAGE_NEG_5V0 (&amp;H299). Code that branches on the number cannot tell them
    ''' apart, and a Select Case that lists both names runs only the first matching branch.
    ''' </summary>
    Public Const COM_SYS_INFO_BOARD_SELECT As Integer = &H296
    Public Const COM_SYS_INFO_BOARD_DESCRIPTION As Integer = &H299
    Public Const COM_SYS_INFO_BOARD_ID As Integer = &H298
    ''' <summary>
    ''' The board inputs take SDI1 to SDI4 at &amp;H8FC to &amp;H8FF. Slot inputs are &amp;H906 +
    ''' 5*(slot-1) + (sdi-1), so SLOT4_SDI3 is &amp;H906 + 15 + 2 = &amp;H917. Each slot block
    ''' leaves two codes after SDI3 unnamed.
    ''' </summary>
    Public Const COM_BOARD_OPTICAL_IN_SDI1 As Integer = &H8FC
    Public Const COM_BOARD_OPTICAL_IN_SDI2 As Integer = &H8FD
    Public Const COM_BOARD_OPTICAL_IN_SDI3 As Integer = &H8FE
    Public Const COM_BOARD_OPTICAL_IN_SDI4 As Integer = &H8FF
    Public Const COM_SLOT1_OPTICAL_IN_SDI1 As Integer = &H906
    Public Const COM_SLOT1_OPTICAL_IN_SDI2 As Integer = &H907
    Public Const COM_SLOT1_OPTICAL_IN_SDI3 As Integer = &H908
    Public Const COM_SLOT2_OPTICAL_IN_SDI1 As Integer = &H90B
    Public Const COM_SLOT2_OPTICAL_IN_SDI2 As Integer = &H90C
    Public Const COM_SLOT2_OPTICAL_IN_SDI3 As Integer = &H90D
    Public Const COM_SLOT3_OPTICAL_IN_SDI1 As Integer = &H910
    Public Const COM_SLOT3_OPTICAL_IN_SDI2 As Integer = &H911
    Public Const COM_SLOT3_OPTICAL_IN_SDI3 As Integer = &H912
    Public Const COM_SLOT4_OPTICAL_IN_SDI1 As Integer = &H915
    Public Const COM_SLOT4_OPTICAL_IN_SDI2 As Integer = &H916
    Public Const COM_SLOT4_OPTICAL_IN_SDI3 As Integer = &H917
    ''' <summary>
    ''' BOARD_UID reuses &amp;H29A, the number of COM_SYS_INFO_VOLTAGE_2V5. FAN_STATE takes
    ''' &amp;H29B, which is unique in this table.
    ''' </summary>
    Public Const COM_SYS_INFO_BOARD_UID As Integer = &H29A
    Public Const COM_SYS_INFO_FAN_STATE As Integer = &H29B
End Class
