Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.delay_num = New System.Windows.Forms.ComboBox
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
        Me.CM_TopPlayers = New System.Windows.Forms.ContextMenu
        Me.MI_ListTopPlayers = New System.Windows.Forms.MenuItem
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
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Button_exit = New System.Windows.Forms.Button
        Me.TextBoxanswer = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button_start = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button_pausecountdown = New System.Windows.Forms.Button
        Me.GroupBox_Macro = New System.Windows.Forms.GroupBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.Button_MacroExit = New System.Windows.Forms.Button
        Me.Button_SaveMacros = New System.Windows.Forms.Button
        Me.Button_macro1 = New System.Windows.Forms.Button
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItemEditMacros = New System.Windows.Forms.MenuItem
        Me.Button_macro2 = New System.Windows.Forms.Button
        Me.Button_macro3 = New System.Windows.Forms.Button
        Me.Button_macro4 = New System.Windows.Forms.Button
        Me.Button_macro5 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_DP = New System.Windows.Forms.Button
        Me.CM_AllDPs = New System.Windows.Forms.ContextMenu
        Me.MI_AllDps = New System.Windows.Forms.MenuItem
        Me.Button_macro6 = New System.Windows.Forms.Button
        Me.Button_macro7 = New System.Windows.Forms.Button
        Me.Button_macro8 = New System.Windows.Forms.Button
        Me.Button_macro9 = New System.Windows.Forms.Button
        Me.Button_macro10 = New System.Windows.Forms.Button
        Me.Button_GetAnswers = New System.Windows.Forms.Button
        Me.ListBoxRejected = New System.Windows.Forms.ListBox
        Me.Button_NextRound = New System.Windows.Forms.Button
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox
        Me.ListBoxAnswers = New System.Windows.Forms.ListBox
        Me.ContextMenu4 = New System.Windows.Forms.ContextMenu
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.Button_ListAnswers = New System.Windows.Forms.Button
        Me.Button_GetVotes = New System.Windows.Forms.Button
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.MenuItemSettings = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.Button_SayQuestion = New System.Windows.Forms.Button
        Me.Button_NotVoted = New System.Windows.Forms.Button
        Me.ContextMenu5 = New System.Windows.Forms.ContextMenu
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.Button_CountDown = New System.Windows.Forms.Button
        Me.GroupBox_Settings = New System.Windows.Forms.GroupBox
        Me.RB_1st = New System.Windows.Forms.RadioButton
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown
        Me.Button_ExitSettings = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.CB_OnTop = New System.Windows.Forms.CheckBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.NUD_NoOfRounds = New System.Windows.Forms.NumericUpDown
        Me.CB_ConfirmAcro = New System.Windows.Forms.CheckBox
        Me.CB_Votes = New System.Windows.Forms.CheckBox
        Me.RB_Multi = New System.Windows.Forms.RadioButton
        Me.RB_Last = New System.Windows.Forms.RadioButton
        Me.CB_NoVoteScore = New System.Windows.Forms.CheckBox
        Me.CB_AddOns = New System.Windows.Forms.CheckBox
        Me.NUD_ListTopPlayers = New System.Windows.Forms.NumericUpDown
        Me.Label31 = New System.Windows.Forms.Label
        Me.Button_Recover = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CB_Question = New System.Windows.Forms.TextBox
        Me.ContextMenu3 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.NUDNoOfLetters = New System.Windows.Forms.NumericUpDown
        Me.Button_Generate = New System.Windows.Forms.Button
        Me.GB_LetterOdds = New System.Windows.Forms.GroupBox
        Me.NUD_A = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.NUD_B = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.NUD_C = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.NUD_E = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.NUD_D = New System.Windows.Forms.NumericUpDown
        Me.NUD_F = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.NUD_I = New System.Windows.Forms.NumericUpDown
        Me.NUD_G = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.NUD_H = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.NUD_L = New System.Windows.Forms.NumericUpDown
        Me.NUD_J = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.NUD_K = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.NUD_M = New System.Windows.Forms.NumericUpDown
        Me.NUD_O = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.NUD_N = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.NUD_P = New System.Windows.Forms.NumericUpDown
        Me.NUD_R = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.NUD_Q = New System.Windows.Forms.NumericUpDown
        Me.NUD_S = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.NUD_T = New System.Windows.Forms.NumericUpDown
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.NUD_U = New System.Windows.Forms.NumericUpDown
        Me.NUD_X = New System.Windows.Forms.NumericUpDown
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.NUD_W = New System.Windows.Forms.NumericUpDown
        Me.Label26 = New System.Windows.Forms.Label
        Me.NUD_V = New System.Windows.Forms.NumericUpDown
        Me.Label27 = New System.Windows.Forms.Label
        Me.NUD_Z = New System.Windows.Forms.NumericUpDown
        Me.Label28 = New System.Windows.Forms.Label
        Me.NUD_Y = New System.Windows.Forms.NumericUpDown
        Me.Button3 = New System.Windows.Forms.Button
        Me.NUD_Wild = New System.Windows.Forms.NumericUpDown
        Me.Label30 = New System.Windows.Forms.Label
        Me.LB_Deleted = New System.Windows.Forms.ListBox
        Me.GB_VotePattern = New System.Windows.Forms.GroupBox
        Me.RTB_VotePattern = New System.Windows.Forms.RichTextBox
        Me.LB_VotePattern = New System.Windows.Forms.ListBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.LableRoundTime = New System.Windows.Forms.Label
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelAcrosIn = New System.Windows.Forms.Label
        Me.Button_TieBreaker = New System.Windows.Forms.Button
        Me.GB_TieBreaker = New System.Windows.Forms.GroupBox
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
        Me.CM_WhoNeedsToAnswer = New System.Windows.Forms.ContextMenu
        Me.MI_WhoNeedsToAnswer = New System.Windows.Forms.MenuItem
        Me.Button_ReSetTie = New System.Windows.Forms.Button
        Me.TB_Temp = New System.Windows.Forms.TextBox
        Me.Group_regular.SuspendLayout()
        CType(Me.NUD_pointschange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_manualadd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Macro.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Settings.SuspendLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_NoOfRounds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ListTopPlayers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NUDNoOfLetters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_LetterOdds.SuspendLayout()
        CType(Me.NUD_A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_E, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_D, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_I, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_G, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_J, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_M, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_O, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_N, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_P, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Q, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_T, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_U, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_W, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_V, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Wild, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_VotePattern.SuspendLayout()
        Me.GB_TieBreaker.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(52, 259)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(80, 20)
        Me.TextBox1.TabIndex = 30
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = ""
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(52, 283)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(64, 32)
        Me.RichTextBox1.TabIndex = 46
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.WordWrap = False
        Me.RichTextBox1.Text = "RichTextBox1"
        '
        'delay_num
        '
        Me.delay_num.Location = New System.Drawing.Point(64, 16)
        Me.delay_num.Name = "delay_num"
        Me.delay_num.Size = New System.Drawing.Size(88, 21)
        Me.delay_num.TabIndex = 47
        Me.delay_num.TabStop = False
        Me.delay_num.Text = "0.5 Seconds"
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
        Me.Group_regular.Location = New System.Drawing.Point(4, 211)
        Me.Group_regular.Name = "Group_regular"
        Me.Group_regular.Size = New System.Drawing.Size(160, 248)
        Me.Group_regular.TabIndex = 50
        Me.Group_regular.TabStop = False
        Me.Group_regular.Text = "Points - Round 0"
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
        Me.NUD_pointschange.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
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
        Me.Button_saypoints.ContextMenu = Me.CM_TopPlayers
        Me.Button_saypoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_saypoints.Location = New System.Drawing.Point(8, 112)
        Me.Button_saypoints.Name = "Button_saypoints"
        Me.Button_saypoints.Size = New System.Drawing.Size(64, 24)
        Me.Button_saypoints.TabIndex = 3
        Me.Button_saypoints.Text = "Say Points"
        '
        'CM_TopPlayers
        '
        Me.CM_TopPlayers.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ListTopPlayers})
        '
        'MI_ListTopPlayers
        '
        Me.MI_ListTopPlayers.Index = 0
        Me.MI_ListTopPlayers.Text = "List Top 3 Players"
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
        Me.NUD_manualadd.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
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
        Me.RTB_Points.WordWrap = False
        Me.RTB_Points.Text = ""
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(9, 191)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(96, 20)
        Me.TextBox2.TabIndex = 4
        Me.TextBox2.Text = ""
        '
        'Button_exit
        '
        Me.Button_exit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_exit.Location = New System.Drawing.Point(172, 435)
        Me.Button_exit.Name = "Button_exit"
        Me.Button_exit.Size = New System.Drawing.Size(40, 24)
        Me.Button_exit.TabIndex = 37
        Me.Button_exit.TabStop = False
        Me.Button_exit.Text = "Exit"
        '
        'TextBoxanswer
        '
        Me.TextBoxanswer.Location = New System.Drawing.Point(60, 323)
        Me.TextBoxanswer.Name = "TextBoxanswer"
        Me.TextBoxanswer.ReadOnly = True
        Me.TextBoxanswer.Size = New System.Drawing.Size(56, 20)
        Me.TextBoxanswer.TabIndex = 51
        Me.TextBoxanswer.Text = "TextBoxanswer"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Button_start
        '
        Me.Button_start.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_start.Location = New System.Drawing.Point(172, 403)
        Me.Button_start.Name = "Button_start"
        Me.Button_start.Size = New System.Drawing.Size(40, 24)
        Me.Button_start.TabIndex = 37
        Me.Button_start.TabStop = False
        Me.Button_start.Text = "Start"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Delay"
        '
        'Button_pausecountdown
        '
        Me.Button_pausecountdown.Enabled = False
        Me.Button_pausecountdown.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pausecountdown.Location = New System.Drawing.Point(4, 179)
        Me.Button_pausecountdown.Name = "Button_pausecountdown"
        Me.Button_pausecountdown.Size = New System.Drawing.Size(64, 32)
        Me.Button_pausecountdown.TabIndex = 52
        Me.Button_pausecountdown.Text = "Pause CountDown"
        '
        'GroupBox_Macro
        '
        Me.GroupBox_Macro.Controls.Add(Me.CheckBox2)
        Me.GroupBox_Macro.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox_Macro.Controls.Add(Me.RichTextBox2)
        Me.GroupBox_Macro.Controls.Add(Me.Button_MacroExit)
        Me.GroupBox_Macro.Controls.Add(Me.Button_SaveMacros)
        Me.GroupBox_Macro.Controls.Add(Me.TextBox2)
        Me.GroupBox_Macro.Enabled = False
        Me.GroupBox_Macro.Location = New System.Drawing.Point(4, 211)
        Me.GroupBox_Macro.Name = "GroupBox_Macro"
        Me.GroupBox_Macro.Size = New System.Drawing.Size(160, 248)
        Me.GroupBox_Macro.TabIndex = 57
        Me.GroupBox_Macro.TabStop = False
        Me.GroupBox_Macro.Text = "Macro 1"
        '
        'CheckBox2
        '
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(108, 192)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(44, 24)
        Me.CheckBox2.TabIndex = 5
        Me.CheckBox2.Text = "ESP"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(112, 216)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDown2.TabIndex = 3
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(8, 16)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(144, 168)
        Me.RichTextBox2.TabIndex = 2
        Me.RichTextBox2.Text = ""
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
        Me.Button_SaveMacros.Location = New System.Drawing.Point(64, 216)
        Me.Button_SaveMacros.Name = "Button_SaveMacros"
        Me.Button_SaveMacros.Size = New System.Drawing.Size(40, 23)
        Me.Button_SaveMacros.TabIndex = 1
        Me.Button_SaveMacros.Text = "Save"
        '
        'Button_macro1
        '
        Me.Button_macro1.ContextMenu = Me.ContextMenu1
        Me.Button_macro1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro1.Location = New System.Drawing.Point(8, 16)
        Me.Button_macro1.Name = "Button_macro1"
        Me.Button_macro1.Size = New System.Drawing.Size(22, 16)
        Me.Button_macro1.TabIndex = 58
        Me.Button_macro1.Text = "1"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemEditMacros})
        '
        'MenuItemEditMacros
        '
        Me.MenuItemEditMacros.Index = 0
        Me.MenuItemEditMacros.Text = "Edit Macros"
        '
        'Button_macro2
        '
        Me.Button_macro2.ContextMenu = Me.ContextMenu1
        Me.Button_macro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro2.Location = New System.Drawing.Point(8, 32)
        Me.Button_macro2.Name = "Button_macro2"
        Me.Button_macro2.Size = New System.Drawing.Size(22, 16)
        Me.Button_macro2.TabIndex = 58
        Me.Button_macro2.Text = "2"
        '
        'Button_macro3
        '
        Me.Button_macro3.ContextMenu = Me.ContextMenu1
        Me.Button_macro3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro3.Location = New System.Drawing.Point(8, 48)
        Me.Button_macro3.Name = "Button_macro3"
        Me.Button_macro3.Size = New System.Drawing.Size(22, 16)
        Me.Button_macro3.TabIndex = 58
        Me.Button_macro3.Text = "3"
        '
        'Button_macro4
        '
        Me.Button_macro4.ContextMenu = Me.ContextMenu1
        Me.Button_macro4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro4.Location = New System.Drawing.Point(8, 64)
        Me.Button_macro4.Name = "Button_macro4"
        Me.Button_macro4.Size = New System.Drawing.Size(22, 16)
        Me.Button_macro4.TabIndex = 58
        Me.Button_macro4.Text = "4"
        '
        'Button_macro5
        '
        Me.Button_macro5.ContextMenu = Me.ContextMenu1
        Me.Button_macro5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro5.Location = New System.Drawing.Point(8, 80)
        Me.Button_macro5.Name = "Button_macro5"
        Me.Button_macro5.Size = New System.Drawing.Size(22, 16)
        Me.Button_macro5.TabIndex = 58
        Me.Button_macro5.Text = "5"
        '
        'Button_DP
        '
        Me.Button_DP.ContextMenu = Me.CM_AllDPs
        Me.Button_DP.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DP.Location = New System.Drawing.Point(68, 195)
        Me.Button_DP.Name = "Button_DP"
        Me.Button_DP.Size = New System.Drawing.Size(36, 16)
        Me.Button_DP.TabIndex = 52
        Me.Button_DP.Text = "DP"
        '
        'CM_AllDPs
        '
        Me.CM_AllDPs.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_AllDps})
        '
        'MI_AllDps
        '
        Me.MI_AllDps.Index = 0
        Me.MI_AllDps.Text = "List all DP Winners"
        '
        'Button_macro6
        '
        Me.Button_macro6.ContextMenu = Me.ContextMenu1
        Me.Button_macro6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro6.Location = New System.Drawing.Point(8, 96)
        Me.Button_macro6.Name = "Button_macro6"
        Me.Button_macro6.Size = New System.Drawing.Size(22, 16)
        Me.Button_macro6.TabIndex = 58
        Me.Button_macro6.Text = "6"
        '
        'Button_macro7
        '
        Me.Button_macro7.ContextMenu = Me.ContextMenu1
        Me.Button_macro7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro7.Location = New System.Drawing.Point(8, 112)
        Me.Button_macro7.Name = "Button_macro7"
        Me.Button_macro7.Size = New System.Drawing.Size(22, 16)
        Me.Button_macro7.TabIndex = 58
        Me.Button_macro7.Text = "7"
        '
        'Button_macro8
        '
        Me.Button_macro8.ContextMenu = Me.ContextMenu1
        Me.Button_macro8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro8.Location = New System.Drawing.Point(8, 128)
        Me.Button_macro8.Name = "Button_macro8"
        Me.Button_macro8.Size = New System.Drawing.Size(22, 16)
        Me.Button_macro8.TabIndex = 58
        Me.Button_macro8.Text = "8"
        '
        'Button_macro9
        '
        Me.Button_macro9.ContextMenu = Me.ContextMenu1
        Me.Button_macro9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro9.Location = New System.Drawing.Point(8, 144)
        Me.Button_macro9.Name = "Button_macro9"
        Me.Button_macro9.Size = New System.Drawing.Size(22, 16)
        Me.Button_macro9.TabIndex = 58
        Me.Button_macro9.Text = "9"
        '
        'Button_macro10
        '
        Me.Button_macro10.ContextMenu = Me.ContextMenu1
        Me.Button_macro10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro10.Location = New System.Drawing.Point(8, 160)
        Me.Button_macro10.Name = "Button_macro10"
        Me.Button_macro10.Size = New System.Drawing.Size(22, 16)
        Me.Button_macro10.TabIndex = 58
        Me.Button_macro10.Text = "10"
        Me.Button_macro10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_GetAnswers
        '
        Me.Button_GetAnswers.Enabled = False
        Me.Button_GetAnswers.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GetAnswers.Location = New System.Drawing.Point(68, 147)
        Me.Button_GetAnswers.Name = "Button_GetAnswers"
        Me.Button_GetAnswers.Size = New System.Drawing.Size(72, 16)
        Me.Button_GetAnswers.TabIndex = 59
        Me.Button_GetAnswers.Text = "Get Answers"
        '
        'ListBoxRejected
        '
        Me.ListBoxRejected.Location = New System.Drawing.Point(102, 49)
        Me.ListBoxRejected.Name = "ListBoxRejected"
        Me.ListBoxRejected.Size = New System.Drawing.Size(40, 17)
        Me.ListBoxRejected.TabIndex = 60
        '
        'Button_NextRound
        '
        Me.Button_NextRound.Enabled = False
        Me.Button_NextRound.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_NextRound.Location = New System.Drawing.Point(140, 163)
        Me.Button_NextRound.Name = "Button_NextRound"
        Me.Button_NextRound.Size = New System.Drawing.Size(72, 16)
        Me.Button_NextRound.TabIndex = 59
        Me.Button_NextRound.Text = "Next Round"
        '
        'RichTextBox3
        '
        Me.RichTextBox3.Location = New System.Drawing.Point(4, 19)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.Size = New System.Drawing.Size(208, 108)
        Me.RichTextBox3.TabIndex = 61
        Me.RichTextBox3.Text = ""
        '
        'ListBoxAnswers
        '
        Me.ListBoxAnswers.ContextMenu = Me.ContextMenu4
        Me.ListBoxAnswers.Location = New System.Drawing.Point(4, 19)
        Me.ListBoxAnswers.Name = "ListBoxAnswers"
        Me.ListBoxAnswers.Size = New System.Drawing.Size(208, 108)
        Me.ListBoxAnswers.Sorted = True
        Me.ListBoxAnswers.TabIndex = 60
        '
        'ContextMenu4
        '
        Me.ContextMenu4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2})
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "Delete Answer"
        '
        'Button_ListAnswers
        '
        Me.Button_ListAnswers.Enabled = False
        Me.Button_ListAnswers.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ListAnswers.Location = New System.Drawing.Point(140, 179)
        Me.Button_ListAnswers.Name = "Button_ListAnswers"
        Me.Button_ListAnswers.Size = New System.Drawing.Size(72, 16)
        Me.Button_ListAnswers.TabIndex = 59
        Me.Button_ListAnswers.Text = "List Answers"
        '
        'Button_GetVotes
        '
        Me.Button_GetVotes.Enabled = False
        Me.Button_GetVotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GetVotes.Location = New System.Drawing.Point(68, 163)
        Me.Button_GetVotes.Name = "Button_GetVotes"
        Me.Button_GetVotes.Size = New System.Drawing.Size(72, 16)
        Me.Button_GetVotes.TabIndex = 59
        Me.Button_GetVotes.Text = "Get Votes"
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemSettings, Me.MenuItem4})
        '
        'MenuItemSettings
        '
        Me.MenuItemSettings.Index = 0
        Me.MenuItemSettings.Text = "EditSettings"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "Voting Pattern"
        '
        'Button_SayQuestion
        '
        Me.Button_SayQuestion.Enabled = False
        Me.Button_SayQuestion.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SayQuestion.Location = New System.Drawing.Point(140, 147)
        Me.Button_SayQuestion.Name = "Button_SayQuestion"
        Me.Button_SayQuestion.Size = New System.Drawing.Size(72, 16)
        Me.Button_SayQuestion.TabIndex = 59
        Me.Button_SayQuestion.Text = "Say Letters"
        '
        'Button_NotVoted
        '
        Me.Button_NotVoted.ContextMenu = Me.ContextMenu5
        Me.Button_NotVoted.Enabled = False
        Me.Button_NotVoted.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_NotVoted.Location = New System.Drawing.Point(68, 179)
        Me.Button_NotVoted.Name = "Button_NotVoted"
        Me.Button_NotVoted.Size = New System.Drawing.Size(72, 16)
        Me.Button_NotVoted.TabIndex = 59
        Me.Button_NotVoted.Text = "Not Voted"
        '
        'ContextMenu5
        '
        Me.ContextMenu5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3})
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "ESP Not Voted"
        '
        'Button_CountDown
        '
        Me.Button_CountDown.Enabled = False
        Me.Button_CountDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_CountDown.Location = New System.Drawing.Point(4, 147)
        Me.Button_CountDown.Name = "Button_CountDown"
        Me.Button_CountDown.Size = New System.Drawing.Size(64, 32)
        Me.Button_CountDown.TabIndex = 59
        Me.Button_CountDown.Text = "CountDown"
        '
        'GroupBox_Settings
        '
        Me.GroupBox_Settings.Controls.Add(Me.RB_1st)
        Me.GroupBox_Settings.Controls.Add(Me.NumericUpDown3)
        Me.GroupBox_Settings.Controls.Add(Me.delay_num)
        Me.GroupBox_Settings.Controls.Add(Me.Label2)
        Me.GroupBox_Settings.Controls.Add(Me.Button_ExitSettings)
        Me.GroupBox_Settings.Controls.Add(Me.Label1)
        Me.GroupBox_Settings.Controls.Add(Me.CB_OnTop)
        Me.GroupBox_Settings.Controls.Add(Me.Label29)
        Me.GroupBox_Settings.Controls.Add(Me.NUD_NoOfRounds)
        Me.GroupBox_Settings.Controls.Add(Me.CB_ConfirmAcro)
        Me.GroupBox_Settings.Controls.Add(Me.CB_Votes)
        Me.GroupBox_Settings.Controls.Add(Me.RB_Multi)
        Me.GroupBox_Settings.Controls.Add(Me.RB_Last)
        Me.GroupBox_Settings.Controls.Add(Me.CB_NoVoteScore)
        Me.GroupBox_Settings.Controls.Add(Me.CB_AddOns)
        Me.GroupBox_Settings.Controls.Add(Me.NUD_ListTopPlayers)
        Me.GroupBox_Settings.Controls.Add(Me.Label31)
        Me.GroupBox_Settings.Enabled = False
        Me.GroupBox_Settings.Location = New System.Drawing.Point(4, 211)
        Me.GroupBox_Settings.Name = "GroupBox_Settings"
        Me.GroupBox_Settings.Size = New System.Drawing.Size(160, 248)
        Me.GroupBox_Settings.TabIndex = 57
        Me.GroupBox_Settings.TabStop = False
        Me.GroupBox_Settings.Text = "Settings / Questions"
        '
        'RB_1st
        '
        Me.RB_1st.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_1st.Location = New System.Drawing.Point(8, 112)
        Me.RB_1st.Name = "RB_1st"
        Me.RB_1st.Size = New System.Drawing.Size(104, 16)
        Me.RB_1st.TabIndex = 61
        Me.RB_1st.Text = "1st Answer Only"
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Location = New System.Drawing.Point(104, 40)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown3.TabIndex = 58
        Me.NumericUpDown3.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Button_ExitSettings
        '
        Me.Button_ExitSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ExitSettings.Location = New System.Drawing.Point(104, 210)
        Me.Button_ExitSettings.Name = "Button_ExitSettings"
        Me.Button_ExitSettings.Size = New System.Drawing.Size(48, 32)
        Me.Button_ExitSettings.TabIndex = 37
        Me.Button_ExitSettings.TabStop = False
        Me.Button_ExitSettings.Text = "Exit Settings"
        Me.Button_ExitSettings.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "CountDown"
        '
        'CB_OnTop
        '
        Me.CB_OnTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_OnTop.Location = New System.Drawing.Point(8, 208)
        Me.CB_OnTop.Name = "CB_OnTop"
        Me.CB_OnTop.Size = New System.Drawing.Size(96, 16)
        Me.CB_OnTop.TabIndex = 59
        Me.CB_OnTop.Text = "Always On Top"
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(8, 64)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(96, 16)
        Me.Label29.TabIndex = 55
        Me.Label29.Text = "No. of Rounds"
        '
        'NUD_NoOfRounds
        '
        Me.NUD_NoOfRounds.Location = New System.Drawing.Point(104, 64)
        Me.NUD_NoOfRounds.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NUD_NoOfRounds.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_NoOfRounds.Name = "NUD_NoOfRounds"
        Me.NUD_NoOfRounds.Size = New System.Drawing.Size(48, 20)
        Me.NUD_NoOfRounds.TabIndex = 58
        Me.NUD_NoOfRounds.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'CB_ConfirmAcro
        '
        Me.CB_ConfirmAcro.Checked = True
        Me.CB_ConfirmAcro.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_ConfirmAcro.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ConfirmAcro.Location = New System.Drawing.Point(8, 176)
        Me.CB_ConfirmAcro.Name = "CB_ConfirmAcro"
        Me.CB_ConfirmAcro.Size = New System.Drawing.Size(144, 16)
        Me.CB_ConfirmAcro.TabIndex = 60
        Me.CB_ConfirmAcro.Text = "ESP Valid Acro"
        '
        'CB_Votes
        '
        Me.CB_Votes.Checked = True
        Me.CB_Votes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Votes.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Votes.Location = New System.Drawing.Point(8, 192)
        Me.CB_Votes.Name = "CB_Votes"
        Me.CB_Votes.Size = New System.Drawing.Size(144, 16)
        Me.CB_Votes.TabIndex = 60
        Me.CB_Votes.Text = "Bonus Points for Voters"
        '
        'RB_Multi
        '
        Me.RB_Multi.Checked = True
        Me.RB_Multi.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Multi.Location = New System.Drawing.Point(8, 128)
        Me.RB_Multi.Name = "RB_Multi"
        Me.RB_Multi.Size = New System.Drawing.Size(104, 16)
        Me.RB_Multi.TabIndex = 61
        Me.RB_Multi.TabStop = True
        Me.RB_Multi.Text = "Multiple Answers"
        '
        'RB_Last
        '
        Me.RB_Last.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Last.Location = New System.Drawing.Point(8, 144)
        Me.RB_Last.Name = "RB_Last"
        Me.RB_Last.Size = New System.Drawing.Size(128, 16)
        Me.RB_Last.TabIndex = 61
        Me.RB_Last.Text = "Last Answer Only"
        '
        'CB_NoVoteScore
        '
        Me.CB_NoVoteScore.Checked = True
        Me.CB_NoVoteScore.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_NoVoteScore.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_NoVoteScore.Location = New System.Drawing.Point(8, 160)
        Me.CB_NoVoteScore.Name = "CB_NoVoteScore"
        Me.CB_NoVoteScore.Size = New System.Drawing.Size(144, 16)
        Me.CB_NoVoteScore.TabIndex = 60
        Me.CB_NoVoteScore.Text = "No Vote, No Score ?"
        '
        'CB_AddOns
        '
        Me.CB_AddOns.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_AddOns.Location = New System.Drawing.Point(8, 224)
        Me.CB_AddOns.Name = "CB_AddOns"
        Me.CB_AddOns.Size = New System.Drawing.Size(88, 16)
        Me.CB_AddOns.TabIndex = 59
        Me.CB_AddOns.Text = "Allow Add-On's"
        '
        'NUD_ListTopPlayers
        '
        Me.NUD_ListTopPlayers.Location = New System.Drawing.Point(104, 88)
        Me.NUD_ListTopPlayers.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NUD_ListTopPlayers.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_ListTopPlayers.Name = "NUD_ListTopPlayers"
        Me.NUD_ListTopPlayers.Size = New System.Drawing.Size(48, 20)
        Me.NUD_ListTopPlayers.TabIndex = 58
        Me.NUD_ListTopPlayers.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(8, 88)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(96, 16)
        Me.Label31.TabIndex = 55
        Me.Label31.Text = "Top # of Players"
        '
        'Button_Recover
        '
        Me.Button_Recover.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Recover.Location = New System.Drawing.Point(140, 195)
        Me.Button_Recover.Name = "Button_Recover"
        Me.Button_Recover.Size = New System.Drawing.Size(72, 16)
        Me.Button_Recover.TabIndex = 37
        Me.Button_Recover.TabStop = False
        Me.Button_Recover.Text = "Recover"
        '
        'GroupBox1
        '
        Me.GroupBox1.ContextMenu = Me.ContextMenu2
        Me.GroupBox1.Controls.Add(Me.Button_macro10)
        Me.GroupBox1.Controls.Add(Me.Button_macro1)
        Me.GroupBox1.Controls.Add(Me.Button_macro7)
        Me.GroupBox1.Controls.Add(Me.Button_macro2)
        Me.GroupBox1.Controls.Add(Me.Button_macro3)
        Me.GroupBox1.Controls.Add(Me.Button_macro4)
        Me.GroupBox1.Controls.Add(Me.Button_macro5)
        Me.GroupBox1.Controls.Add(Me.Button_macro9)
        Me.GroupBox1.Controls.Add(Me.Button_macro8)
        Me.GroupBox1.Controls.Add(Me.Button_macro6)
        Me.GroupBox1.Location = New System.Drawing.Point(172, 211)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(40, 184)
        Me.GroupBox1.TabIndex = 63
        Me.GroupBox1.TabStop = False
        '
        'CB_Question
        '
        Me.CB_Question.ContextMenu = Me.ContextMenu3
        Me.CB_Question.Location = New System.Drawing.Point(4, 127)
        Me.CB_Question.Name = "CB_Question"
        Me.CB_Question.Size = New System.Drawing.Size(88, 20)
        Me.CB_Question.TabIndex = 64
        Me.CB_Question.Text = ""
        '
        'ContextMenu3
        '
        Me.ContextMenu3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Edit Letter Odd's"
        '
        'NUDNoOfLetters
        '
        Me.NUDNoOfLetters.ContextMenu = Me.ContextMenu3
        Me.NUDNoOfLetters.Location = New System.Drawing.Point(164, 127)
        Me.NUDNoOfLetters.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUDNoOfLetters.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDNoOfLetters.Name = "NUDNoOfLetters"
        Me.NUDNoOfLetters.Size = New System.Drawing.Size(48, 20)
        Me.NUDNoOfLetters.TabIndex = 58
        Me.NUDNoOfLetters.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Button_Generate
        '
        Me.Button_Generate.ContextMenu = Me.ContextMenu3
        Me.Button_Generate.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Generate.Location = New System.Drawing.Point(92, 127)
        Me.Button_Generate.Name = "Button_Generate"
        Me.Button_Generate.Size = New System.Drawing.Size(72, 20)
        Me.Button_Generate.TabIndex = 59
        Me.Button_Generate.Text = "Generate"
        '
        'GB_LetterOdds
        '
        Me.GB_LetterOdds.Controls.Add(Me.NUD_A)
        Me.GB_LetterOdds.Controls.Add(Me.Label3)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_B)
        Me.GB_LetterOdds.Controls.Add(Me.Label4)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_C)
        Me.GB_LetterOdds.Controls.Add(Me.Label5)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_E)
        Me.GB_LetterOdds.Controls.Add(Me.Label6)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_D)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_F)
        Me.GB_LetterOdds.Controls.Add(Me.Label7)
        Me.GB_LetterOdds.Controls.Add(Me.Label8)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_I)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_G)
        Me.GB_LetterOdds.Controls.Add(Me.Label9)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_H)
        Me.GB_LetterOdds.Controls.Add(Me.Label10)
        Me.GB_LetterOdds.Controls.Add(Me.Label11)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_L)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_J)
        Me.GB_LetterOdds.Controls.Add(Me.Label12)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_K)
        Me.GB_LetterOdds.Controls.Add(Me.Label13)
        Me.GB_LetterOdds.Controls.Add(Me.Label14)
        Me.GB_LetterOdds.Controls.Add(Me.Label15)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_M)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_O)
        Me.GB_LetterOdds.Controls.Add(Me.Label16)
        Me.GB_LetterOdds.Controls.Add(Me.Label17)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_N)
        Me.GB_LetterOdds.Controls.Add(Me.Label18)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_P)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_R)
        Me.GB_LetterOdds.Controls.Add(Me.Label19)
        Me.GB_LetterOdds.Controls.Add(Me.Label20)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_Q)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_S)
        Me.GB_LetterOdds.Controls.Add(Me.Label21)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_T)
        Me.GB_LetterOdds.Controls.Add(Me.Label22)
        Me.GB_LetterOdds.Controls.Add(Me.Label23)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_U)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_X)
        Me.GB_LetterOdds.Controls.Add(Me.Label24)
        Me.GB_LetterOdds.Controls.Add(Me.Label25)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_W)
        Me.GB_LetterOdds.Controls.Add(Me.Label26)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_V)
        Me.GB_LetterOdds.Controls.Add(Me.Label27)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_Z)
        Me.GB_LetterOdds.Controls.Add(Me.Label28)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_Y)
        Me.GB_LetterOdds.Controls.Add(Me.Button3)
        Me.GB_LetterOdds.Controls.Add(Me.NUD_Wild)
        Me.GB_LetterOdds.Controls.Add(Me.Label30)
        Me.GB_LetterOdds.Location = New System.Drawing.Point(4, 211)
        Me.GB_LetterOdds.Name = "GB_LetterOdds"
        Me.GB_LetterOdds.Size = New System.Drawing.Size(160, 248)
        Me.GB_LetterOdds.TabIndex = 65
        Me.GB_LetterOdds.TabStop = False
        Me.GB_LetterOdds.Text = "AutoGenerate Settings"
        '
        'NUD_A
        '
        Me.NUD_A.Location = New System.Drawing.Point(24, 16)
        Me.NUD_A.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_A.Name = "NUD_A"
        Me.NUD_A.Size = New System.Drawing.Size(32, 20)
        Me.NUD_A.TabIndex = 1
        Me.NUD_A.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "A"
        '
        'NUD_B
        '
        Me.NUD_B.Location = New System.Drawing.Point(72, 16)
        Me.NUD_B.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_B.Name = "NUD_B"
        Me.NUD_B.Size = New System.Drawing.Size(32, 20)
        Me.NUD_B.TabIndex = 1
        Me.NUD_B.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(56, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "B"
        '
        'NUD_C
        '
        Me.NUD_C.Location = New System.Drawing.Point(120, 16)
        Me.NUD_C.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_C.Name = "NUD_C"
        Me.NUD_C.Size = New System.Drawing.Size(32, 20)
        Me.NUD_C.TabIndex = 1
        Me.NUD_C.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(104, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "C"
        '
        'NUD_E
        '
        Me.NUD_E.Location = New System.Drawing.Point(72, 40)
        Me.NUD_E.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_E.Name = "NUD_E"
        Me.NUD_E.Size = New System.Drawing.Size(32, 20)
        Me.NUD_E.TabIndex = 1
        Me.NUD_E.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(56, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "E"
        '
        'NUD_D
        '
        Me.NUD_D.Location = New System.Drawing.Point(24, 40)
        Me.NUD_D.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_D.Name = "NUD_D"
        Me.NUD_D.Size = New System.Drawing.Size(32, 20)
        Me.NUD_D.TabIndex = 1
        Me.NUD_D.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_F
        '
        Me.NUD_F.Location = New System.Drawing.Point(120, 40)
        Me.NUD_F.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_F.Name = "NUD_F"
        Me.NUD_F.Size = New System.Drawing.Size(32, 20)
        Me.NUD_F.TabIndex = 1
        Me.NUD_F.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(104, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "F"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "D"
        '
        'NUD_I
        '
        Me.NUD_I.Location = New System.Drawing.Point(120, 64)
        Me.NUD_I.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_I.Name = "NUD_I"
        Me.NUD_I.Size = New System.Drawing.Size(32, 20)
        Me.NUD_I.TabIndex = 1
        Me.NUD_I.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_G
        '
        Me.NUD_G.Location = New System.Drawing.Point(24, 64)
        Me.NUD_G.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_G.Name = "NUD_G"
        Me.NUD_G.Size = New System.Drawing.Size(32, 20)
        Me.NUD_G.TabIndex = 1
        Me.NUD_G.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(56, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "H"
        '
        'NUD_H
        '
        Me.NUD_H.Location = New System.Drawing.Point(72, 64)
        Me.NUD_H.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_H.Name = "NUD_H"
        Me.NUD_H.Size = New System.Drawing.Size(32, 20)
        Me.NUD_H.TabIndex = 1
        Me.NUD_H.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "G"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(104, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "I"
        '
        'NUD_L
        '
        Me.NUD_L.Location = New System.Drawing.Point(120, 88)
        Me.NUD_L.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_L.Name = "NUD_L"
        Me.NUD_L.Size = New System.Drawing.Size(32, 20)
        Me.NUD_L.TabIndex = 1
        Me.NUD_L.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_J
        '
        Me.NUD_J.Location = New System.Drawing.Point(24, 88)
        Me.NUD_J.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_J.Name = "NUD_J"
        Me.NUD_J.Size = New System.Drawing.Size(32, 20)
        Me.NUD_J.TabIndex = 1
        Me.NUD_J.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(56, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 16)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "K"
        '
        'NUD_K
        '
        Me.NUD_K.Location = New System.Drawing.Point(72, 88)
        Me.NUD_K.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_K.Name = "NUD_K"
        Me.NUD_K.Size = New System.Drawing.Size(32, 20)
        Me.NUD_K.TabIndex = 1
        Me.NUD_K.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 88)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 16)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "J"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(104, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 16)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "L"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(56, 112)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(16, 16)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "N"
        '
        'NUD_M
        '
        Me.NUD_M.Location = New System.Drawing.Point(24, 112)
        Me.NUD_M.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_M.Name = "NUD_M"
        Me.NUD_M.Size = New System.Drawing.Size(32, 20)
        Me.NUD_M.TabIndex = 1
        Me.NUD_M.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_O
        '
        Me.NUD_O.Location = New System.Drawing.Point(120, 112)
        Me.NUD_O.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_O.Name = "NUD_O"
        Me.NUD_O.Size = New System.Drawing.Size(32, 20)
        Me.NUD_O.TabIndex = 1
        Me.NUD_O.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 112)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 24)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "M"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(104, 112)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 16)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "O"
        '
        'NUD_N
        '
        Me.NUD_N.Location = New System.Drawing.Point(72, 112)
        Me.NUD_N.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_N.Name = "NUD_N"
        Me.NUD_N.Size = New System.Drawing.Size(32, 20)
        Me.NUD_N.TabIndex = 1
        Me.NUD_N.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(56, 136)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(16, 16)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Q"
        '
        'NUD_P
        '
        Me.NUD_P.Location = New System.Drawing.Point(24, 136)
        Me.NUD_P.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_P.Name = "NUD_P"
        Me.NUD_P.Size = New System.Drawing.Size(32, 20)
        Me.NUD_P.TabIndex = 1
        Me.NUD_P.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_R
        '
        Me.NUD_R.Location = New System.Drawing.Point(120, 136)
        Me.NUD_R.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_R.Name = "NUD_R"
        Me.NUD_R.Size = New System.Drawing.Size(32, 20)
        Me.NUD_R.TabIndex = 1
        Me.NUD_R.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 136)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 24)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "P"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(104, 136)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 16)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "R"
        '
        'NUD_Q
        '
        Me.NUD_Q.Location = New System.Drawing.Point(72, 136)
        Me.NUD_Q.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_Q.Name = "NUD_Q"
        Me.NUD_Q.Size = New System.Drawing.Size(32, 20)
        Me.NUD_Q.TabIndex = 1
        Me.NUD_Q.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_S
        '
        Me.NUD_S.Location = New System.Drawing.Point(24, 160)
        Me.NUD_S.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_S.Name = "NUD_S"
        Me.NUD_S.Size = New System.Drawing.Size(32, 20)
        Me.NUD_S.TabIndex = 1
        Me.NUD_S.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(56, 160)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 16)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "T"
        '
        'NUD_T
        '
        Me.NUD_T.Location = New System.Drawing.Point(72, 160)
        Me.NUD_T.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_T.Name = "NUD_T"
        Me.NUD_T.Size = New System.Drawing.Size(32, 20)
        Me.NUD_T.TabIndex = 1
        Me.NUD_T.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(104, 160)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(16, 16)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "U"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 160)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 24)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "S"
        '
        'NUD_U
        '
        Me.NUD_U.Location = New System.Drawing.Point(120, 160)
        Me.NUD_U.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_U.Name = "NUD_U"
        Me.NUD_U.Size = New System.Drawing.Size(32, 20)
        Me.NUD_U.TabIndex = 1
        Me.NUD_U.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_X
        '
        Me.NUD_X.Location = New System.Drawing.Point(120, 184)
        Me.NUD_X.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_X.Name = "NUD_X"
        Me.NUD_X.Size = New System.Drawing.Size(32, 20)
        Me.NUD_X.TabIndex = 1
        Me.NUD_X.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 184)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 16)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "V"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(104, 184)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 16)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "X"
        '
        'NUD_W
        '
        Me.NUD_W.Location = New System.Drawing.Point(72, 184)
        Me.NUD_W.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_W.Name = "NUD_W"
        Me.NUD_W.Size = New System.Drawing.Size(32, 20)
        Me.NUD_W.TabIndex = 1
        Me.NUD_W.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(56, 184)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(16, 16)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "W"
        '
        'NUD_V
        '
        Me.NUD_V.Location = New System.Drawing.Point(24, 184)
        Me.NUD_V.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_V.Name = "NUD_V"
        Me.NUD_V.Size = New System.Drawing.Size(32, 20)
        Me.NUD_V.TabIndex = 1
        Me.NUD_V.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 208)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(16, 16)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Y"
        '
        'NUD_Z
        '
        Me.NUD_Z.Location = New System.Drawing.Point(72, 208)
        Me.NUD_Z.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_Z.Name = "NUD_Z"
        Me.NUD_Z.Size = New System.Drawing.Size(32, 20)
        Me.NUD_Z.TabIndex = 1
        Me.NUD_Z.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(56, 208)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(16, 16)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Z"
        '
        'NUD_Y
        '
        Me.NUD_Y.Location = New System.Drawing.Point(24, 208)
        Me.NUD_Y.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_Y.Name = "NUD_Y"
        Me.NUD_Y.Size = New System.Drawing.Size(32, 20)
        Me.NUD_Y.TabIndex = 1
        Me.NUD_Y.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(7, 229)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(147, 16)
        Me.Button3.TabIndex = 37
        Me.Button3.TabStop = False
        Me.Button3.Text = "Exit Settings"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'NUD_Wild
        '
        Me.NUD_Wild.Location = New System.Drawing.Point(120, 208)
        Me.NUD_Wild.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_Wild.Name = "NUD_Wild"
        Me.NUD_Wild.Size = New System.Drawing.Size(32, 20)
        Me.NUD_Wild.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(104, 208)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(16, 16)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "*"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LB_Deleted
        '
        Me.LB_Deleted.Location = New System.Drawing.Point(65, 48)
        Me.LB_Deleted.Name = "LB_Deleted"
        Me.LB_Deleted.Size = New System.Drawing.Size(47, 17)
        Me.LB_Deleted.TabIndex = 66
        '
        'GB_VotePattern
        '
        Me.GB_VotePattern.Controls.Add(Me.RTB_VotePattern)
        Me.GB_VotePattern.Controls.Add(Me.LB_VotePattern)
        Me.GB_VotePattern.Controls.Add(Me.Button1)
        Me.GB_VotePattern.Controls.Add(Me.Button2)
        Me.GB_VotePattern.Controls.Add(Me.Button4)
        Me.GB_VotePattern.Location = New System.Drawing.Point(4, 211)
        Me.GB_VotePattern.Name = "GB_VotePattern"
        Me.GB_VotePattern.Size = New System.Drawing.Size(160, 248)
        Me.GB_VotePattern.TabIndex = 67
        Me.GB_VotePattern.TabStop = False
        Me.GB_VotePattern.Text = "Vote Pattern"
        '
        'RTB_VotePattern
        '
        Me.RTB_VotePattern.Location = New System.Drawing.Point(8, 120)
        Me.RTB_VotePattern.Name = "RTB_VotePattern"
        Me.RTB_VotePattern.Size = New System.Drawing.Size(144, 96)
        Me.RTB_VotePattern.TabIndex = 39
        Me.RTB_VotePattern.Text = ""
        '
        'LB_VotePattern
        '
        Me.LB_VotePattern.Location = New System.Drawing.Point(8, 16)
        Me.LB_VotePattern.Name = "LB_VotePattern"
        Me.LB_VotePattern.Size = New System.Drawing.Size(144, 95)
        Me.LB_VotePattern.Sorted = True
        Me.LB_VotePattern.TabIndex = 38
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(8, 224)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(56, 16)
        Me.Button1.TabIndex = 37
        Me.Button1.TabStop = False
        Me.Button1.Text = "Exit VP"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(112, 224)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(40, 16)
        Me.Button2.TabIndex = 37
        Me.Button2.TabStop = False
        Me.Button2.Text = "Say"
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(64, 224)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(48, 16)
        Me.Button4.TabIndex = 37
        Me.Button4.TabStop = False
        Me.Button4.Text = "ESP"
        '
        'LableRoundTime
        '
        Me.LableRoundTime.Location = New System.Drawing.Point(158, 3)
        Me.LableRoundTime.Name = "LableRoundTime"
        Me.LableRoundTime.Size = New System.Drawing.Size(50, 12)
        Me.LableRoundTime.TabIndex = 68
        Me.LableRoundTime.Text = "0"
        Me.LableRoundTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'LabelAcrosIn
        '
        Me.LabelAcrosIn.Location = New System.Drawing.Point(7, 3)
        Me.LabelAcrosIn.Name = "LabelAcrosIn"
        Me.LabelAcrosIn.Size = New System.Drawing.Size(129, 12)
        Me.LabelAcrosIn.TabIndex = 68
        Me.LabelAcrosIn.Text = "Acro's Sent in - 0"
        Me.LabelAcrosIn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_TieBreaker
        '
        Me.Button_TieBreaker.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_TieBreaker.Location = New System.Drawing.Point(104, 195)
        Me.Button_TieBreaker.Name = "Button_TieBreaker"
        Me.Button_TieBreaker.Size = New System.Drawing.Size(36, 16)
        Me.Button_TieBreaker.TabIndex = 52
        Me.Button_TieBreaker.Text = "TB"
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
        Me.GB_TieBreaker.Location = New System.Drawing.Point(4, 211)
        Me.GB_TieBreaker.Name = "GB_TieBreaker"
        Me.GB_TieBreaker.Size = New System.Drawing.Size(160, 248)
        Me.GB_TieBreaker.TabIndex = 69
        Me.GB_TieBreaker.TabStop = False
        Me.GB_TieBreaker.Text = "TieBreaker"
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
        Me.Button_NeedsToAnswer.ContextMenu = Me.CM_WhoNeedsToAnswer
        Me.Button_NeedsToAnswer.Enabled = False
        Me.Button_NeedsToAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_NeedsToAnswer.Location = New System.Drawing.Point(8, 16)
        Me.Button_NeedsToAnswer.Name = "Button_NeedsToAnswer"
        Me.Button_NeedsToAnswer.Size = New System.Drawing.Size(144, 16)
        Me.Button_NeedsToAnswer.TabIndex = 9
        Me.Button_NeedsToAnswer.Text = "Needs to Answer"
        '
        'CM_WhoNeedsToAnswer
        '
        Me.CM_WhoNeedsToAnswer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_WhoNeedsToAnswer})
        '
        'MI_WhoNeedsToAnswer
        '
        Me.MI_WhoNeedsToAnswer.Index = 0
        Me.MI_WhoNeedsToAnswer.Text = "ESP Who Needs To Answer"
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
        'TB_Temp
        '
        Me.TB_Temp.Location = New System.Drawing.Point(336, 24)
        Me.TB_Temp.Name = "TB_Temp"
        Me.TB_Temp.ReadOnly = True
        Me.TB_Temp.TabIndex = 70
        Me.TB_Temp.Text = "TextBox3"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(218, 463)
        Me.ContextMenu = Me.ContextMenu2
        Me.Controls.Add(Me.GroupBox_Settings)
        Me.Controls.Add(Me.TB_Temp)
        Me.Controls.Add(Me.LableRoundTime)
        Me.Controls.Add(Me.RichTextBox3)
        Me.Controls.Add(Me.ListBoxAnswers)
        Me.Controls.Add(Me.CB_Question)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button_GetAnswers)
        Me.Controls.Add(Me.Button_exit)
        Me.Controls.Add(Me.Button_start)
        Me.Controls.Add(Me.Button_pausecountdown)
        Me.Controls.Add(Me.Button_DP)
        Me.Controls.Add(Me.Button_NextRound)
        Me.Controls.Add(Me.Button_ListAnswers)
        Me.Controls.Add(Me.Button_GetVotes)
        Me.Controls.Add(Me.Button_SayQuestion)
        Me.Controls.Add(Me.Button_NotVoted)
        Me.Controls.Add(Me.ListBoxRejected)
        Me.Controls.Add(Me.Button_CountDown)
        Me.Controls.Add(Me.Button_Recover)
        Me.Controls.Add(Me.NUDNoOfLetters)
        Me.Controls.Add(Me.Button_Generate)
        Me.Controls.Add(Me.LB_Deleted)
        Me.Controls.Add(Me.LabelAcrosIn)
        Me.Controls.Add(Me.Button_TieBreaker)
        Me.Controls.Add(Me.Group_regular)
        Me.Controls.Add(Me.GroupBox_Macro)
        Me.Controls.Add(Me.GB_VotePattern)
        Me.Controls.Add(Me.GB_LetterOdds)
        Me.Controls.Add(Me.GB_TieBreaker)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TextBoxanswer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Acro by Fenbedex"
        Me.Group_regular.ResumeLayout(False)
        CType(Me.NUD_pointschange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_manualadd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Macro.ResumeLayout(False)
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Settings.ResumeLayout(False)
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_NoOfRounds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ListTopPlayers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.NUDNoOfLetters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_LetterOdds.ResumeLayout(False)
        CType(Me.NUD_A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_E, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_D, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_I, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_G, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_J, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_K, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_M, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_O, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_N, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_P, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Q, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_T, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_U, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_W, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_V, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Wild, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_VotePattern.ResumeLayout(False)
        Me.GB_TieBreaker.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
