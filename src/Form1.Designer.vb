Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents CB_OnTop As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents NUD_NoOfRounds As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_ConfirmAcro As System.Windows.Forms.CheckBox
    Friend WithEvents GB_VotePattern As System.Windows.Forms.GroupBox
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LB_VotePattern As System.Windows.Forms.ListBox
    Friend WithEvents RTB_VotePattern As System.Windows.Forms.RichTextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents RB_1st As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Multi As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Last As System.Windows.Forms.RadioButton
    Friend WithEvents LableRoundTime As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents LabelAcrosIn As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents NUD_Wild As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents CB_NoVoteScore As System.Windows.Forms.CheckBox
    Friend WithEvents CB_AddOns As System.Windows.Forms.CheckBox
    Friend WithEvents GB_TieBreaker As System.Windows.Forms.GroupBox
    Friend WithEvents RTB_TieBreaker As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_ExitTie As System.Windows.Forms.Button
    Friend WithEvents Button_StartTie As System.Windows.Forms.Button
    Friend WithEvents Button_GetNumbers As System.Windows.Forms.Button
    Friend WithEvents Button_PickNumber As System.Windows.Forms.Button
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Button_ListWhoCanAnswer As System.Windows.Forms.Button
    Friend WithEvents Button_NeedsToAnswer As System.Windows.Forms.Button
    Friend WithEvents Button_ReSetTie As System.Windows.Forms.Button
    Friend WithEvents Button_TieBreaker As System.Windows.Forms.Button
    Friend WithEvents CM_AutoFill As System.Windows.Forms.ContextMenu
    Friend WithEvents MI_AutoFill As System.Windows.Forms.MenuItem
    Friend WithEvents TB_Temp As System.Windows.Forms.TextBox
    Friend WithEvents CM_WhoNeedsToAnswer As System.Windows.Forms.ContextMenu
    Friend WithEvents MI_WhoNeedsToAnswer As System.Windows.Forms.MenuItem
    Friend WithEvents CM_AllDPs As System.Windows.Forms.ContextMenu
    Friend WithEvents MI_AllDps As System.Windows.Forms.MenuItem
    Friend WithEvents CM_TopPlayers As System.Windows.Forms.ContextMenu
    Friend WithEvents MI_ListTopPlayers As System.Windows.Forms.MenuItem
    Friend WithEvents NUD_ListTopPlayers As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label31 As System.Windows.Forms.Label
End Class
