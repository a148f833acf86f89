''' <summary>
''' Checks that the game's state survives a restart through the AcroBackUp.hbf file. Settings
''' changed in the settings group come back after Reopen, and Recover rebuilds a game paused in its
''' voting stage, including answers, votes, drawn winners and vote patterns. A hand-written backup
''' shows how the file is laid out: header lines by position, arrays between " ++ Array n ++ "
''' markers, then settings lines. Exit only writes the backup after the unsaved-points prompt is
''' answered Yes.
''' </summary>
Public Class BackupTests
    Inherits AcroTest

    <Fact>
    Public Sub SettingsAreWrittenToTheBackupAndRestoredAtTheNextStart()
        ' The settings controls are editable only after this menu item enables their group.
        ' Button_ExitSettings disables the group again, as the assertion after it checks.
        Form.MenuItemSettings.PerformClick()
        Assert.True(Form.GroupBox_Settings.Enabled)
        Form.NumericUpDown3.Value = 7
        Form.NUD_NoOfRounds.Value = 9
        Form.RB_Last.Checked = True
        Form.CB_ConfirmAcro.Checked = False
        Form.CB_Votes.Checked = False
        Form.CB_OnTop.Checked = True
        ' CB_OnTop takes effect on the form at once, not only when the settings are closed.
        Assert.True(Form.TopMost)
        Form.NUD_ListTopPlayers.Value = 5
        Form.CB_NoVoteScore.Checked = False
        Form.CB_AddOns.Checked = True
        Form.Button_ExitSettings.PerformClick()
        Assert.False(Form.GroupBox_Settings.Enabled)
        ' The menu caption is rebuilt from NUD_ListTopPlayers when settings close, so a value of 5
        ' reads "List Top 5 Players".
        Assert.Equal("List Top 5 Players", Form.MI_ListTopPlayers.Text)
        Form.NUD_A.Value = 7
        Form.NUD_Wild.Value = 3
        Form.NUDNoOfLetters.Value = 6
        Form.delay_num.SelectedIndex = 2
        ' The delay choice is checked through LoadedDelay after the restart rather than through
        ' the combo box.
        Reopen()
        Assert.Equal(2, LoadedDelay)
        ' The two arrays pair up by position. For example, the fifth entry expects NUD_B back at 2
        ' although this test never sets it.
        Assert.Equal({7D, 9D, 5D, 7D, 2D, 3D, 6D}, {Form.NumericUpDown3, Form.NUD_NoOfRounds, Form.NUD_ListTopPlayers, Form.NUD_A, Form.NUD_B, Form.NUD_Wild, Form.NUDNoOfLetters}.Select(Function(n) n.Value))
        ' TopMost is True again after loading, so the on-top setting is reapplied at start and not
        ' only stored.
        Assert.Equal({True, False, False, True, True, False, True}, {Form.RB_Last.Checked, Form.CB_ConfirmAcro.Checked, Form.CB_Votes.Checked, Form.CB_OnTop.Checked, Form.TopMost, Form.CB_NoVoteScore.Checked, Form.CB_AddOns.Checked})
        Assert.Equal("List Top 5 Players", Form.MI_ListTopPlayers.Text)
    End Sub

    <Fact>
    Public Sub RecoverRestoresTheGameAtItsRoundAndStage()
        ' No game has been played yet, so no recover file exists and Recover only shows the error
        ' box.
        Form.Button_Recover.PerformClick()
        Assert.Equal({"Error - No Recover File Found"}, Boxes)
        ' Round 1 is played to the end and a DP is drawn, so the drawn name and the day table can
        ' be compared after recovery.
        ToVote("AB", "Ann: Ant Bee", "Bob: Arm Box")
        Whisper("Ann: 2", "Bob: 1")
        ToScore()
        Form.Button_DP.PerformClick()
        Dim drawn As String = Form.TextBox1.Text
        Dim day As String = Form.rtb_pointsday.Text
        ' Round 2 stops in voting with only Ann's vote taken, so recovery must restore a partly
        ' filled vote.
        ToVote("CD", "Ann: Cat Dog", "Cy: Cow Den")
        Whisper("Ann: 2")
        Form.Button_GetVotes.PerformClick()
        ' Reply answers the prompt raised while closing. Yes lets the form close, and closing
        ' writes the backup.
        Reply = "Yes"
        CloseForm()
        Open()
        Form.Button_Recover.PerformClick()
        Said("Host: Attempting to Recover", "Host: Recovery Complete")
        Assert.Equal(2, Form1.RoundNumber)
        ' Stage 2 is the voting stage, which is why Button_ListAnswers is enabled and
        ' Button_NextRound is not after recovery.
        Assert.Equal(2, Form1.GameStage)
        Assert.Equal("CD", Form.CB_Question.Text)
        Assert.Equal({"Cat Dog", "Cow Den"}, Form.ListBoxAnswers.Items.Cast(Of String)())
        ' Answers stores lower-cased text, and Avie holds the author at the same index.
        Assert.Equal({"Ann", "Cy"}, {"cat dog", "cow den"}.Select(Function(a) Form1.Avie(Array.IndexOf(Form1.Answers, a))))
        Assert.Equal({"Ann"}, Form1.AvieNameVote.Where(Function(n) n IsNot Nothing))
        ' AvieVote shares its index with AvieNameVote. Ann's vote of 2 points at "Cow Den".
        Assert.Equal(2, Form1.AvieVote(Array.IndexOf(Form1.AvieNameVote, "Ann")))
        Assert.Equal({drawn}, Form1.AlreadyWon.Where(Function(n) n IsNot Nothing))
        ' Each voter's pattern is a vbLf-terminated "Round n - author" line. In round 1, Ann's
        ' vote 2 went to Bob's "Arm Box".
        Assert.Equal("Round 1 - Bob" & vbLf, Form1.VotePatternVotes(Array.IndexOf(Form1.VotePatternAvie, "Ann")))
        Assert.Equal(day, Form.rtb_pointsday.Text)
        Assert.True(Form.Button_ListAnswers.Enabled)
        Assert.False(Form.Button_NextRound.Enabled)
    End Sub

    <Fact>
    Public Sub TheBackupIsReadByPositionAndByItsMarkers()
        CloseForm()
        File.WriteAllText("AcroBackUp.hbf", String.Join(vbLf, "ABC", "4", "1", "DP Winner = Eve", "DP Winner = Fay", "List # Winners = 7",
            " ++ Array 1 ++ ", "ant bee cat", " ++ Array 2 ++ ", "Ann", " ++ Array 3 ++ ", " ++ Array 4 ++ ", " ++ Array 5 ++ ", "Ant Bee Cat!",
            " ++ Array 6 ++ ", "Bob", "Round 2 - Ann", "Round 3 - Ann:::", " ++ End of Arrays ++ ", "8", "12", "20", "1", "0", "1", "0",
            "12345678901234567890123456" & "3501", ""))
        Open()
        ' The first line after " ++ End of Arrays ++ " gives the delay, 8 here.
        Assert.Equal(8, LoadedDelay)
        ' NUD_ListTopPlayers is 7 because of the "List # Winners = 7" header line, not because of
        ' a line after the arrays.
        Assert.Equal({12D, 20D, 7D, 1D, 0D, 6D, 3D, 5D}, {Form.NumericUpDown3, Form.NUD_NoOfRounds, Form.NUD_ListTopPlayers, Form.NUD_A, Form.NUD_J, Form.NUD_Z, Form.NUD_Wild, Form.NUDNoOfLetters}.Select(Function(n) n.Value))
        Assert.Equal({True, False, True, False, False, True}, {Form.RB_1st.Checked, Form.CB_ConfirmAcro.Checked, Form.CB_Votes.Checked, Form.CB_OnTop.Checked, Form.CB_NoVoteScore.Checked, Form.CB_AddOns.Checked})
        Form.delay_num.SelectedIndex = 0
        Form.Button_Recover.PerformClick()
        ' Recovering at stage 1 announces the round again ("Starting Round No.4"), unlike the
        ' stage 2 recovery above, which only says it is attempting.
        Said("Host: Starting Round No.4", "Host: Recovery Complete")
        Assert.Equal({4, 1}, {Form1.RoundNumber, Form1.GameStage})
        Assert.Equal({"Eve", "Fay"}, Form1.AlreadyWon.Where(Function(n) n IsNot Nothing))
        ' The pattern lines "Round 2 - Ann" and "Round 3 - Ann:::" are joined with vbLf, and the
        ' ":::" end mark is dropped.
        Assert.Equal({"ant bee cat", "Ann", "Ant Bee Cat!", "Bob", "Round 2 - Ann" & vbLf & "Round 3 - Ann"}, {Form1.Answers(0), Form1.Avie(0), Form.ListBoxAnswers.Items(0), Form1.VotePatternAvie(0), Form1.VotePatternVotes(0)})
        Assert.True(Form.Button_GetAnswers.Enabled)
        Whisper("Bob: Arm Box Cow")
        ' A recovered stage 1 game keeps taking answers, and new ones join the restored list.
        Form.Button_GetAnswers.PerformClick()
        Assert.Contains("Arm Box Cow", Form.ListBoxAnswers.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub ExitAsksAboutUnsavedPointsAndClosingWritesTheBackup()
        ' Adding points leaves them unsaved, which is what makes exit ask first.
        Add("Ann", 0)
        Reply = "No"
        Form.Button_exit.PerformClick()
        Assert.Equal({"!! You Have Not Saved Points !!" & vbLf & "Are you sure you want to Exit ?"}, Boxes)
        Assert.True(Form.Visible)
        ' Answering No keeps the form open, and no backup file is written.
        Assert.False(File.Exists("AcroBackUp.hbf"))
        Reply = "Yes"
        Form.Button_exit.PerformClick()
        Assert.False(Form.Visible)
        ' Round and stage are both 0, and no "DP Winner" lines appear because nobody was drawn, so
        ' " ++ Array 1 ++ " follows the count line directly.
        Assert.StartsWith(Form.CB_Question.Text & vbLf & "0" & vbLf & "0" & vbLf & "List # Winners = 3" & vbLf & " ++ Array 1 ++ " & vbLf, File.ReadAllText("AcroBackUp.hbf"))
    End Sub
End Class
