Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.RTB_Temp = New System.Windows.Forms.RichTextBox
        Me.Group_regular = New System.Windows.Forms.GroupBox
        Me.Button_pointsWBW = New System.Windows.Forms.Button
        Me.button_movepoints = New System.Windows.Forms.Button
        Me.tb_pointsmanual = New System.Windows.Forms.TextBox
        Me.NUD_pointschange = New System.Windows.Forms.NumericUpDown
        Me.Button_pointsround = New System.Windows.Forms.Button
        Me.rtb_pointsround = New System.Windows.Forms.RichTextBox
        Me.Button_pointsday = New System.Windows.Forms.Button
        Me.Button_pointsmonth = New System.Windows.Forms.Button
        Me.rtb_pointsday = New System.Windows.Forms.RichTextBox
        Me.Button_saypoints = New System.Windows.Forms.Button
        Me.CM_ListTop = New System.Windows.Forms.ContextMenu
        Me.MI_ListTopPlayers = New System.Windows.Forms.MenuItem
        Me.MI_ListPlayersOnly = New System.Windows.Forms.MenuItem
        Me.CB_Pointsround = New System.Windows.Forms.ComboBox
        Me.CB_Pointsday = New System.Windows.Forms.ComboBox
        Me.CB_Pointsmonth = New System.Windows.Forms.ComboBox
        Me.NUD_manualadd = New System.Windows.Forms.NumericUpDown
        Me.Button_changepoints = New System.Windows.Forms.Button
        Me.Button_addpoints = New System.Windows.Forms.Button
        Me.Button_Loadpoints = New System.Windows.Forms.Button
        Me.Button_savepoints = New System.Windows.Forms.Button
        Me.rtb_pointsmonth = New System.Windows.Forms.RichTextBox
        Me.RTB_weekbyweek = New System.Windows.Forms.RichTextBox
        Me.RTB_Points = New System.Windows.Forms.RichTextBox
        Me.GroupBox_Macro = New System.Windows.Forms.GroupBox
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.Button_MacroExit = New System.Windows.Forms.Button
        Me.Button_SaveMacros = New System.Windows.Forms.Button
        Me.Button_macro1 = New System.Windows.Forms.Button
        Me.Button_macro2 = New System.Windows.Forms.Button
        Me.Button_macro3 = New System.Windows.Forms.Button
        Me.Button_macro4 = New System.Windows.Forms.Button
        Me.Button_macro5 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button_DP = New System.Windows.Forms.Button
        Me.Button_Start = New System.Windows.Forms.Button
        Me.Button_macro6 = New System.Windows.Forms.Button
        Me.Button_macro7 = New System.Windows.Forms.Button
        Me.Button_macro8 = New System.Windows.Forms.Button
        Me.Button_TieBreaker = New System.Windows.Forms.Button
        Me.CM_TieBreaker = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.TB_Temp = New System.Windows.Forms.TextBox
        Me.RTB_TieBreaker = New System.Windows.Forms.RichTextBox
        Me.Button_ExitTie = New System.Windows.Forms.Button
        Me.Button_StartTie = New System.Windows.Forms.Button
        Me.Button_GetNumbers = New System.Windows.Forms.Button
        Me.CM_AutoFill = New System.Windows.Forms.ContextMenu
        Me.MI_AutoFill = New System.Windows.Forms.MenuItem
        Me.Button_PickNumber = New System.Windows.Forms.Button
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.Button_ListWhoCanAnswer = New System.Windows.Forms.Button
        Me.Button_NeedsToAnswer = New System.Windows.Forms.Button
        Me.Button_ReSetTie = New System.Windows.Forms.Button
        Me.GB_TieBreaker = New System.Windows.Forms.GroupBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.CH_Name = New System.Windows.Forms.ColumnHeader
        Me.CH_Reel1 = New System.Windows.Forms.ColumnHeader
        Me.CH_Reel2 = New System.Windows.Forms.ColumnHeader
        Me.CH_Reel3 = New System.Windows.Forms.ColumnHeader
        Me.CH_Reel4 = New System.Windows.Forms.ColumnHeader
        Me.CH_Reel5 = New System.Windows.Forms.ColumnHeader
        Me.CH_Holds = New System.Windows.Forms.ColumnHeader
        Me.GoodSpin = New System.Windows.Forms.ColumnHeader
        Me.CM_ListBox = New System.Windows.Forms.ContextMenu
        Me.MI_DeletePlayer = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MI_ESPSpinText = New System.Windows.Forms.MenuItem
        Me.MI_ReSendRolls = New System.Windows.Forms.MenuItem
        Me.MI_ESPReqHolds = New System.Windows.Forms.MenuItem
        Me.MI_SayPlayerSpins = New System.Windows.Forms.MenuItem
        Me.MI_SayGoodHand = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MI_ReSendALL = New System.Windows.Forms.MenuItem
        Me.MI_ReturnScore = New System.Windows.Forms.MenuItem
        Me.delay_num = New System.Windows.Forms.ComboBox
        Me.Button_oddsExit = New System.Windows.Forms.Button
        Me.Button_SavePayouts = New System.Windows.Forms.Button
        Me.Button_LoadPayouts = New System.Windows.Forms.Button
        Me.TB_ManualHoldsAvie = New System.Windows.Forms.TextBox
        Me.Button_UpdateHolds = New System.Windows.Forms.Button
        Me.Label_Reel1 = New System.Windows.Forms.Label
        Me.Label_Reel2 = New System.Windows.Forms.Label
        Me.Label_Reel3 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MI_Start = New System.Windows.Forms.MenuItem
        Me.MI_Recover = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MI_exit = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MI_ViewBasic = New System.Windows.Forms.MenuItem
        Me.MI_ViewNormal = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MI_EditMacros = New System.Windows.Forms.MenuItem
        Me.MI_Editodds = New System.Windows.Forms.MenuItem
        Me.MI_About = New System.Windows.Forms.MenuItem
        Me.TB_NoWinners = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.ESPdelay_num = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.NUD_NumberOfRounds = New System.Windows.Forms.NumericUpDown
        Me.NUD_CloseAtRound = New System.Windows.Forms.NumericUpDown
        Me.NUD_ListTopPlayers = New System.Windows.Forms.NumericUpDown
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.CB_AlwaysOnTop = New System.Windows.Forms.CheckBox
        Me.NUD_StartCredit = New System.Windows.Forms.NumericUpDown
        Me.NUD_Winnings0 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Winnings1 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Winnings2 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Winnings3 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Winnings5 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Winnings4 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Winnings7 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Winnings8 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Winnings6 = New System.Windows.Forms.NumericUpDown
        Me.GB_PayOutOdds = New System.Windows.Forms.GroupBox
        Me.NUD_ActivationCost = New System.Windows.Forms.NumericUpDown
        Me.Label37 = New System.Windows.Forms.Label
        Me.NUD_Winnings9 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Winnings10 = New System.Windows.Forms.NumericUpDown
        Me.NUD_ChanceOfJoker = New System.Windows.Forms.NumericUpDown
        Me.NUD_Countdown = New System.Windows.Forms.NumericUpDown
        Me.Button_macro9 = New System.Windows.Forms.Button
        Me.Button_macro10 = New System.Windows.Forms.Button
        Me.Button_AskForRegs = New System.Windows.Forms.Button
        Me.Button_NextRound = New System.Windows.Forms.Button
        Me.Button_GetRegs = New System.Windows.Forms.Button
        Me.Button_CheckHolds = New System.Windows.Forms.Button
        Me.CM_OverRideCheck = New System.Windows.Forms.ContextMenu
        Me.MI_OverRideCheck = New System.Windows.Forms.MenuItem
        Me.MI_ESPNoneHolders = New System.Windows.Forms.MenuItem
        Me.CM_SayAllSpins = New System.Windows.Forms.ContextMenu
        Me.MI_SayAllSpins = New System.Windows.Forms.MenuItem
        Me.MI_EveryonesGood = New System.Windows.Forms.MenuItem
        Me.Button_AllGood = New System.Windows.Forms.Button
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.SBP_Players = New System.Windows.Forms.StatusBarPanel
        Me.SBP_PlayersAmount = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.SBP_Left2Hold = New System.Windows.Forms.StatusBarPanel
        Me.SBP_Left2HoldAmount = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.SBP_GoodHands = New System.Windows.Forms.StatusBarPanel
        Me.SBP_GoodHandsAmount = New System.Windows.Forms.StatusBarPanel
        Me.RTB_FileTemp = New System.Windows.Forms.RichTextBox
        Me.Label_RoundNumber = New System.Windows.Forms.Label
        Me.LB_Temp = New System.Windows.Forms.ListBox
        Me.Label_Reel4 = New System.Windows.Forms.Label
        Me.Label_Reel5 = New System.Windows.Forms.Label
        Me.GB_NormalSize = New System.Windows.Forms.GroupBox
        Me.GB_BasicSize = New System.Windows.Forms.GroupBox
        Me.Label_lefttohold = New System.Windows.Forms.Label
        Me.Button_SayRoundPoints = New System.Windows.Forms.Button
        Me.Button_GameTotal = New System.Windows.Forms.Button
        Me.Label_GoodHands = New System.Windows.Forms.Label
        Me.CountdownTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Group_regular.SuspendLayout()
        CType(Me.NUD_pointschange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_manualadd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Macro.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_TieBreaker.SuspendLayout()
        CType(Me.NUD_NumberOfRounds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CloseAtRound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ListTopPlayers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_StartCredit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Winnings0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Winnings1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Winnings2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Winnings3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Winnings5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Winnings4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Winnings7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Winnings8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Winnings6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_PayOutOdds.SuspendLayout()
        CType(Me.NUD_ActivationCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Winnings9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Winnings10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ChanceOfJoker, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Countdown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_Players, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_PlayersAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_Left2Hold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_Left2HoldAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_GoodHands, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_GoodHandsAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RTB_Temp
        '
        Me.RTB_Temp.Location = New System.Drawing.Point(360, 288)
        Me.RTB_Temp.Name = "RTB_Temp"
        Me.RTB_Temp.Size = New System.Drawing.Size(80, 16)
        Me.RTB_Temp.TabIndex = 46
        Me.RTB_Temp.TabStop = False
        Me.RTB_Temp.Text = "Temp Rich Text Box"
        Me.RTB_Temp.WordWrap = False
        '
        'Group_regular
        '
        Me.Group_regular.Controls.Add(Me.Button_pointsWBW)
        Me.Group_regular.Controls.Add(Me.button_movepoints)
        Me.Group_regular.Controls.Add(Me.tb_pointsmanual)
        Me.Group_regular.Controls.Add(Me.NUD_pointschange)
        Me.Group_regular.Controls.Add(Me.Button_pointsround)
        Me.Group_regular.Controls.Add(Me.rtb_pointsround)
        Me.Group_regular.Controls.Add(Me.Button_pointsday)
        Me.Group_regular.Controls.Add(Me.Button_pointsmonth)
        Me.Group_regular.Controls.Add(Me.rtb_pointsday)
        Me.Group_regular.Controls.Add(Me.Button_saypoints)
        Me.Group_regular.Controls.Add(Me.CB_Pointsround)
        Me.Group_regular.Controls.Add(Me.CB_Pointsday)
        Me.Group_regular.Controls.Add(Me.CB_Pointsmonth)
        Me.Group_regular.Controls.Add(Me.NUD_manualadd)
        Me.Group_regular.Controls.Add(Me.Button_changepoints)
        Me.Group_regular.Controls.Add(Me.Button_addpoints)
        Me.Group_regular.Controls.Add(Me.Button_Loadpoints)
        Me.Group_regular.Controls.Add(Me.Button_savepoints)
        Me.Group_regular.Controls.Add(Me.rtb_pointsmonth)
        Me.Group_regular.Controls.Add(Me.RTB_weekbyweek)
        Me.Group_regular.Controls.Add(Me.RTB_Points)
        Me.Group_regular.Location = New System.Drawing.Point(248, 0)
        Me.Group_regular.Name = "Group_regular"
        Me.Group_regular.Size = New System.Drawing.Size(160, 248)
        Me.Group_regular.TabIndex = 50
        Me.Group_regular.TabStop = False
        '
        'Button_pointsWBW
        '
        Me.Button_pointsWBW.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsWBW.Location = New System.Drawing.Point(116, 136)
        Me.Button_pointsWBW.Name = "Button_pointsWBW"
        Me.Button_pointsWBW.Size = New System.Drawing.Size(36, 24)
        Me.Button_pointsWBW.TabIndex = 10
        Me.Button_pointsWBW.Text = "WBW"
        '
        'button_movepoints
        '
        Me.button_movepoints.Enabled = False
        Me.button_movepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button_movepoints.Location = New System.Drawing.Point(72, 112)
        Me.button_movepoints.Name = "button_movepoints"
        Me.button_movepoints.Size = New System.Drawing.Size(80, 24)
        Me.button_movepoints.TabIndex = 7
        '
        'tb_pointsmanual
        '
        Me.tb_pointsmanual.Location = New System.Drawing.Point(8, 204)
        Me.tb_pointsmanual.Name = "tb_pointsmanual"
        Me.tb_pointsmanual.Size = New System.Drawing.Size(104, 20)
        Me.tb_pointsmanual.TabIndex = 6
        Me.tb_pointsmanual.Text = "ManualAdd"
        '
        'NUD_pointschange
        '
        Me.NUD_pointschange.Location = New System.Drawing.Point(8, 184)
        Me.NUD_pointschange.Maximum = New Decimal(New Integer() {-402653185, -1613725636, 54210108, 0})
        Me.NUD_pointschange.Name = "NUD_pointschange"
        Me.NUD_pointschange.Size = New System.Drawing.Size(56, 20)
        Me.NUD_pointschange.TabIndex = 5
        '
        'Button_pointsround
        '
        Me.Button_pointsround.Enabled = False
        Me.Button_pointsround.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsround.Location = New System.Drawing.Point(8, 136)
        Me.Button_pointsround.Name = "Button_pointsround"
        Me.Button_pointsround.Size = New System.Drawing.Size(40, 24)
        Me.Button_pointsround.TabIndex = 3
        Me.Button_pointsround.Text = "Round"
        '
        'rtb_pointsround
        '
        Me.rtb_pointsround.Location = New System.Drawing.Point(8, 16)
        Me.rtb_pointsround.Name = "rtb_pointsround"
        Me.rtb_pointsround.ReadOnly = True
        Me.rtb_pointsround.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsround.TabIndex = 0
        Me.rtb_pointsround.Text = ""
        '
        'Button_pointsday
        '
        Me.Button_pointsday.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsday.Location = New System.Drawing.Point(48, 136)
        Me.Button_pointsday.Name = "Button_pointsday"
        Me.Button_pointsday.Size = New System.Drawing.Size(30, 24)
        Me.Button_pointsday.TabIndex = 3
        Me.Button_pointsday.Text = "Day"
        '
        'Button_pointsmonth
        '
        Me.Button_pointsmonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsmonth.Location = New System.Drawing.Point(78, 136)
        Me.Button_pointsmonth.Name = "Button_pointsmonth"
        Me.Button_pointsmonth.Size = New System.Drawing.Size(38, 24)
        Me.Button_pointsmonth.TabIndex = 3
        Me.Button_pointsmonth.Text = "Month"
        '
        'rtb_pointsday
        '
        Me.rtb_pointsday.Location = New System.Drawing.Point(8, 16)
        Me.rtb_pointsday.Name = "rtb_pointsday"
        Me.rtb_pointsday.ReadOnly = True
        Me.rtb_pointsday.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsday.TabIndex = 1
        Me.rtb_pointsday.Text = ""
        '
        'Button_saypoints
        '
        Me.Button_saypoints.ContextMenu = Me.CM_ListTop
        Me.Button_saypoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_saypoints.Location = New System.Drawing.Point(8, 112)
        Me.Button_saypoints.Name = "Button_saypoints"
        Me.Button_saypoints.Size = New System.Drawing.Size(64, 24)
        Me.Button_saypoints.TabIndex = 3
        Me.Button_saypoints.Text = "Say Points"
        '
        'CM_ListTop
        '
        Me.CM_ListTop.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ListTopPlayers, Me.MI_ListPlayersOnly})
        '
        'MI_ListTopPlayers
        '
        Me.MI_ListTopPlayers.Index = 0
        Me.MI_ListTopPlayers.Text = "List Top 3 Players"
        '
        'MI_ListPlayersOnly
        '
        Me.MI_ListPlayersOnly.Index = 1
        Me.MI_ListPlayersOnly.Text = "Just List Players (No Points)"
        '
        'CB_Pointsround
        '
        Me.CB_Pointsround.Location = New System.Drawing.Point(8, 160)
        Me.CB_Pointsround.Name = "CB_Pointsround"
        Me.CB_Pointsround.Size = New System.Drawing.Size(104, 21)
        Me.CB_Pointsround.TabIndex = 4
        '
        'CB_Pointsday
        '
        Me.CB_Pointsday.Location = New System.Drawing.Point(8, 160)
        Me.CB_Pointsday.Name = "CB_Pointsday"
        Me.CB_Pointsday.Size = New System.Drawing.Size(104, 21)
        Me.CB_Pointsday.TabIndex = 4
        '
        'CB_Pointsmonth
        '
        Me.CB_Pointsmonth.Location = New System.Drawing.Point(8, 160)
        Me.CB_Pointsmonth.Name = "CB_Pointsmonth"
        Me.CB_Pointsmonth.Size = New System.Drawing.Size(104, 21)
        Me.CB_Pointsmonth.TabIndex = 4
        '
        'NUD_manualadd
        '
        Me.NUD_manualadd.Location = New System.Drawing.Point(8, 224)
        Me.NUD_manualadd.Maximum = New Decimal(New Integer() {-402653185, -1613725636, 54210108, 0})
        Me.NUD_manualadd.Name = "NUD_manualadd"
        Me.NUD_manualadd.Size = New System.Drawing.Size(56, 20)
        Me.NUD_manualadd.TabIndex = 5
        '
        'Button_changepoints
        '
        Me.Button_changepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_changepoints.Location = New System.Drawing.Point(64, 184)
        Me.Button_changepoints.Name = "Button_changepoints"
        Me.Button_changepoints.Size = New System.Drawing.Size(48, 18)
        Me.Button_changepoints.TabIndex = 3
        Me.Button_changepoints.Text = "Update"
        '
        'Button_addpoints
        '
        Me.Button_addpoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_addpoints.Location = New System.Drawing.Point(64, 224)
        Me.Button_addpoints.Name = "Button_addpoints"
        Me.Button_addpoints.Size = New System.Drawing.Size(48, 18)
        Me.Button_addpoints.TabIndex = 3
        Me.Button_addpoints.Text = "Add"
        '
        'Button_Loadpoints
        '
        Me.Button_Loadpoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Loadpoints.Location = New System.Drawing.Point(112, 160)
        Me.Button_Loadpoints.Name = "Button_Loadpoints"
        Me.Button_Loadpoints.Size = New System.Drawing.Size(40, 40)
        Me.Button_Loadpoints.TabIndex = 3
        Me.Button_Loadpoints.Text = "Load Points"
        '
        'Button_savepoints
        '
        Me.Button_savepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_savepoints.Location = New System.Drawing.Point(112, 200)
        Me.Button_savepoints.Name = "Button_savepoints"
        Me.Button_savepoints.Size = New System.Drawing.Size(40, 42)
        Me.Button_savepoints.TabIndex = 3
        Me.Button_savepoints.Text = "Save Points"
        '
        'rtb_pointsmonth
        '
        Me.rtb_pointsmonth.Location = New System.Drawing.Point(8, 16)
        Me.rtb_pointsmonth.Name = "rtb_pointsmonth"
        Me.rtb_pointsmonth.ReadOnly = True
        Me.rtb_pointsmonth.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsmonth.TabIndex = 2
        Me.rtb_pointsmonth.Text = ""
        '
        'RTB_weekbyweek
        '
        Me.RTB_weekbyweek.Location = New System.Drawing.Point(8, 16)
        Me.RTB_weekbyweek.Name = "RTB_weekbyweek"
        Me.RTB_weekbyweek.ReadOnly = True
        Me.RTB_weekbyweek.Size = New System.Drawing.Size(144, 96)
        Me.RTB_weekbyweek.TabIndex = 9
        Me.RTB_weekbyweek.Text = ""
        '
        'RTB_Points
        '
        Me.RTB_Points.Location = New System.Drawing.Point(56, 16)
        Me.RTB_Points.Name = "RTB_Points"
        Me.RTB_Points.Size = New System.Drawing.Size(72, 64)
        Me.RTB_Points.TabIndex = 8
        Me.RTB_Points.Text = ""
        Me.RTB_Points.WordWrap = False
        '
        'GroupBox_Macro
        '
        Me.GroupBox_Macro.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox_Macro.Controls.Add(Me.CheckBox1)
        Me.GroupBox_Macro.Controls.Add(Me.TextBox3)
        Me.GroupBox_Macro.Controls.Add(Me.RichTextBox2)
        Me.GroupBox_Macro.Controls.Add(Me.Button_MacroExit)
        Me.GroupBox_Macro.Controls.Add(Me.Button_SaveMacros)
        Me.GroupBox_Macro.Enabled = False
        Me.GroupBox_Macro.Location = New System.Drawing.Point(248, 0)
        Me.GroupBox_Macro.Name = "GroupBox_Macro"
        Me.GroupBox_Macro.Size = New System.Drawing.Size(160, 248)
        Me.GroupBox_Macro.TabIndex = 57
        Me.GroupBox_Macro.TabStop = False
        Me.GroupBox_Macro.Text = "Macro 1"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(64, 216)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDown2.TabIndex = 5
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CheckBox1
        '
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(104, 192)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(48, 24)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "ESP"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(8, 192)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(88, 20)
        Me.TextBox3.TabIndex = 3
        Me.TextBox3.Text = ""
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(8, 16)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(144, 176)
        Me.RichTextBox2.TabIndex = 2
        Me.RichTextBox2.Text = "RichTextBox2"
        '
        'Button_MacroExit
        '
        Me.Button_MacroExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_MacroExit.Location = New System.Drawing.Point(8, 216)
        Me.Button_MacroExit.Name = "Button_MacroExit"
        Me.Button_MacroExit.Size = New System.Drawing.Size(48, 23)
        Me.Button_MacroExit.TabIndex = 1
        Me.Button_MacroExit.Text = "Exit Edit"
        '
        'Button_SaveMacros
        '
        Me.Button_SaveMacros.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SaveMacros.Location = New System.Drawing.Point(112, 216)
        Me.Button_SaveMacros.Name = "Button_SaveMacros"
        Me.Button_SaveMacros.Size = New System.Drawing.Size(40, 23)
        Me.Button_SaveMacros.TabIndex = 1
        Me.Button_SaveMacros.Text = "Save"
        '
        'Button_macro1
        '
        Me.Button_macro1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro1.Location = New System.Drawing.Point(0, 224)
        Me.Button_macro1.Name = "Button_macro1"
        Me.Button_macro1.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro1.TabIndex = 58
        Me.Button_macro1.Text = "1"
        '
        'Button_macro2
        '
        Me.Button_macro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro2.Location = New System.Drawing.Point(24, 224)
        Me.Button_macro2.Name = "Button_macro2"
        Me.Button_macro2.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro2.TabIndex = 58
        Me.Button_macro2.Text = "2"
        '
        'Button_macro3
        '
        Me.Button_macro3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro3.Location = New System.Drawing.Point(48, 224)
        Me.Button_macro3.Name = "Button_macro3"
        Me.Button_macro3.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro3.TabIndex = 58
        Me.Button_macro3.Text = "3"
        '
        'Button_macro4
        '
        Me.Button_macro4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro4.Location = New System.Drawing.Point(72, 224)
        Me.Button_macro4.Name = "Button_macro4"
        Me.Button_macro4.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro4.TabIndex = 58
        Me.Button_macro4.Text = "4"
        '
        'Button_macro5
        '
        Me.Button_macro5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro5.Location = New System.Drawing.Point(96, 224)
        Me.Button_macro5.Name = "Button_macro5"
        Me.Button_macro5.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro5.TabIndex = 58
        Me.Button_macro5.Text = "5"
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(260, 95)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(80, 16)
        Me.Label41.TabIndex = 61
        Me.Label41.Text = "Close at round"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label41, "Set to 0 to never close")
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(185, 20)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(65, 16)
        Me.Label38.TabIndex = 61
        Me.Label38.Text = "Initial Credit"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label38, "Set to 0 to never close")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 25)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "Five of a Kind"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label2, "Only works with Joker Active")
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(10, 200)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(85, 16)
        Me.Label25.TabIndex = 61
        Me.Label25.Text = "Royal Pair"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label25, "A pair of J,Q,K or A")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 220)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 16)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Any Pair"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label1, "Any 2 cards with the same value (Set to 0 to disable)")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(170, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(175, 16)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "Chances of a Joker (0 = Disabled)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label3, "Players only get 1 Joker per hand")
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(10, 40)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(85, 16)
        Me.Label18.TabIndex = 61
        Me.Label18.Text = "Royal Flush"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label18, "10,J,Q,K & A (all same suit)")
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(10, 60)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(85, 16)
        Me.Label19.TabIndex = 61
        Me.Label19.Text = "Straight Flush"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label19, "Run of 5 cards (eg 2,3,4,5,6 or 8,9,10,J,Q) all in same suit")
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(10, 80)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(85, 16)
        Me.Label20.TabIndex = 61
        Me.Label20.Text = "Four of a Kind"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label20, "Four cards all of same value")
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(10, 140)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(85, 16)
        Me.Label21.TabIndex = 61
        Me.Label21.Text = "Straight"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label21, "Run of 5 cards (eg 2,3,4,5,6 or 8,9,10,J,Q) Suit doesnt matter")
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(10, 100)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(85, 16)
        Me.Label22.TabIndex = 61
        Me.Label22.Text = "Full House"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label22, "3 of a kind & 2 of a kind")
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(10, 120)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(85, 16)
        Me.Label23.TabIndex = 61
        Me.Label23.Text = "Flush"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label23, "All cards are the same suit")
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(10, 180)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(85, 16)
        Me.Label24.TabIndex = 61
        Me.Label24.Text = "Two Pairs"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label24, "two lots of 2 cards that match")
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(10, 160)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(85, 16)
        Me.Label26.TabIndex = 61
        Me.Label26.Text = "Three of a Kind"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label26, "Three cards all of same value")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(250, 205)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 15)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "Countdown in Sec's"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label4, "Set to 0 for No countdown")
        '
        'Button_DP
        '
        Me.Button_DP.Enabled = False
        Me.Button_DP.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DP.Location = New System.Drawing.Point(80, 200)
        Me.Button_DP.Name = "Button_DP"
        Me.Button_DP.Size = New System.Drawing.Size(36, 24)
        Me.Button_DP.TabIndex = 60
        Me.Button_DP.Text = "DP's"
        '
        'Button_Start
        '
        Me.Button_Start.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Start.Location = New System.Drawing.Point(168, 200)
        Me.Button_Start.Name = "Button_Start"
        Me.Button_Start.Size = New System.Drawing.Size(64, 24)
        Me.Button_Start.TabIndex = 60
        Me.Button_Start.Text = "Start"
        '
        'Button_macro6
        '
        Me.Button_macro6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro6.Location = New System.Drawing.Point(120, 224)
        Me.Button_macro6.Name = "Button_macro6"
        Me.Button_macro6.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro6.TabIndex = 58
        Me.Button_macro6.Text = "6"
        '
        'Button_macro7
        '
        Me.Button_macro7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro7.Location = New System.Drawing.Point(144, 224)
        Me.Button_macro7.Name = "Button_macro7"
        Me.Button_macro7.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro7.TabIndex = 58
        Me.Button_macro7.Text = "7"
        '
        'Button_macro8
        '
        Me.Button_macro8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro8.Location = New System.Drawing.Point(168, 224)
        Me.Button_macro8.Name = "Button_macro8"
        Me.Button_macro8.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro8.TabIndex = 58
        Me.Button_macro8.Text = "8"
        '
        'Button_TieBreaker
        '
        Me.Button_TieBreaker.Enabled = False
        Me.Button_TieBreaker.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_TieBreaker.Location = New System.Drawing.Point(116, 200)
        Me.Button_TieBreaker.Name = "Button_TieBreaker"
        Me.Button_TieBreaker.Size = New System.Drawing.Size(36, 24)
        Me.Button_TieBreaker.TabIndex = 60
        Me.Button_TieBreaker.Text = "TB"
        '
        'CM_TieBreaker
        '
        Me.CM_TieBreaker.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "ESP Who still needs to Pick"
        '
        'TB_Temp
        '
        Me.TB_Temp.Location = New System.Drawing.Point(360, 304)
        Me.TB_Temp.Name = "TB_Temp"
        Me.TB_Temp.Size = New System.Drawing.Size(80, 20)
        Me.TB_Temp.TabIndex = 3
        Me.TB_Temp.Text = ""
        '
        'RTB_TieBreaker
        '
        Me.RTB_TieBreaker.Location = New System.Drawing.Point(8, 160)
        Me.RTB_TieBreaker.Name = "RTB_TieBreaker"
        Me.RTB_TieBreaker.ReadOnly = True
        Me.RTB_TieBreaker.Size = New System.Drawing.Size(144, 64)
        Me.RTB_TieBreaker.TabIndex = 10
        Me.RTB_TieBreaker.Text = ""
        '
        'Button_ExitTie
        '
        Me.Button_ExitTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ExitTie.Location = New System.Drawing.Point(104, 224)
        Me.Button_ExitTie.Name = "Button_ExitTie"
        Me.Button_ExitTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_ExitTie.TabIndex = 9
        Me.Button_ExitTie.Text = "Exit TB"
        '
        'Button_StartTie
        '
        Me.Button_StartTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_StartTie.Location = New System.Drawing.Point(8, 224)
        Me.Button_StartTie.Name = "Button_StartTie"
        Me.Button_StartTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_StartTie.TabIndex = 9
        Me.Button_StartTie.Text = "Start TB"
        '
        'Button_GetNumbers
        '
        Me.Button_GetNumbers.ContextMenu = Me.CM_AutoFill
        Me.Button_GetNumbers.Enabled = False
        Me.Button_GetNumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GetNumbers.Location = New System.Drawing.Point(8, 48)
        Me.Button_GetNumbers.Name = "Button_GetNumbers"
        Me.Button_GetNumbers.Size = New System.Drawing.Size(64, 16)
        Me.Button_GetNumbers.TabIndex = 9
        Me.Button_GetNumbers.Text = "Get Pics"
        '
        'CM_AutoFill
        '
        Me.CM_AutoFill.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_AutoFill})
        '
        'MI_AutoFill
        '
        Me.MI_AutoFill.Index = 0
        Me.MI_AutoFill.Text = "Auto Pick"
        '
        'Button_PickNumber
        '
        Me.Button_PickNumber.Enabled = False
        Me.Button_PickNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_PickNumber.Location = New System.Drawing.Point(72, 48)
        Me.Button_PickNumber.Name = "Button_PickNumber"
        Me.Button_PickNumber.Size = New System.Drawing.Size(80, 16)
        Me.Button_PickNumber.TabIndex = 9
        Me.Button_PickNumber.Text = "Pick a Number"
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.Location = New System.Drawing.Point(8, 64)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(144, 94)
        Me.CheckedListBox1.TabIndex = 17
        Me.CheckedListBox1.ThreeDCheckBoxes = True
        '
        'Button_ListWhoCanAnswer
        '
        Me.Button_ListWhoCanAnswer.Enabled = False
        Me.Button_ListWhoCanAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ListWhoCanAnswer.Location = New System.Drawing.Point(8, 32)
        Me.Button_ListWhoCanAnswer.Name = "Button_ListWhoCanAnswer"
        Me.Button_ListWhoCanAnswer.Size = New System.Drawing.Size(144, 16)
        Me.Button_ListWhoCanAnswer.TabIndex = 9
        Me.Button_ListWhoCanAnswer.Text = "Whos Can Answer"
        '
        'Button_NeedsToAnswer
        '
        Me.Button_NeedsToAnswer.ContextMenu = Me.CM_TieBreaker
        Me.Button_NeedsToAnswer.Enabled = False
        Me.Button_NeedsToAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_NeedsToAnswer.Location = New System.Drawing.Point(8, 16)
        Me.Button_NeedsToAnswer.Name = "Button_NeedsToAnswer"
        Me.Button_NeedsToAnswer.Size = New System.Drawing.Size(144, 16)
        Me.Button_NeedsToAnswer.TabIndex = 9
        Me.Button_NeedsToAnswer.Text = "Needs to Answer"
        '
        'Button_ReSetTie
        '
        Me.Button_ReSetTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ReSetTie.Location = New System.Drawing.Point(56, 224)
        Me.Button_ReSetTie.Name = "Button_ReSetTie"
        Me.Button_ReSetTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_ReSetTie.TabIndex = 9
        Me.Button_ReSetTie.Text = "ReSet"
        '
        'GB_TieBreaker
        '
        Me.GB_TieBreaker.Controls.Add(Me.RTB_TieBreaker)
        Me.GB_TieBreaker.Controls.Add(Me.Button_ExitTie)
        Me.GB_TieBreaker.Controls.Add(Me.Button_StartTie)
        Me.GB_TieBreaker.Controls.Add(Me.Button_GetNumbers)
        Me.GB_TieBreaker.Controls.Add(Me.Button_PickNumber)
        Me.GB_TieBreaker.Controls.Add(Me.CheckedListBox1)
        Me.GB_TieBreaker.Controls.Add(Me.Button_ListWhoCanAnswer)
        Me.GB_TieBreaker.Controls.Add(Me.Button_NeedsToAnswer)
        Me.GB_TieBreaker.Controls.Add(Me.Button_ReSetTie)
        Me.GB_TieBreaker.Enabled = False
        Me.GB_TieBreaker.Location = New System.Drawing.Point(248, 0)
        Me.GB_TieBreaker.Name = "GB_TieBreaker"
        Me.GB_TieBreaker.Size = New System.Drawing.Size(160, 248)
        Me.GB_TieBreaker.TabIndex = 66
        Me.GB_TieBreaker.TabStop = False
        Me.GB_TieBreaker.Text = "TieBreaker"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH_Name, Me.CH_Reel1, Me.CH_Reel2, Me.CH_Reel3, Me.CH_Reel4, Me.CH_Reel5, Me.CH_Holds, Me.GoodSpin})
        Me.ListView1.ContextMenu = Me.CM_ListBox
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 3)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(240, 96)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 70
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'CH_Name
        '
        Me.CH_Name.Text = "Player Name"
        Me.CH_Name.Width = 148
        '
        'CH_Reel1
        '
        Me.CH_Reel1.Text = "1"
        Me.CH_Reel1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CH_Reel1.Width = 0
        '
        'CH_Reel2
        '
        Me.CH_Reel2.Text = "2"
        Me.CH_Reel2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CH_Reel2.Width = 0
        '
        'CH_Reel3
        '
        Me.CH_Reel3.Text = "3"
        Me.CH_Reel3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CH_Reel3.Width = 0
        '
        'CH_Reel4
        '
        Me.CH_Reel4.Text = "4"
        Me.CH_Reel4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CH_Reel4.Width = 0
        '
        'CH_Reel5
        '
        Me.CH_Reel5.Text = "5"
        Me.CH_Reel5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CH_Reel5.Width = 0
        '
        'CH_Holds
        '
        Me.CH_Holds.Text = "Holds"
        Me.CH_Holds.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CH_Holds.Width = 61
        '
        'GoodSpin
        '
        Me.GoodSpin.Width = 0
        '
        'CM_ListBox
        '
        Me.CM_ListBox.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_DeletePlayer, Me.MenuItem5, Me.MI_ESPSpinText, Me.MI_ReSendRolls, Me.MI_ESPReqHolds, Me.MI_SayPlayerSpins, Me.MI_SayGoodHand, Me.MenuItem6, Me.MI_ReSendALL, Me.MI_ReturnScore})
        '
        'MI_DeletePlayer
        '
        Me.MI_DeletePlayer.Index = 0
        Me.MI_DeletePlayer.Text = "Delete Player"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "-"
        '
        'MI_ESPSpinText
        '
        Me.MI_ESPSpinText.Index = 2
        Me.MI_ESPSpinText.Text = "ESP Cards"
        '
        'MI_ReSendRolls
        '
        Me.MI_ReSendRolls.Index = 3
        Me.MI_ReSendRolls.Text = "ReSend Cards"
        '
        'MI_ESPReqHolds
        '
        Me.MI_ESPReqHolds.Index = 4
        Me.MI_ESPReqHolds.Text = "ESP Request For Holds"
        '
        'MI_SayPlayerSpins
        '
        Me.MI_SayPlayerSpins.Index = 5
        Me.MI_SayPlayerSpins.Text = "Say Player Cards"
        '
        'MI_SayGoodHand
        '
        Me.MI_SayGoodHand.Index = 6
        Me.MI_SayGoodHand.Text = "Say Good Hand"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 7
        Me.MenuItem6.Text = "-"
        '
        'MI_ReSendALL
        '
        Me.MI_ReSendALL.Index = 8
        Me.MI_ReSendALL.Text = "ReSend Everyones Cards"
        '
        'MI_ReturnScore
        '
        Me.MI_ReturnScore.Index = 9
        Me.MI_ReturnScore.Text = "Players Score ? Testing Only"
        Me.MI_ReturnScore.Visible = False
        '
        'delay_num
        '
        Me.delay_num.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.delay_num.Items.AddRange(New Object() {"0.1 Seconds", "0.2 Seconds", "0.3 Seconds", "0.4 Seconds", "0.5 Seconds", "0.6 Seconds", "0.7 Seconds", "0.8 Seconds", "0.9 Seconds", "1 Second", "2 Seconds"})
        Me.delay_num.Location = New System.Drawing.Point(315, 20)
        Me.delay_num.Name = "delay_num"
        Me.delay_num.Size = New System.Drawing.Size(88, 21)
        Me.delay_num.TabIndex = 73
        Me.delay_num.TabStop = False
        '
        'Button_oddsExit
        '
        Me.Button_oddsExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_oddsExit.Location = New System.Drawing.Point(360, 215)
        Me.Button_oddsExit.Name = "Button_oddsExit"
        Me.Button_oddsExit.Size = New System.Drawing.Size(40, 25)
        Me.Button_oddsExit.TabIndex = 60
        Me.Button_oddsExit.Text = "Exit"
        '
        'Button_SavePayouts
        '
        Me.Button_SavePayouts.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SavePayouts.Location = New System.Drawing.Point(180, 115)
        Me.Button_SavePayouts.Name = "Button_SavePayouts"
        Me.Button_SavePayouts.Size = New System.Drawing.Size(30, 25)
        Me.Button_SavePayouts.TabIndex = 61
        Me.Button_SavePayouts.Text = "Save"
        '
        'Button_LoadPayouts
        '
        Me.Button_LoadPayouts.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_LoadPayouts.Location = New System.Drawing.Point(212, 115)
        Me.Button_LoadPayouts.Name = "Button_LoadPayouts"
        Me.Button_LoadPayouts.Size = New System.Drawing.Size(30, 25)
        Me.Button_LoadPayouts.TabIndex = 62
        Me.Button_LoadPayouts.Text = "Load"
        '
        'TB_ManualHoldsAvie
        '
        Me.TB_ManualHoldsAvie.BackColor = System.Drawing.Color.White
        Me.TB_ManualHoldsAvie.Location = New System.Drawing.Point(4, 100)
        Me.TB_ManualHoldsAvie.Name = "TB_ManualHoldsAvie"
        Me.TB_ManualHoldsAvie.ReadOnly = True
        Me.TB_ManualHoldsAvie.Size = New System.Drawing.Size(168, 20)
        Me.TB_ManualHoldsAvie.TabIndex = 75
        Me.TB_ManualHoldsAvie.Text = ""
        '
        'Button_UpdateHolds
        '
        Me.Button_UpdateHolds.Enabled = False
        Me.Button_UpdateHolds.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_UpdateHolds.Location = New System.Drawing.Point(176, 100)
        Me.Button_UpdateHolds.Name = "Button_UpdateHolds"
        Me.Button_UpdateHolds.Size = New System.Drawing.Size(64, 20)
        Me.Button_UpdateHolds.TabIndex = 76
        Me.Button_UpdateHolds.Text = "Update"
        '
        'Label_Reel1
        '
        Me.Label_Reel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Reel1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label_Reel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Reel1.Location = New System.Drawing.Point(0, 120)
        Me.Label_Reel1.Name = "Label_Reel1"
        Me.Label_Reel1.Size = New System.Drawing.Size(48, 32)
        Me.Label_Reel1.TabIndex = 77
        Me.Label_Reel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Reel2
        '
        Me.Label_Reel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Reel2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label_Reel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Reel2.Location = New System.Drawing.Point(48, 120)
        Me.Label_Reel2.Name = "Label_Reel2"
        Me.Label_Reel2.Size = New System.Drawing.Size(48, 32)
        Me.Label_Reel2.TabIndex = 77
        Me.Label_Reel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Reel3
        '
        Me.Label_Reel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Reel3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label_Reel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Reel3.Location = New System.Drawing.Point(96, 120)
        Me.Label_Reel3.Name = "Label_Reel3"
        Me.Label_Reel3.Size = New System.Drawing.Size(48, 32)
        Me.Label_Reel3.TabIndex = 77
        Me.Label_Reel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem8, Me.MenuItem3, Me.MI_About})
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_Start, Me.MI_Recover, Me.MenuItem4, Me.MI_exit})
        Me.MenuItem2.Text = "File"
        '
        'MI_Start
        '
        Me.MI_Start.Index = 0
        Me.MI_Start.Text = "Start"
        '
        'MI_Recover
        '
        Me.MI_Recover.Index = 1
        Me.MI_Recover.Text = "Recover"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "-"
        '
        'MI_exit
        '
        Me.MI_exit.Index = 3
        Me.MI_exit.Text = "Exit"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ViewBasic, Me.MI_ViewNormal})
        Me.MenuItem8.Text = "View"
        '
        'MI_ViewBasic
        '
        Me.MI_ViewBasic.Index = 0
        Me.MI_ViewBasic.Text = "Basic"
        '
        'MI_ViewNormal
        '
        Me.MI_ViewNormal.Checked = True
        Me.MI_ViewNormal.Index = 1
        Me.MI_ViewNormal.Text = "Normal"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_EditMacros, Me.MI_Editodds})
        Me.MenuItem3.Text = "Settings"
        '
        'MI_EditMacros
        '
        Me.MI_EditMacros.Index = 0
        Me.MI_EditMacros.Text = "Edit Macro's"
        '
        'MI_Editodds
        '
        Me.MI_Editodds.Index = 1
        Me.MI_Editodds.Text = "Edit Settings"
        '
        'MI_About
        '
        Me.MI_About.Index = 3
        Me.MI_About.Text = "About"
        '
        'TB_NoWinners
        '
        Me.TB_NoWinners.Location = New System.Drawing.Point(175, 180)
        Me.TB_NoWinners.Name = "TB_NoWinners"
        Me.TB_NoWinners.Size = New System.Drawing.Size(225, 20)
        Me.TB_NoWinners.TabIndex = 76
        Me.TB_NoWinners.Text = "Dealer's Stingy Round - No winners this time"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(260, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 24)
        Me.Label16.TabIndex = 61
        Me.Label16.Text = "Talk Delay"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ESPdelay_num
        '
        Me.ESPdelay_num.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ESPdelay_num.Items.AddRange(New Object() {"0.1 Seconds", "0.2 Seconds", "0.3 Seconds", "0.4 Seconds", "0.5 Seconds", "0.6 Seconds", "0.7 Seconds", "0.8 Seconds", "0.9 Seconds", "1 Second", "2 Seconds"})
        Me.ESPdelay_num.Location = New System.Drawing.Point(315, 45)
        Me.ESPdelay_num.Name = "ESPdelay_num"
        Me.ESPdelay_num.Size = New System.Drawing.Size(88, 21)
        Me.ESPdelay_num.TabIndex = 73
        Me.ESPdelay_num.TabStop = False
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(265, 45)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(40, 24)
        Me.Label39.TabIndex = 61
        Me.Label39.Text = "ESP Delay"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(260, 70)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(80, 16)
        Me.Label40.TabIndex = 61
        Me.Label40.Text = "No. of rounds"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_NumberOfRounds
        '
        Me.NUD_NumberOfRounds.Location = New System.Drawing.Point(350, 70)
        Me.NUD_NumberOfRounds.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_NumberOfRounds.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_NumberOfRounds.Name = "NUD_NumberOfRounds"
        Me.NUD_NumberOfRounds.Size = New System.Drawing.Size(48, 20)
        Me.NUD_NumberOfRounds.TabIndex = 0
        Me.NUD_NumberOfRounds.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_NumberOfRounds.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NUD_CloseAtRound
        '
        Me.NUD_CloseAtRound.Location = New System.Drawing.Point(350, 95)
        Me.NUD_CloseAtRound.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_CloseAtRound.Name = "NUD_CloseAtRound"
        Me.NUD_CloseAtRound.Size = New System.Drawing.Size(48, 20)
        Me.NUD_CloseAtRound.TabIndex = 0
        Me.NUD_CloseAtRound.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_ListTopPlayers
        '
        Me.NUD_ListTopPlayers.Location = New System.Drawing.Point(350, 120)
        Me.NUD_ListTopPlayers.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_ListTopPlayers.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_ListTopPlayers.Name = "NUD_ListTopPlayers"
        Me.NUD_ListTopPlayers.Size = New System.Drawing.Size(48, 20)
        Me.NUD_ListTopPlayers.TabIndex = 0
        Me.NUD_ListTopPlayers.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ListTopPlayers.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(245, 120)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(96, 16)
        Me.Label42.TabIndex = 61
        Me.Label42.Text = "List Top # Players"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(175, 165)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(225, 16)
        Me.Label43.TabIndex = 61
        Me.Label43.Text = "No Winners Announcement"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_AlwaysOnTop
        '
        Me.CB_AlwaysOnTop.Location = New System.Drawing.Point(180, 205)
        Me.CB_AlwaysOnTop.Name = "CB_AlwaysOnTop"
        Me.CB_AlwaysOnTop.Size = New System.Drawing.Size(65, 35)
        Me.CB_AlwaysOnTop.TabIndex = 75
        Me.CB_AlwaysOnTop.Text = "Always On Top"
        '
        'NUD_StartCredit
        '
        Me.NUD_StartCredit.Location = New System.Drawing.Point(180, 40)
        Me.NUD_StartCredit.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_StartCredit.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_StartCredit.Name = "NUD_StartCredit"
        Me.NUD_StartCredit.Size = New System.Drawing.Size(75, 20)
        Me.NUD_StartCredit.TabIndex = 0
        Me.NUD_StartCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_StartCredit.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        '
        'NUD_Winnings0
        '
        Me.NUD_Winnings0.Location = New System.Drawing.Point(95, 40)
        Me.NUD_Winnings0.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Winnings0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Winnings0.Name = "NUD_Winnings0"
        Me.NUD_Winnings0.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Winnings0.TabIndex = 0
        Me.NUD_Winnings0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Winnings0.Value = New Decimal(New Integer() {1600, 0, 0, 0})
        '
        'NUD_Winnings1
        '
        Me.NUD_Winnings1.Location = New System.Drawing.Point(95, 60)
        Me.NUD_Winnings1.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Winnings1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Winnings1.Name = "NUD_Winnings1"
        Me.NUD_Winnings1.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Winnings1.TabIndex = 0
        Me.NUD_Winnings1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Winnings1.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'NUD_Winnings2
        '
        Me.NUD_Winnings2.Location = New System.Drawing.Point(95, 80)
        Me.NUD_Winnings2.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Winnings2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Winnings2.Name = "NUD_Winnings2"
        Me.NUD_Winnings2.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Winnings2.TabIndex = 0
        Me.NUD_Winnings2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Winnings2.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'NUD_Winnings3
        '
        Me.NUD_Winnings3.Location = New System.Drawing.Point(95, 100)
        Me.NUD_Winnings3.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Winnings3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Winnings3.Name = "NUD_Winnings3"
        Me.NUD_Winnings3.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Winnings3.TabIndex = 0
        Me.NUD_Winnings3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Winnings3.Value = New Decimal(New Integer() {350, 0, 0, 0})
        '
        'NUD_Winnings5
        '
        Me.NUD_Winnings5.Location = New System.Drawing.Point(95, 140)
        Me.NUD_Winnings5.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Winnings5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Winnings5.Name = "NUD_Winnings5"
        Me.NUD_Winnings5.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Winnings5.TabIndex = 0
        Me.NUD_Winnings5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Winnings5.Value = New Decimal(New Integer() {250, 0, 0, 0})
        '
        'NUD_Winnings4
        '
        Me.NUD_Winnings4.Location = New System.Drawing.Point(95, 120)
        Me.NUD_Winnings4.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Winnings4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Winnings4.Name = "NUD_Winnings4"
        Me.NUD_Winnings4.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Winnings4.TabIndex = 0
        Me.NUD_Winnings4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Winnings4.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'NUD_Winnings7
        '
        Me.NUD_Winnings7.Location = New System.Drawing.Point(95, 180)
        Me.NUD_Winnings7.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Winnings7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Winnings7.Name = "NUD_Winnings7"
        Me.NUD_Winnings7.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Winnings7.TabIndex = 0
        Me.NUD_Winnings7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Winnings7.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'NUD_Winnings8
        '
        Me.NUD_Winnings8.Location = New System.Drawing.Point(95, 200)
        Me.NUD_Winnings8.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Winnings8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Winnings8.Name = "NUD_Winnings8"
        Me.NUD_Winnings8.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Winnings8.TabIndex = 0
        Me.NUD_Winnings8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Winnings8.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_Winnings6
        '
        Me.NUD_Winnings6.Location = New System.Drawing.Point(95, 160)
        Me.NUD_Winnings6.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Winnings6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Winnings6.Name = "NUD_Winnings6"
        Me.NUD_Winnings6.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Winnings6.TabIndex = 0
        Me.NUD_Winnings6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Winnings6.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'GB_PayOutOdds
        '
        Me.GB_PayOutOdds.Controls.Add(Me.Label18)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Winnings0)
        Me.GB_PayOutOdds.Controls.Add(Me.Label19)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Winnings1)
        Me.GB_PayOutOdds.Controls.Add(Me.Label20)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Winnings2)
        Me.GB_PayOutOdds.Controls.Add(Me.Label21)
        Me.GB_PayOutOdds.Controls.Add(Me.Label22)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Winnings3)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Winnings5)
        Me.GB_PayOutOdds.Controls.Add(Me.Label23)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Winnings4)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Winnings7)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Winnings8)
        Me.GB_PayOutOdds.Controls.Add(Me.Label24)
        Me.GB_PayOutOdds.Controls.Add(Me.Label25)
        Me.GB_PayOutOdds.Controls.Add(Me.Label26)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Winnings6)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_ActivationCost)
        Me.GB_PayOutOdds.Controls.Add(Me.Label37)
        Me.GB_PayOutOdds.Controls.Add(Me.Label38)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_StartCredit)
        Me.GB_PayOutOdds.Controls.Add(Me.delay_num)
        Me.GB_PayOutOdds.Controls.Add(Me.Label41)
        Me.GB_PayOutOdds.Controls.Add(Me.TB_NoWinners)
        Me.GB_PayOutOdds.Controls.Add(Me.Label16)
        Me.GB_PayOutOdds.Controls.Add(Me.ESPdelay_num)
        Me.GB_PayOutOdds.Controls.Add(Me.Label39)
        Me.GB_PayOutOdds.Controls.Add(Me.Label40)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_NumberOfRounds)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_CloseAtRound)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_ListTopPlayers)
        Me.GB_PayOutOdds.Controls.Add(Me.Label42)
        Me.GB_PayOutOdds.Controls.Add(Me.Label43)
        Me.GB_PayOutOdds.Controls.Add(Me.CB_AlwaysOnTop)
        Me.GB_PayOutOdds.Controls.Add(Me.Button_oddsExit)
        Me.GB_PayOutOdds.Controls.Add(Me.Button_SavePayouts)
        Me.GB_PayOutOdds.Controls.Add(Me.Button_LoadPayouts)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Winnings9)
        Me.GB_PayOutOdds.Controls.Add(Me.Label1)
        Me.GB_PayOutOdds.Controls.Add(Me.Label2)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Winnings10)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_ChanceOfJoker)
        Me.GB_PayOutOdds.Controls.Add(Me.Label3)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Countdown)
        Me.GB_PayOutOdds.Controls.Add(Me.Label4)
        Me.GB_PayOutOdds.Location = New System.Drawing.Point(0, 0)
        Me.GB_PayOutOdds.Name = "GB_PayOutOdds"
        Me.GB_PayOutOdds.Size = New System.Drawing.Size(408, 248)
        Me.GB_PayOutOdds.TabIndex = 79
        Me.GB_PayOutOdds.TabStop = False
        Me.GB_PayOutOdds.Text = "Payouts"
        Me.GB_PayOutOdds.Visible = False
        '
        'NUD_ActivationCost
        '
        Me.NUD_ActivationCost.Location = New System.Drawing.Point(180, 90)
        Me.NUD_ActivationCost.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_ActivationCost.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_ActivationCost.Name = "NUD_ActivationCost"
        Me.NUD_ActivationCost.Size = New System.Drawing.Size(75, 20)
        Me.NUD_ActivationCost.TabIndex = 0
        Me.NUD_ActivationCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ActivationCost.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(180, 65)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(75, 25)
        Me.Label37.TabIndex = 61
        Me.Label37.Text = "Cost Per Round"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_Winnings9
        '
        Me.NUD_Winnings9.Location = New System.Drawing.Point(95, 220)
        Me.NUD_Winnings9.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Winnings9.Name = "NUD_Winnings9"
        Me.NUD_Winnings9.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Winnings9.TabIndex = 0
        Me.NUD_Winnings9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Winnings9.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NUD_Winnings10
        '
        Me.NUD_Winnings10.Location = New System.Drawing.Point(95, 20)
        Me.NUD_Winnings10.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Winnings10.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Winnings10.Name = "NUD_Winnings10"
        Me.NUD_Winnings10.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Winnings10.TabIndex = 0
        Me.NUD_Winnings10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Winnings10.Value = New Decimal(New Integer() {3200, 0, 0, 0})
        '
        'NUD_ChanceOfJoker
        '
        Me.NUD_ChanceOfJoker.Location = New System.Drawing.Point(350, 145)
        Me.NUD_ChanceOfJoker.Maximum = New Decimal(New Integer() {52, 0, 0, 0})
        Me.NUD_ChanceOfJoker.Name = "NUD_ChanceOfJoker"
        Me.NUD_ChanceOfJoker.Size = New System.Drawing.Size(48, 20)
        Me.NUD_ChanceOfJoker.TabIndex = 0
        Me.NUD_ChanceOfJoker.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ChanceOfJoker.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_Countdown
        '
        Me.NUD_Countdown.Location = New System.Drawing.Point(275, 220)
        Me.NUD_Countdown.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NUD_Countdown.Name = "NUD_Countdown"
        Me.NUD_Countdown.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Countdown.TabIndex = 0
        Me.NUD_Countdown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Countdown.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Button_macro9
        '
        Me.Button_macro9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro9.Location = New System.Drawing.Point(192, 224)
        Me.Button_macro9.Name = "Button_macro9"
        Me.Button_macro9.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro9.TabIndex = 58
        Me.Button_macro9.Text = "9"
        '
        'Button_macro10
        '
        Me.Button_macro10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro10.Location = New System.Drawing.Point(216, 224)
        Me.Button_macro10.Name = "Button_macro10"
        Me.Button_macro10.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro10.TabIndex = 58
        Me.Button_macro10.Text = "10"
        '
        'Button_AskForRegs
        '
        Me.Button_AskForRegs.Enabled = False
        Me.Button_AskForRegs.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_AskForRegs.Location = New System.Drawing.Point(8, 152)
        Me.Button_AskForRegs.Name = "Button_AskForRegs"
        Me.Button_AskForRegs.Size = New System.Drawing.Size(72, 24)
        Me.Button_AskForRegs.TabIndex = 60
        Me.Button_AskForRegs.Text = "Ask For Regs"
        '
        'Button_NextRound
        '
        Me.Button_NextRound.Enabled = False
        Me.Button_NextRound.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_NextRound.Location = New System.Drawing.Point(8, 176)
        Me.Button_NextRound.Name = "Button_NextRound"
        Me.Button_NextRound.Size = New System.Drawing.Size(72, 24)
        Me.Button_NextRound.TabIndex = 60
        Me.Button_NextRound.Text = "Next Round"
        '
        'Button_GetRegs
        '
        Me.Button_GetRegs.Enabled = False
        Me.Button_GetRegs.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GetRegs.Location = New System.Drawing.Point(80, 152)
        Me.Button_GetRegs.Name = "Button_GetRegs"
        Me.Button_GetRegs.Size = New System.Drawing.Size(72, 24)
        Me.Button_GetRegs.TabIndex = 60
        Me.Button_GetRegs.Text = "Get Regs"
        '
        'Button_CheckHolds
        '
        Me.Button_CheckHolds.ContextMenu = Me.CM_OverRideCheck
        Me.Button_CheckHolds.Enabled = False
        Me.Button_CheckHolds.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_CheckHolds.Location = New System.Drawing.Point(80, 176)
        Me.Button_CheckHolds.Name = "Button_CheckHolds"
        Me.Button_CheckHolds.Size = New System.Drawing.Size(72, 24)
        Me.Button_CheckHolds.TabIndex = 60
        Me.Button_CheckHolds.Text = "Check Holds"
        '
        'CM_OverRideCheck
        '
        Me.CM_OverRideCheck.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_OverRideCheck, Me.MI_ESPNoneHolders})
        '
        'MI_OverRideCheck
        '
        Me.MI_OverRideCheck.Index = 0
        Me.MI_OverRideCheck.Text = "Override Check Holds"
        '
        'MI_ESPNoneHolders
        '
        Me.MI_ESPNoneHolders.Index = 1
        Me.MI_ESPNoneHolders.Text = "ESP None Holders"
        '
        'CM_SayAllSpins
        '
        Me.CM_SayAllSpins.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_SayAllSpins, Me.MI_EveryonesGood})
        '
        'MI_SayAllSpins
        '
        Me.MI_SayAllSpins.Index = 0
        Me.MI_SayAllSpins.Text = "Say Everyone's Cards"
        '
        'MI_EveryonesGood
        '
        Me.MI_EveryonesGood.Index = 1
        Me.MI_EveryonesGood.Text = "Say All Good Card"
        '
        'Button_AllGood
        '
        Me.Button_AllGood.ContextMenu = Me.CM_SayAllSpins
        Me.Button_AllGood.Enabled = False
        Me.Button_AllGood.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_AllGood.Location = New System.Drawing.Point(8, 200)
        Me.Button_AllGood.Name = "Button_AllGood"
        Me.Button_AllGood.Size = New System.Drawing.Size(72, 24)
        Me.Button_AllGood.TabIndex = 60
        Me.Button_AllGood.Text = "Good Hands"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 347)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.SBP_Players, Me.SBP_PlayersAmount, Me.StatusBarPanel1, Me.SBP_Left2Hold, Me.SBP_Left2HoldAmount, Me.StatusBarPanel2, Me.SBP_GoodHands, Me.SBP_GoodHandsAmount})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(698, 16)
        Me.StatusBar1.SizingGrip = False
        Me.StatusBar1.TabIndex = 83
        Me.StatusBar1.Text = "StatusBar1"
        '
        'SBP_Players
        '
        Me.SBP_Players.Text = "Players"
        Me.SBP_Players.Width = 45
        '
        'SBP_PlayersAmount
        '
        Me.SBP_PlayersAmount.Text = "0"
        Me.SBP_PlayersAmount.Width = 30
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.StatusBarPanel1.Width = 18
        '
        'SBP_Left2Hold
        '
        Me.SBP_Left2Hold.Text = "Left to Hold"
        Me.SBP_Left2Hold.Width = 67
        '
        'SBP_Left2HoldAmount
        '
        Me.SBP_Left2HoldAmount.Text = "0"
        Me.SBP_Left2HoldAmount.Width = 30
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.StatusBarPanel2.Width = 18
        '
        'SBP_GoodHands
        '
        Me.SBP_GoodHands.Text = "Good Hands"
        Me.SBP_GoodHands.Width = 78
        '
        'SBP_GoodHandsAmount
        '
        Me.SBP_GoodHandsAmount.Text = "0"
        Me.SBP_GoodHandsAmount.Width = 30
        '
        'RTB_FileTemp
        '
        Me.RTB_FileTemp.Location = New System.Drawing.Point(360, 320)
        Me.RTB_FileTemp.Name = "RTB_FileTemp"
        Me.RTB_FileTemp.Size = New System.Drawing.Size(80, 16)
        Me.RTB_FileTemp.TabIndex = 46
        Me.RTB_FileTemp.TabStop = False
        Me.RTB_FileTemp.Text = "RTB_FileTemp"
        Me.RTB_FileTemp.WordWrap = False
        '
        'Label_RoundNumber
        '
        Me.Label_RoundNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_RoundNumber.Location = New System.Drawing.Point(160, 160)
        Me.Label_RoundNumber.Name = "Label_RoundNumber"
        Me.Label_RoundNumber.Size = New System.Drawing.Size(80, 32)
        Me.Label_RoundNumber.TabIndex = 84
        Me.Label_RoundNumber.Text = "Round 0 of 0"
        Me.Label_RoundNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_Temp
        '
        Me.LB_Temp.Location = New System.Drawing.Point(448, 272)
        Me.LB_Temp.Name = "LB_Temp"
        Me.LB_Temp.Size = New System.Drawing.Size(56, 69)
        Me.LB_Temp.TabIndex = 85
        '
        'Label_Reel4
        '
        Me.Label_Reel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Reel4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label_Reel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Reel4.Location = New System.Drawing.Point(144, 120)
        Me.Label_Reel4.Name = "Label_Reel4"
        Me.Label_Reel4.Size = New System.Drawing.Size(48, 32)
        Me.Label_Reel4.TabIndex = 77
        Me.Label_Reel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Reel5
        '
        Me.Label_Reel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Reel5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label_Reel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Reel5.Location = New System.Drawing.Point(192, 120)
        Me.Label_Reel5.Name = "Label_Reel5"
        Me.Label_Reel5.Size = New System.Drawing.Size(48, 32)
        Me.Label_Reel5.TabIndex = 77
        Me.Label_Reel5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GB_NormalSize
        '
        Me.GB_NormalSize.Location = New System.Drawing.Point(440, 32)
        Me.GB_NormalSize.Name = "GB_NormalSize"
        Me.GB_NormalSize.Size = New System.Drawing.Size(416, 312)
        Me.GB_NormalSize.TabIndex = 86
        Me.GB_NormalSize.TabStop = False
        Me.GB_NormalSize.Text = "GB Normal Size"
        '
        'GB_BasicSize
        '
        Me.GB_BasicSize.Location = New System.Drawing.Point(512, 120)
        Me.GB_BasicSize.Name = "GB_BasicSize"
        Me.GB_BasicSize.Size = New System.Drawing.Size(246, 352)
        Me.GB_BasicSize.TabIndex = 86
        Me.GB_BasicSize.TabStop = False
        Me.GB_BasicSize.Text = "GB Basic Size"
        '
        'Label_lefttohold
        '
        Me.Label_lefttohold.Location = New System.Drawing.Point(80, 264)
        Me.Label_lefttohold.Name = "Label_lefttohold"
        Me.Label_lefttohold.Size = New System.Drawing.Size(160, 16)
        Me.Label_lefttohold.TabIndex = 91
        Me.Label_lefttohold.Text = "Left To Hold = N/A"
        '
        'Button_SayRoundPoints
        '
        Me.Button_SayRoundPoints.Enabled = False
        Me.Button_SayRoundPoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SayRoundPoints.Location = New System.Drawing.Point(0, 256)
        Me.Button_SayRoundPoints.Name = "Button_SayRoundPoints"
        Me.Button_SayRoundPoints.Size = New System.Drawing.Size(72, 24)
        Me.Button_SayRoundPoints.TabIndex = 88
        Me.Button_SayRoundPoints.Text = "Round Score"
        '
        'Button_GameTotal
        '
        Me.Button_GameTotal.ContextMenu = Me.CM_ListTop
        Me.Button_GameTotal.Enabled = False
        Me.Button_GameTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GameTotal.Location = New System.Drawing.Point(0, 280)
        Me.Button_GameTotal.Name = "Button_GameTotal"
        Me.Button_GameTotal.Size = New System.Drawing.Size(72, 24)
        Me.Button_GameTotal.TabIndex = 87
        Me.Button_GameTotal.Text = "Game Total"
        '
        'Label_GoodHands
        '
        Me.Label_GoodHands.Location = New System.Drawing.Point(80, 288)
        Me.Label_GoodHands.Name = "Label_GoodHands"
        Me.Label_GoodHands.Size = New System.Drawing.Size(160, 16)
        Me.Label_GoodHands.TabIndex = 89
        Me.Label_GoodHands.Text = "Good Hands = 0"
        '
        'CountdownTimer
        '
        Me.CountdownTimer.Interval = 1000
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(698, 363)
        Me.Controls.Add(Me.Label_lefttohold)
        Me.Controls.Add(Me.Button_SayRoundPoints)
        Me.Controls.Add(Me.Button_GameTotal)
        Me.Controls.Add(Me.Label_GoodHands)
        Me.Controls.Add(Me.GB_BasicSize)
        Me.Controls.Add(Me.GB_NormalSize)
        Me.Controls.Add(Me.LB_Temp)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Label_Reel1)
        Me.Controls.Add(Me.TB_ManualHoldsAvie)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Button_macro1)
        Me.Controls.Add(Me.Button_macro2)
        Me.Controls.Add(Me.Button_macro3)
        Me.Controls.Add(Me.Button_macro4)
        Me.Controls.Add(Me.Button_macro5)
        Me.Controls.Add(Me.Button_DP)
        Me.Controls.Add(Me.Button_Start)
        Me.Controls.Add(Me.Button_macro6)
        Me.Controls.Add(Me.Button_macro7)
        Me.Controls.Add(Me.Button_macro8)
        Me.Controls.Add(Me.Button_TieBreaker)
        Me.Controls.Add(Me.TB_Temp)
        Me.Controls.Add(Me.RTB_Temp)
        Me.Controls.Add(Me.Button_UpdateHolds)
        Me.Controls.Add(Me.Label_Reel2)
        Me.Controls.Add(Me.Label_Reel3)
        Me.Controls.Add(Me.Button_macro9)
        Me.Controls.Add(Me.Button_macro10)
        Me.Controls.Add(Me.Button_AskForRegs)
        Me.Controls.Add(Me.Button_NextRound)
        Me.Controls.Add(Me.Button_GetRegs)
        Me.Controls.Add(Me.Button_CheckHolds)
        Me.Controls.Add(Me.Button_AllGood)
        Me.Controls.Add(Me.RTB_FileTemp)
        Me.Controls.Add(Me.Label_RoundNumber)
        Me.Controls.Add(Me.Label_Reel4)
        Me.Controls.Add(Me.Label_Reel5)
        Me.Controls.Add(Me.Group_regular)
        Me.Controls.Add(Me.GB_TieBreaker)
        Me.Controls.Add(Me.GroupBox_Macro)
        Me.Controls.Add(Me.GB_PayOutOdds)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "Poker Slots Hoster"
        Me.Group_regular.ResumeLayout(False)
        CType(Me.NUD_pointschange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_manualadd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Macro.ResumeLayout(False)
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_TieBreaker.ResumeLayout(False)
        CType(Me.NUD_NumberOfRounds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CloseAtRound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ListTopPlayers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_StartCredit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Winnings0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Winnings1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Winnings2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Winnings3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Winnings5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Winnings4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Winnings7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Winnings8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Winnings6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_PayOutOdds.ResumeLayout(False)
        CType(Me.NUD_ActivationCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Winnings9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Winnings10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ChanceOfJoker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Countdown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_Players, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_PlayersAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_Left2Hold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_Left2HoldAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_GoodHands, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_GoodHandsAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
