''' <summary>
''' Checks a full acro round: starting it, collecting answers, the countdown, listing, voting and
''' scoring. Each answer mode has its own rules for repeats and changes. Answers are numbered in the
''' sorted list order, and votes refer to those numbers. Scoring turns votes into round points, adds
''' them to the day and draws the next question.
''' </summary>
Public Class RoundTests
    Inherits AcroTest

    ''' <summary>
    ''' Answers in the list box order they are numbered in for voting.
    ''' </summary>
    Private Function Listed() As String()
        Return Form.ListBoxAnswers.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub NextRoundClearsTheLastRoundAndSaysTheLetters()
        Form.Button_start.PerformClick()
        Form.CB_Question.Text = ""
        ' An empty question stops Next Round before the round number moves on from 0.
        Form.Button_NextRound.PerformClick()
        Assert.Equal({"Error No Letters Set"}, Boxes)
        Assert.Equal(0, Form1.RoundNumber)
        ToVote("AB", "Ann: Ant Bee", "Bob: Arm Box")
        Whisper("Ann: 2")
        ToScore()
        Assert.Contains("Ann = ", Form.rtb_pointsround.Text)
        StartRound("CD")
        ' Round 2 clears the answers, the Answers array and the round points table, and announces
        ' the letters and the answer mode.
        Said("Host: Starting Round 2 of 15", "Host: --- Letters for Round 2 ---", "Host: CD", "Host: Multiple Answers are enabled")
        Assert.Empty(Listed())
        Assert.All(Form1.Answers, Sub(answer) Assert.Null(answer))
        Assert.Equal("", Form.rtb_pointsround.Text)
        Assert.Equal(1, Form1.GameStage)
        ' Waits until the round timer is running before Say Question repeats the letters.
        Pump(Function() Form.LableRoundTime.Text <> "0")
        Form.Button_SayQuestion.PerformClick()
        Assert.Equal(2, Count("Host: CD"))
    End Sub

    <Fact>
    Public Sub GetAnswersRepliesToEachWhisperOfThisRoundOnce()
        ' Eve's whisper comes before the round starts, so GetAnswers never reads it.
        Whisper("Eve: Arm Box")
        Form.RB_Last.Checked = True
        StartRound("AB")
        ' In Last mode, Ann's "APPLE BEAR" matches her first answer apart from case and is a
        ' correction. Bob's "ALL BETS!" matches Dee's apart from case and punctuation and is
        ' refused. Ann's "Ant Bee" replaces her answer.
        Whisper("Ann: Apple Bear", "Dee: all bets", "Bob: ALL BETS!", "Cy: Cat Dog", "Ann: APPLE BEAR", "Ann: Ant Bee")
        Form.Button_GetAnswers.PerformClick()
        Form.Button_GetAnswers.PerformClick()
        Said("ESP to Ann: Your Acro of ''Apple Bear'' Has Been Accepted",
             "ESP to Dee: Your Acro of ''all bets'' Has Been Accepted",
             "ESP to Bob: Im sorry ''ALL BETS!'' Has already been sent in",
             "ESP to Cy: Im sorry ''Cat Dog'' is an Invalid Answer, Please try again",
             "ESP to Ann: Your Acro of ''APPLE BEAR'' Has Been Corrected",
             "ESP to Ann: Your Change of Acro ''Ant Bee'' Has Been Accepted")
        ' The second GetAnswers finds no new whispers, so the six replies are not sent again.
        Assert.Equal(6, Room().Split(ChrW(10)).Count(Function(l) l.StartsWith("ESP to ")))
        Assert.Equal({"all bets", "Ant Bee"}, Listed())
        Assert.Equal("Acro's Sent in - 2", Form.LabelAcrosIn.Text)
    End Sub

    <Fact>
    Public Sub GetAnswersReadsALastWhisperWithNoLineFeedAfterIt()
        StartRound("AB")
        ' The whisper has no trailing line feed, yet it is still read.
        File.AppendAllText("vzchat.txt", "ESP from Ann: Ant Bee")
        Form.Button_GetAnswers.PerformClick()
        Assert.Equal({"Ant Bee"}, Listed())
    End Sub

    <Fact>
    Public Sub DeleteAnswerTellsItsAuthor()
        StartRound("AB")
        Whisper("Ann: Apple Bear", "Bob: Arm Box")
        Form.Button_GetAnswers.PerformClick()
        ' Nothing is selected yet, so this first Delete only shows the error box.
        Form.MenuItem2.PerformClick()
        Reply = "Yes"
        Form.ListBoxAnswers.SelectedItem = "Apple Bear"
        Form.MenuItem2.PerformClick()
        Assert.Equal({"Error, No Answer Selected to delete", "Are you sure you want to remove Ann's Answer of " & vbCrLf & "'Apple Bear' ?"}, Boxes)
        Said("ESP to Ann: Your Answer of 'Apple Bear' Has been Removed")
        ' Later reads do not bring Ann's removed answer back, and Avie no longer has her name.
        Form.Button_GetAnswers.PerformClick()
        Assert.Equal({"Arm Box"}, Listed())
        Assert.DoesNotContain("Ann", Form1.Avie)
    End Sub

    <Fact>
    Public Sub CountDownPausesAndMovesTheRoundOnAtTimesUp()
        StartRound("AB")
        Whisper("Ann: Ant Bee", "Bob: Arm Box")
        Form.NumericUpDown3.Value = 2
        Form.Button_CountDown.PerformClick()
        ' Pausing right away leaves timeleft at 2 for as long as the pause lasts, as the check
        ' after 1.5 seconds shows.
        Form.Button_pausecountdown.PerformClick()
        Said("Host: You have 2 Seconds left to ESP your Answers", "Host: CountDown Paused")
        Assert.True(Form.Button_GetAnswers.Enabled)
        Dim later As Date = Now.AddSeconds(1.5)
        Pump(Function() Now > later)
        Assert.Equal(2, Form1.timeleft)
        Form.Button_pausecountdown.PerformClick()
        ' Resuming ends answer taking; at times up the round lists the answers and moves to stage
        ' 2 voting.
        Assert.False(Form.Button_GetAnswers.Enabled)
        Pump(Function() Form1.GameStage = 2 AndAlso Form.Enabled)
        Said("Host: CountDown Resumed", "Host: 1 Second", "Host: Times Up!!", "Host: There were 2 answers sent in",
             "Host: 1.) - Ant Bee", "Host: 2.) - Arm Box", "Host: Please Send In Your Vote Now")
        Assert.True(Form.Button_GetVotes.Enabled)
        Assert.Equal("Votes in - 0 / 2", Form.LabelAcrosIn.Text)
        Whisper("Ann: 2", "Bob: 1")
        ToScore()
        ' The vote countdown also uses the 2 seconds in NumericUpDown3.
        Said("Host: You have 2 Seconds left to ESP your Vote", "Host: Ant Bee, by 'Ann' Got 1 Vote", "Host: Arm Box, by 'Bob' Got 1 Vote")
        Assert.True(Form.Button_NextRound.Enabled)
    End Sub

    <Fact>
    Public Sub ListAnswersNumbersThemAndCallsForVotes()
        ToVote("AB", "Ann: Ant Bee", "Bob: Arm Box")
        Form.Button_ListAnswers.PerformClick()
        ' List Answers repeats the times-up listing, hence two of each line.
        Assert.Equal(2, Count("Host: There were 2 answers sent in"))
        Assert.Equal(2, Count("Host: 1.) - Ant Bee"))
        Assert.Equal(2, Count("Host: 2.) - Arm Box"))
        Assert.Equal(2, Count("Host: Please Send In Your Vote Now"))
    End Sub

    <Fact>
    Public Sub GetVotesKeepsEachPlayersLastVoteForAnotherAnswer()
        ToVote("AB", "Ann: Ant Bee", "Bob: Arm Box", "Cy: Ape Bud", "Cy: 1")
        Whisper("Ann: 3", "Ann: I pick 2", "Bob: 3", "Cy: 4", "Eve: 1")
        Form.Button_GetVotes.PerformClick()
        Form.Button_GetVotes.PerformClick()
        Assert.Equal("Ann - 2", Form.RichTextBox3.Text.Trim())
        Assert.Equal(1, Count("ESP to Bob: Error You can not vote for yourself"))
        Assert.Equal("Votes in - 1 / 3", Form.LabelAcrosIn.Text)
        ' No text grabbed: trying again grabs the votes, the last with no line feed after it.
        File.WriteAllText("vzchat.txt", "")
        Reply = "Yes"
        ' Answering runs when the retry prompt is answered, so Bob's vote, with no line feed after
        ' it, is in the chat when reading starts again.
        Answering = Sub() File.AppendAllText("vzchat.txt", "ESP from Bob: 1")
        Form.Button_GetVotes.PerformClick()
        Assert.Equal({"DapiTimeOut - No Text Grabbed, Do you want to Try Again ?"}, Boxes)
        Assert.Equal("Votes in - 2 / 3", Form.LabelAcrosIn.Text)
    End Sub

    <Fact>
    Public Sub NotVotedSaysAndWhispersWhoHasNotVoted()
        ToVote("AB", "Ann: Ant Bee", "Bob: Arm Box")
        Whisper("Ann: 2")
        Form.Button_NotVoted.PerformClick()
        ' Only Bob is listed and whispered, because Ann has voted.
        Form.MenuItem3.PerformClick()
        Said("Host: The Following Need to Vote", "Host: Bob", "Host: ++ End Of List ++",
             "ESP to Bob: Please send in your vote, You can not score unless you vote")
        Assert.Equal(0, Count("Host: Ann"))
        Assert.Equal(0, Count("ESP to Ann: Please send in your vote, You can not score unless you vote"))
        Whisper("Bob: 1")
        Form.Button_NotVoted.PerformClick()
        Form.MenuItem3.PerformClick()
        Said("Host: Everyone has Voted")
        Assert.Equal({"Everyone has Voted"}, Boxes)
    End Sub

    <Fact>
    Public Sub ScoringGivesVotesBonusesAndAddsTheRoundToTheDay()
        Form.Button_pointsday.PerformClick()
        Form.tb_pointsmanual.Text = "Bob"
        Form.NUD_manualadd.Value = 5
        Form.Button_addpoints.PerformClick()
        ToVote("AB", "Ann: Ant Bee", "Bob: Apple Bear", "Cy: Arm Box", "Dee: Ash Bud")
        ' Sorted numbers are Ant Bee 1, Apple Bear 2, Arm Box 3 and Ash Bud 4. Bob gets 2 votes
        ' for 2 points. Ann and Cy gain 1 each for picking the winner. Dee's one vote scores 0
        ' because Dee never voted. The day becomes Bob 5 + 2 = 7.
        Whisper("Ann: 2", "Cy: 2", "Bob: 4")
        ToScore()
        Said("Host: Apple Bear, by 'Bob' Got 2 Votes",
             "Host: Ash Bud, by 'Dee' Got 1 Votes, But they did not vote so gets '0' points",
             "Host:  -- The following Voted for Winning Phrase and gain an Extra Point -- ",
             "Host: Ann", "Host: Cy", "Host:  ++ End Of List ++ ")
        ' Sorting by the last digit, then by name, only makes the line order fixed for the
        ' comparison.
        Assert.Equal({"Bob = 2", "Ann = 1", "Cy = 1"}, Form.rtb_pointsround.Lines.Where(Function(l) l <> "").OrderByDescending(Function(l) l.Last()).ThenBy(Function(l) l))
        Assert.Equal({"Bob = 7", "Ann = 1", "Cy = 1"}, Form.rtb_pointsday.Lines.Where(Function(l) l <> "").OrderByDescending(Function(l) l.Last()).ThenBy(Function(l) l))
        ' Scoring also draws the next question, four letters long.
        Assert.Equal(4, Form.CB_Question.TextLength)
        Assert.NotEqual("AB", Form.CB_Question.Text)
        Assert.True(Form.Button_NextRound.Enabled)
    End Sub
    <Fact>
    Public Sub ScoringCountsAVoteInEverySlot()
        ToVote("AB", "Ann: Ant Bee", "Bob: Arm Box")
        ' Every vote slot gets a distinct voter. Even slots vote 1 and odd slots vote 2, and the
        ' counts 251 and 250 show the arrays have 501 slots, numbered 0 to 500.
        For voter As Integer = 0 To Form1.AvieVote.Length - 1
            Form1.AvieNameVote(voter) = "P" & voter
            Form1.AvieVote(voter) = 1 + voter Mod 2
        Next
        Form.CB_Votes.Checked = False
        ToScore()
        Said("Host: Ant Bee, by 'Ann' Got 251 Votes, But they did not vote so gets '0' points",
             "Host: Arm Box, by 'Bob' Got 250 Votes, But they did not vote so gets '0' points")
    End Sub

    <Theory>
    <InlineData("RB_1st", "Only your 1st answer counts", "Ant Bee", "Your Acro of ''Ant Bee'' Has Been Accepted")>
    <InlineData("RB_Last", "Only your Last answer counts", "Arm Box", "Your Acro of ''Ant Bee'' Has Been Accepted|Your Acro of ''Ant Bee!'' Has Been Corrected|Your Change of Acro ''Arm Box'' Has Been Accepted")>
    <InlineData("RB_Multi", "Multiple Answers are enabled", "Ant Bee!|Arm Box", "Your Acro of ''Ant Bee'' Has Been Accepted|Your Acro of ''Ant Bee!'' Has Been Corrected|Your Acro of ''Arm Box'' Has Been Accepted")>
    Public Sub EachAnswerModeTakesARepeatedAndAChangedAnswerItsOwnWay(mode As String, announcement As String, kept As String, replies As String)
        ' The mode is picked by control name before the round starts, and the round announcement
        ' names it.
        CType(Form.GroupBox_Settings.Controls(mode), RadioButton).Checked = True
        StartRound("AB")
        Whisper("Ann: Ant Bee", "Ann: Ant Bee!", "Ann: Arm Box")
        Form.Button_GetAnswers.PerformClick()
        Form.Button_GetAnswers.PerformClick()
        Said("Host: " & announcement)
        ' First mode keeps only "Ant Bee". Last mode ends with "Arm Box". Multiple mode keeps the
        ' corrected "Ant Bee!" and adds "Arm Box".
        Assert.Equal(kept.Split("|"c), Listed())
        Assert.Equal(replies.Split("|"c).Select(Function(r) "ESP to Ann: " & r), Room().Split(ChrW(10)).Where(Function(l) l.StartsWith("ESP to ")))
    End Sub
End Class
