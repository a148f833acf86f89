' Runs the timed phases of a round and announces results through DapiSpeak. The countdown button
' starts Timer1. When time runs out, its tick handler moves stage 1 (answers) to stage 2 (votes),
' or ends stage 2 by collecting votes and calling ListScores. ListScores tallies the votes per
' answer, reads them out from most to fewest, adds points to the parallel arrays myarround (names)
' and myarround2 (totals), and prepares the next round. Every spoken line is followed by a
' busy-wait of interval milliseconds on the UI thread, so the handlers disable the form while they
' talk.
Partial Public Class Form1

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each Start/Now pair times one busy-wait: Start is taken before a DapiSpeak call, and Now is
    ''' re-read until the gap reaches interval milliseconds.
    ''' </summary>
    Private notVotedStart As Date
    Private scoreStart As Date
    Private timesUpStart As Date
    Private notVotedNow As Date
    Private scoreNow As Date
    Private timesUpNow As Date
    Private tieNow As Date

    ''' <summary>
    ''' Reads back every player in Avie who has no entry in AvieNameVote, skipping the "Hosts
    ''' Answer" placeholder, and then enables the countdown.
    ''' </summary>
    Private Sub Button_NotVoted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NotVoted.Click
        Enabled = False
        Dim i As Integer = 0
        Dim foundvoted As Integer
        GetVotes()
        notVotedStart = Now
        Dim t0 As TimeSpan
        DapiSpeak("The Following Need to Vote", 10000)
        notVotedNow = Now
        t0 = notVotedNow.Subtract(notVotedStart)
        ' The spin blocks the UI thread, which is why the form is disabled above and re-enabled
        ' only at the end.
        While t0.TotalMilliseconds < interval
            notVotedNow = Now
            t0 = notVotedNow.Subtract(notVotedStart)
        End While

        While i < Avie.Length
            If Avie.GetValue(i) <> Nothing Then
                ' The last test finds no later copy only at a name's final position, so repeated
                ' names are spoken once. For example, with Avie = {"A","B","A"}, i=0 is skipped
                ' because "A" occurs again at 2, and i=2 speaks it.
                If (Array.IndexOf(AvieNameVote, Avie.GetValue(i)) = -1) And (Not (Avie.GetValue(i) = "Hosts Answer")) And (Array.IndexOf(Avie, Avie.GetValue(i), (i + 1)) = -1) Then
                    notVotedStart = Now
                    DapiSpeak(Avie.GetValue(i), 10000)
                    notVotedNow = Now
                    t0 = notVotedNow.Subtract(notVotedStart)
                    While t0.TotalMilliseconds < interval
                        notVotedNow = Now
                        t0 = notVotedNow.Subtract(notVotedStart)
                    End While
                    foundvoted = 1

                End If
            End If
            i = i + 1
        End While
        ' foundvoted stays at its default 0 unless at least one name was spoken, which picks the
        ' closing phrase.
        If foundvoted = 1 Then
            DapiSpeak("++ End Of List ++", 10000)
        Else
            DapiSpeak("Everyone has Voted", 10000)
        End If
        Button_CountDown.Enabled = True
        Enabled = True
    End Sub


    ''' <summary>
    ''' Scores the round from the parallel arrays AvieVote (answer number chosen) and AvieNameVote
    ''' (voter), then switches to stage 3 and readies the controls for the next round.
    ''' </summary>
    Private Function ListScores()

        Dim i As Integer
        Dim TimesVoted As Integer
        Dim NextVote As Integer
        Dim myansplainstring As String
        Dim myansword As Integer
        Dim myansnamevote As String
        Dim t1 As TimeSpan
        ' Sorting with AvieVote as keys moves each voter name along with its vote. Reversing gives
        ' descending vote numbers, so equal votes sit together and unvoted zeros fall to the end.
        Array.Sort(AvieVote, AvieNameVote)
        Array.Reverse(AvieVote)
        Array.Reverse(AvieNameVote)
        ' Both arrays must start as zeros because each new tally goes into the first slot where
        ' Vote is 0.
        Array.Clear(Vote, 0, Vote.Length)
        Array.Clear(VoteTimes, 0, VoteTimes.Length)

        i = 0
        TimesVoted = 1
        NextVote = 0
        SaveVotePattern()
        ' Counts runs of equal votes. For example, with sorted {3,3,1,0}: at i=0 the next value
        ' matches, so TimesVoted becomes 2. At i=1, 3≠1 stores (3,2) and resets to 1. At i=2, 1≠0
        ' stores (1,1). The final 0 is not stored.
        While i < AvieVote.Length - 1

            If Not AvieVote.GetValue(i) = 0 Then
                If AvieVote.GetValue(i) = AvieVote.GetValue(i + 1) Then
                    TimesVoted = TimesVoted + 1
                Else
                    NextVote = Array.IndexOf(Vote, 0)
                    Vote.SetValue(AvieVote.GetValue(i), NextVote)
                    VoteTimes.SetValue(TimesVoted, NextVote)
                    TimesVoted = 1
                End If
            End If
            i = i + 1
            ' The last element is never compared with a successor, so its run is stored here. For
            ' example, {2,2} stores (2,2).
            If i = AvieVote.Length - 1 Then
                If Not AvieVote.GetValue(i) = 0 Then
                    NextVote = Array.IndexOf(Vote, 0)
                    Vote.SetValue(AvieVote.GetValue(i), NextVote)
                    VoteTimes.SetValue(TimesVoted, NextVote)
                End If
            End If
        End While

        ' Reordering by count puts the most-voted answer first. Array.Sort does not guarantee the
        ' order of answers with equal counts.
        Array.Sort(VoteTimes, Vote)
        Array.Reverse(VoteTimes)
        Array.Reverse(Vote)
        i = 0
        While i < Vote.Length
            If Not Vote.GetValue(i) = 0 Then
                ' Vote values are 1-based positions in ListBoxAnswers. The punctuation-stripped
                ' text is found in Answers, and that index gives the author's name in Avie.
                myansplainstring = Removepunctuation(ListBoxAnswers.Items(Vote.GetValue(i) - 1))
                TimesVoted = VoteTimes.GetValue(i)
                myansword = Array.IndexOf(Answers, myansplainstring)
                myansnamevote = Avie.GetValue(myansword)
                ' TextBox1 holds the count as text, both for the spoken sentence and for the
                ' singular "1 Vote" test.
                TextBox1.Text = TimesVoted
                scoreStart = Now
                ' The author scores if they voted or if CB_NoVoteScore is unchecked. A name not
                ' yet in myarround takes the first Nothing slot, with its total at the same index
                ' in myarround2.
                If (Array.IndexOf(AvieNameVote, myansnamevote) > -1) Or (CB_NoVoteScore.Checked = False) Then
                    myansword = Array.IndexOf(myarround, myansnamevote)
                    If myansword = -1 Then
                        myansword = Array.IndexOf(myarround, Nothing)
                        myarround.SetValue(myansnamevote, myansword)
                        myarround2.SetValue(TimesVoted, myansword)
                    Else
                        myarround2.SetValue(myarround2.GetValue(myansword) + TimesVoted, myansword)
                    End If
                    If TextBox1.Text = "1" Then

                        DapiSpeak(ListBoxAnswers.Items(Vote.GetValue(i) - 1) + ", by '" + myansnamevote + "' Got 1 Vote", 10000)
                    Else

                        DapiSpeak(ListBoxAnswers.Items(Vote.GetValue(i) - 1) + ", by '" + myansnamevote + "' Got " + TextBox1.Text + " Votes", 10000)
                    End If
                Else
                    If TextBox1.Text = "1" Then
                        DapiSpeak(ListBoxAnswers.Items(Vote.GetValue(i) - 1) + ", by '" + myansnamevote + "' Got 1 Votes, But they did not vote so gets '0' points", 10000)
                    Else
                        DapiSpeak(ListBoxAnswers.Items(Vote.GetValue(i) - 1) + ", by '" + myansnamevote + "' Got " + TextBox1.Text + " Votes, But they did not vote so gets '0' points", 10000)
                    End If
                End If
                scoreNow = Now
                t1 = scoreNow.Subtract(scoreStart)
                While t1.TotalMilliseconds < interval
                    scoreNow = Now
                    t1 = scoreNow.Subtract(scoreStart)
                End While
                TimesVoted = 1
            End If
            i = i + 1
        End While
        ' VoteTimes(0) is the top count after the reverse. The loop visits every answer tied with
        ' it, so with counts {3,3,1} both 3-vote answers count as winning. Each voter whose
        ' AvieVote matches gains one point and is named.
        If (CB_Votes.Checked = True) And (VoteTimes.GetValue(0) <> 0) Then
            scoreStart = Now
            DapiSpeak(" -- The following Voted for Winning Phrase and gain an Extra Point -- ", 10000)
            scoreNow = Now
            t1 = scoreNow.Subtract(scoreStart)
            While t1.TotalMilliseconds < interval
                scoreNow = Now
                t1 = scoreNow.Subtract(scoreStart)
            End While
            i = 0
            While (VoteTimes.GetValue(i) = VoteTimes.GetValue(0)) And (Not VoteTimes.GetValue(0) = 0)
                Dim myavievote As Integer = 0
                For myavievote = 0 To AvieVote.Length - 1
                    If AvieVote.GetValue(myavievote) = Vote.GetValue(i) Then
                        myansnamevote = AvieNameVote.GetValue(myavievote)
                        myansword = Array.IndexOf(myarround, myansnamevote)
                        If myansword = -1 Then
                            myansword = Array.IndexOf(myarround, Nothing)
                            myarround.SetValue(myansnamevote, myansword)
                            myarround2.SetValue(1, myansword)
                        Else
                            myarround2.SetValue(myarround2.GetValue(myansword) + 1, myansword)
                        End If
                        scoreStart = Now
                        DapiSpeak(myansnamevote, 10000)
                        scoreNow = Now
                        t1 = scoreNow.Subtract(scoreStart)
                        While t1.TotalMilliseconds < interval
                            scoreNow = Now
                            t1 = scoreNow.Subtract(scoreStart)
                        End While
                    End If

                Next
                i = i + 1
            End While
        End If
        scoreStart = Now
        DapiSpeak(" ++ End Of List ++ ", 10000)
        scoreNow = Now
        t1 = scoreNow.Subtract(scoreStart)
        While t1.TotalMilliseconds < interval
            scoreNow = Now
            t1 = scoreNow.Subtract(scoreStart)
        End While
        ' After the closing line, the round is recorded, stage 3 begins, the vote buttons are
        ' disabled, question and letter controls are enabled, new letters are generated and a
        ' backup is saved.
        roundtoday2()
        GameStage = 3
        Button_ListAnswers.Enabled = False
        Button_GetVotes.Enabled = False
        Button_NotVoted.Enabled = False
        CB_Question.Enabled = True
        Button_NextRound.Enabled = True
        CB_Question.Enabled = True
        Button_Generate.Enabled = True
        NUDNoOfLetters.Enabled = True
        GenerateLetters()
        SaveBackUp()
    End Function


    ''' <summary>
    ''' Locks the stage buttons, loads the seconds from NumericUpDown3 into timeleft and starts
    ''' Timer1. The opening announcement says answers at stage 1 and vote otherwise, and is skipped
    ''' when only one second is set.
    ''' </summary>
    Private Sub Button_CountDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CountDown.Click
        Button_CountDown.Enabled = False
        Button_SayQuestion.Enabled = False
        Button_GetAnswers.Enabled = False
        Button_ListAnswers.Enabled = False
        Button_GetVotes.Enabled = False
        Button_NotVoted.Enabled = False
        Button_pausecountdown.Enabled = True
        timeleft = NumericUpDown3.Value
        Dim tlString As String = timeleft
        If timeleft > 1 Then
            If GameStage = 1 Then
                DapiSpeak("You have " + tlString + " Seconds left to ESP your Answers", 10000)
            Else
                DapiSpeak("You have " + tlString + " Seconds left to ESP your Vote", 10000)

            End If
        End If

        Timer1.Enabled = True


    End Sub

    ''' <summary>
    ''' Each tick takes one second off timeleft but speaks only at 15, 10 and 5 down to 0. For
    ''' example, 12 becomes 11 silently and the timer keeps running.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        timeleft = timeleft - 1

        If (timeleft < 6) Or (timeleft = 10) Or (timeleft = 15) Then
            ' The timer stays stopped while speaking and is restarted afterwards, so ticks do not
            ' queue up behind a spoken line.
            Timer1.Enabled = False
            ' If DapiIsVZThere reports false, the timer is left stopped and the pause button is
            ' relabelled so the countdown can be resumed.
            If DapiIsVZThere() = False Then
                MsgBox("VZones is not running" & vbLf & "Countdown Paused")
                Button_pausecountdown.Text = "Resume CountDown"
            Else
                ' Exactly 1 speaks "1 Second". Any value below 1 ends the stage.
                If timeleft < 2 Then
                    If timeleft = 1 Then
                        DapiSpeak("1 Second", 10000)
                        Timer1.Enabled = True
                    Else
                        ' The form stays disabled through the stage change because both branches
                        ' speak and busy-wait.
                        Button_pausecountdown.Enabled = False
                        Enabled = False
                        timesUpStart = Now
                        Dim t As TimeSpan
                        DapiSpeak("Times Up!!", 10000)
                        timesUpNow = Now
                        t = timesUpNow.Subtract(timesUpStart)
                        While t.TotalMilliseconds < interval
                            timesUpNow = Now
                            t = timesUpNow.Subtract(timesUpStart)
                        End While
                        'change of stage
                        If GameStage = 1 Then
                            ' Stage 1 ends by collecting answers, listing phrases with the round
                            ' clock reset and restarted, and counting votes.
                            GameStage = 2
                            Button_ListAnswers.Enabled = True
                            GetAnswers()
                            LableRoundTime.Text = 0
                            Timer2.Enabled = False
                            ListPhrases()
                            RichTextBox3.Clear()
                            Timer2.Enabled = True
                            CountVotes()
                        Else
                            ' Stage 2 ends by stopping the round clock, collecting votes and
                            ' scoring. ListScores itself sets stage 3.
                            LableRoundTime.Text = 0
                            Timer2.Enabled = False
                            GetVotes()
                            ListScores()

                        End If
                        Enabled = True
                    End If
                Else
                    ' Reached for 2 to 5, 10 and 15 seconds left.
                    TextBox1.Text = timeleft
                    DapiSpeak(TextBox1.Text + " Seconds", 10000)
                    Timer1.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The form is disabled so nothing can be clicked while GetVotes runs.
    ''' </summary>
    Private Sub Button_GetVotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetVotes.Click
        Enabled = False
        GetVotes()
        Enabled = True
    End Sub


    Private Sub Button_ExitSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ExitSettings.Click
        ' Hides the settings panel and refreshes the menu caption with the chosen player count.
        GroupBox_Settings.SendToBack()
        GroupBox_Settings.Enabled = False
        MI_ListTopPlayers.Text = "List Top " + NUD_ListTopPlayers.Value.ToString + " Players"
    End Sub

    Private Sub MenuItemSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSettings.Click
        ' The macro group is disabled while settings are shown in front.
        GroupBox_Settings.Enabled = True
        GroupBox_Macro.Enabled = False
        GroupBox_Settings.BringToFront()
    End Sub

End Class
