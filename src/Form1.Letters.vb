' Builds a random letter question from per-letter counts and checks typed answers against it word
' by word. It also removes answers, reminds people who have not voted, counts votes, and keeps a
' running vote history for each voter that can be read aloud. It shows the vote-pattern and
' tie-breaker panels and starts a tie-breaker. Several parallel arrays share one index space:
' Avie/Answers, AvieNameVote/AvieVote and VotePatternAvie/VotePatternVotes. Entries are set to
' Nothing rather than removed so the other array in each pair stays aligned. Messages are spaced
' by busy-wait loops that spin until interval milliseconds have passed.
Option Strict Off

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Start and current timestamps for the wait after each vote reminder, compared until their
    ''' difference reaches interval milliseconds.
    ''' </summary>
    Private voteReminderStart As Date
    Private voteReminderNow As Date
    ''' <summary>
    ''' Start timestamp for the two waits in Button_StartTie_Click, measured against tieNow.
    ''' </summary>
    Private tieStart As Date

    ''' <summary>
    ''' Fills a pool with one entry per count set on the letter spinners, then draws NUDNoOfLetters
    ''' entries without replacement into CB_Question.
    ''' </summary>
    Private Function GenerateLetters()
        'Generates an array of the letters, Adds the array numbers when the Button is clicked, can use up to 1000 but Substantial slowing takes effect after about 100 quite fast up to about 20
        Dim q As Integer = NUD_A.Value + NUD_B.Value + NUD_C.Value + NUD_D.Value + NUD_E.Value + NUD_F.Value + NUD_G.Value + NUD_H.Value + NUD_I.Value + NUD_J.Value + NUD_K.Value + NUD_L.Value + NUD_M.Value + NUD_N.Value + NUD_O.Value + NUD_P.Value + NUD_Q.Value + NUD_R.Value + NUD_S.Value + NUD_T.Value + NUD_U.Value + NUD_V.Value + NUD_W.Value + NUD_X.Value + NUD_Y.Value + NUD_Z.Value + NUD_Wild.Value
        ' The pool must hold at least as many entries as letters to draw, or the draw loop below
        ' would run out of filled slots.
        If q < NUDNoOfLetters.Value Then MsgBox("Error, Too Many letters compaired to 'Letter Odds'") : Exit Function
        ' Sized to the total count and filled in runs, A through Z, then "*" for wildcards, so
        ' counts A=2, B=1 give A, A, B.
        Dim LetterArray(q - 1) As String
        Dim Letter, a As Integer
        ' Untyped and starts as Nothing, so the first += 1 gives 1 and index 0 is reached only
        ' after wrapping; it is not reset between draws, so each draw continues from the last
        ' landing spot.
        Dim Letter1
        Letter = 0
        a = 0
        Do While a < NUD_A.Value : LetterArray.SetValue("A", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_B.Value : LetterArray.SetValue("B", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_C.Value : LetterArray.SetValue("C", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_D.Value : LetterArray.SetValue("D", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_E.Value : LetterArray.SetValue("E", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_F.Value : LetterArray.SetValue("F", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_G.Value : LetterArray.SetValue("G", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_H.Value : LetterArray.SetValue("H", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_I.Value : LetterArray.SetValue("I", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_J.Value : LetterArray.SetValue("J", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_K.Value : LetterArray.SetValue("K", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_L.Value : LetterArray.SetValue("L", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_M.Value : LetterArray.SetValue("M", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_N.Value : LetterArray.SetValue("N", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_O.Value : LetterArray.SetValue("O", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_P.Value : LetterArray.SetValue("P", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_Q.Value : LetterArray.SetValue("Q", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_R.Value : LetterArray.SetValue("R", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_S.Value : LetterArray.SetValue("S", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_T.Value : LetterArray.SetValue("T", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_U.Value : LetterArray.SetValue("U", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_V.Value : LetterArray.SetValue("V", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_W.Value : LetterArray.SetValue("W", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_X.Value : LetterArray.SetValue("X", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_Y.Value : LetterArray.SetValue("Y", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_Z.Value : LetterArray.SetValue("Z", Letter) : a += 1 : Letter = Letter + 1 : Loop
        a = 0
        Do While a < NUD_Wild.Value : LetterArray.SetValue("*", Letter) : a += 1 : Letter = Letter + 1 : Loop

        ' Cleared so the question is built fresh from the appended letters.
        CB_Question.Clear()
        Dim rnd1 As New Random()
        a = 1
        Do While a <= NUDNoOfLetters.Value
            ' A step count from 1 to 999, since the upper bound of Random.Next is exclusive.
            Letter = rnd1.Next(1, 1000)
            ' Walks forward with wraparound, counting only slots still filled; with A, A, B and a
            ' step of 4 it visits 1, 2, 0, 1 and lands on index 1 ("A").
            Do While Letter > 0
                Letter1 += 1
                If Letter1 >= LetterArray.Length Then Letter1 = 0
                If LetterArray.GetValue(Letter1) <> Nothing Then Letter -= 1
            Loop
            CB_Question.Text = CB_Question.Text + LetterArray.GetValue(Letter1)
            ' Emptying the drawn slot means no pool entry can be picked twice, and the walk above
            ' skips it from now on.
            LetterArray.SetValue(Nothing, Letter1)
            a += 1
        Loop
    End Function

    ''' <summary>
    ''' Returns true only when the answer has exactly one word per question letter. Each word's
    ''' first character must match that letter case-insensitively, or the letter must be the "*"
    ''' wildcard.
    ''' </summary>
    Private Function CheckValid(ByVal answer As String) 'Used to check Answers Given
        Dim a, b As Integer
        Dim valid As String
        ' a is the 0-based question position; b is the 1-based start of the current word in
        ' answer, and 0 means no words remain.
        b = 1

        valid = False
        Do While a < CB_Question.TextLength And b > 0
            If b > 0 And b <= answer.Length Then 'Check that Letter are in the answer
                If LCase(Mid(answer, b, 1)) = LCase(Mid(CB_Question.Text, a + 1, 1)) Or LCase(Mid(CB_Question.Text, a + 1, 1)) = "*" Then
                    valid = True
                Else
                    valid = False
                    ' Pushing a past the end stops the loop on the first mismatch.
                    a = CB_Question.TextLength + 1
                End If
            Else
                ' A word start past the end of the answer, as after a trailing space, fails the
                ' check.
                valid = False : a = CB_Question.TextLength + 1
            End If
            ' Moves b past the next space; with question "ABC" and "a big cat", b goes 1, 3, 7 and
            ' then 0 while a reaches 2.
            b = InStr(b, answer, " ") 'Incread the answer word by one to compare the next letters in the question
            If b > 0 Then
                b += 1
                a += 1
            End If

        Loop
        ' With add-ons off, any of "_", "-", "*" or "~" in the answer rejects it regardless of the
        ' letter match.
        If CB_AddOns.Checked = False Then 'Check for NO punctuations
            If InStr(answer, "_") > 0 Then valid = False
            If InStr(answer, "-") > 0 Then valid = False
            If InStr(answer, "*") > 0 Then valid = False
            If InStr(answer, "~") > 0 Then valid = False
        End If
        ' b > 0 means there are more words than letters, and a + 1 below the length means fewer
        ' words; for "ABC", "a big" ends with a = 1 and is rejected.
        If b > 0 Or a + 1 < CB_Question.TextLength Then
            Return False
        Else
            Return valid
        End If
    End Function

    ''' <summary>
    ''' Puts the letter-odds panel in front and disables the macro panel while odds are edited.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'Set Letter Odds Options
        GB_LetterOdds.BringToFront()
        GB_LetterOdds.Enabled = True
        GroupBox_Macro.Enabled = False
    End Sub

    ''' <summary>
    ''' Disables the letter-odds panel and returns the regular panel to the front.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Set back to normal
        GB_LetterOdds.Enabled = False
        Group_regular.BringToFront()
    End Sub

    ''' <summary>
    ''' Removes the selected answer after confirmation and tells its author by ESP.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        'Remove answer
        If ListBoxAnswers.SelectedIndex = -1 Then MsgBox("Error, No Answer Selected to delete") : Exit Sub
        ' The punctuation-stripped listbox text is looked up in Answers, and that index also
        ' locates the author in Avie.
        Dim XAnswers As Integer = Array.IndexOf(Answers, Removepunctuation(CStr(ListBoxAnswers.SelectedItem)))
        If MsgBox("Are you sure you want to remove " + Avie.GetValue(XAnswers) + "'s Answer of " + vbCrLf + "'" + ListBoxAnswers.SelectedItem + "' ?", vbYesNo) = vbYes Then
            LB_Deleted.Items.Add(ListBoxAnswers.SelectedItem + " - " + Avie.GetValue(XAnswers))
            DapiESP(Avie.GetValue(XAnswers), "Your Answer of '" + ListBoxAnswers.SelectedItem + "' Has been Removed", 10000)
            ' Both slots are set to Nothing instead of being removed, so the other indices in
            ' these parallel arrays keep their pairing.
            Avie.SetValue(Nothing, XAnswers)
            Answers.SetValue(Nothing, XAnswers)
            ListBoxAnswers.Items.RemoveAt(ListBoxAnswers.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Messages each distinct person in Avie who is absent from AvieNameVote, skipping "Hosts
    ''' Answer", with the form disabled throughout.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        'Remind everyone who has not voted yet
        Enabled = False
        ' Called first so AvieNameVote is current before it is checked.
        GetVotes()
        Dim XTemp As Integer = 0, Found As Integer
        For XTemp = 0 To Avie.Length - 1
            If Avie.GetValue(XTemp) <> Nothing Then
                ' The IndexOf from XTemp + 1 acts only on a name's last occurrence, so someone
                ' with several answers gets one reminder.
                If Array.IndexOf(AvieNameVote, Avie.GetValue(XTemp)) = -1 And Avie.GetValue(XTemp) <> "Hosts Answer" And Array.IndexOf(Avie, Avie.GetValue(XTemp), XTemp + 1) = -1 Then
                    voteReminderStart = Now
                    If CB_NoVoteScore.Checked = False Then
                        DapiESP(Avie.GetValue(XTemp), "Please send in your vote", 10000)
                    Else
                        DapiESP(Avie.GetValue(XTemp), "Please send in your vote, You can not score unless you vote", 10000)
                    End If
                    voteReminderNow = Now
                    ' Spins until interval milliseconds have passed since the message was sent,
                    ' spacing consecutive messages.
                    Do Until voteReminderNow.Subtract(voteReminderStart).TotalMilliseconds >= interval
                        voteReminderNow = Now
                    Loop
                    Found = 1
                End If
            End If
        Next
        ' Found stays 0 when nobody needed a reminder.
        If Found <> 1 Then MsgBox("Everyone has Voted")
        Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps the form's TopMost in step with the checkbox.
    ''' </summary>
    Private Sub CB_OnTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_OnTop.CheckedChanged
        'Checks Change to 'Keep on Top' Check box
        If CB_OnTop.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' Appends one line per voter to that voter's history, naming who wrote the answer they voted
    ''' for in this round.
    ''' </summary>
    Private Function SaveVotePattern()
        Dim a, b, c As Integer
        Do While a < AvieNameVote.Length
            If AvieNameVote.GetValue(a) <> Nothing Then
                ' AvieVote holds a 1-based listbox position; its item text, stripped of
                ' punctuation, is found in Answers, and that index gives the author in Avie.
                c = Array.IndexOf(Answers, Removepunctuation(ListBoxAnswers.Items(AvieVote.GetValue(a) - 1)))
                b = Array.IndexOf(VotePatternAvie, AvieNameVote.GetValue(a))
                ' A first-time voter takes the first empty slot in VotePatternAvie, and the same
                ' index is used in VotePatternVotes.
                If b = -1 Then b = Array.IndexOf(VotePatternAvie, Nothing) : VotePatternAvie.SetValue(AvieNameVote.GetValue(a), b)
                ' For a round 3 vote for Bob's answer, this appends "Round 3 - Bob" and a line
                ' feed.
                VotePatternVotes.SetValue(VotePatternVotes.GetValue(b) + "Round " + RoundNumber.ToString + " - " + Avie.GetValue(c) + vbLf, b)
            End If
            a += 1
        Loop
    End Function

    ''' <summary>
    ''' Shows the vote-pattern panel, disables the menu item until Button1 closes the panel, and
    ''' lists every recorded voter.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        'Show Vote-Pattern Box
        GB_VotePattern.BringToFront()
        GB_VotePattern.Enabled = True
        MenuItem4.Enabled = False
        Dim a As Integer
        LB_VotePattern.Items.Clear()
        Do While a < VotePatternAvie.Length
            If VotePatternAvie.GetValue(a) <> Nothing Then
                LB_VotePattern.Items.Add(VotePatternAvie.GetValue(a))
            End If
            a += 1
        Loop
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Close Vote-Pattern Box
        GB_VotePattern.SendToBack()
        GB_VotePattern.Enabled = False
        MenuItem4.Enabled = True
    End Sub

    ''' <summary>
    ''' The selected name's index in VotePatternAvie picks the matching history in VotePatternVotes.
    ''' </summary>
    Private Sub LB_VotePattern_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LB_VotePattern.SelectedIndexChanged
        'Selects Person to show there vote-pattern
        Dim a As Integer
        a = Array.IndexOf(VotePatternAvie, LB_VotePattern.SelectedItem)
        RTB_VotePattern.Text = VotePatternVotes.GetValue(a)
    End Sub

    ''' <summary>
    ''' The history is placed in macro slot 0, replacing whatever was there, and spoken; texts of
    ''' three characters or fewer are refused.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Say Vote-Pattern
        GB_VotePattern.Enabled = False
        If RTB_VotePattern.TextLength > 3 Then
            MacroArray.SetValue(RTB_VotePattern.Text, 0)
            SayMacro(0)
        Else
            MsgBox("Error, Nothing to say")
        End If
        GB_VotePattern.Enabled = True
    End Sub

    ''' <summary>
    ''' Adds one to the number shown on each tick; the label must hold integer text for CInt.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        'Round Time
        'Counts the roudtime
        Dim a As Integer = CInt(LableRoundTime.Text)
        a += 1
        LableRoundTime.Text = a
    End Sub

    ''' <summary>
    ''' Shows how many distinct names in Avie have voted against the number of distinct names.
    ''' </summary>
    Private Function CountVotes()
        Dim a, b, c As Integer
        Do While a < Avie.Length
            If Avie.GetValue(a) <> Nothing Then
                ' As in the reminder loop, each name counts only at its last occurrence; Avie =
                ' Ann, Bob, Ann with only Bob voted gives "Votes in - 1 / 2".
                If Array.IndexOf(Avie, Avie.GetValue(a), a + 1) = -1 Then
                    b += 1
                    If Array.IndexOf(AvieNameVote, Avie.GetValue(a)) = -1 Then
                        c += 1
                    End If
                End If
            End If
            a += 1
        Loop
        a = b - c
        LabelAcrosIn.Text = "Votes in - " & a.ToString & " / " & b.ToString
    End Function

    ''' <summary>
    ''' Speaks the selected person's history with TextBox2 set to that name and CheckBox2 checked,
    ''' then puts both back as they were.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Show Vote pattern to highest scoring
        GB_VotePattern.Enabled = False
        If RTB_VotePattern.TextLength > 3 And LB_VotePattern.SelectedIndex > -1 Then
            Dim p As String
            p = TextBox2.Text
            TextBox2.Text = LB_VotePattern.SelectedItem
            MacroArray.SetValue(RTB_VotePattern.Text, 0)
            If CheckBox2.Checked = True Then
                SayMacro(0)
            Else
                CheckBox2.Checked = True
                SayMacro(0)
                CheckBox2.Checked = False
            End If
            TextBox2.Text = p
        Else
            MsgBox("Error, Nothing to say")
        End If
        GB_VotePattern.Enabled = True
    End Sub

    ''' <summary>
    ''' Draws a new question from the current letter counts.
    ''' </summary>
    Private Sub Button_Generate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Generate.Click
        'Generate Letters
        GenerateLetters()
    End Sub

    ''' <summary>
    ''' The form is disabled while the letters are spoken, so no other control reacts meanwhile.
    ''' </summary>
    Private Sub Button_SayQuestion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SayQuestion.Click
        'Say Letters in the Question Box
        Enabled = False
        SayLetters()
        Enabled = True
    End Sub

    ''' <summary>
    ''' The form is disabled while ListPhrases runs.
    ''' </summary>
    Private Sub Button_ListAnswers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListAnswers.Click
        'Retrive answers
        Enabled = False
        ListPhrases()
        Enabled = True
    End Sub

    Private Sub Button_TieBreaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_TieBreaker.Click
        'Find TieBreaker
        Button_TieBreaker.Enabled = False
        GB_TieBreaker.BringToFront()
        GB_TieBreaker.Enabled = True
        CheckedListBox1.Items.Clear()
        ' The disabled points button picks the table: round 0, day 1, month 2; if none is
        ' disabled, TBAN keeps its earlier value.
        If Button_pointsround.Enabled = False Then
            TBAN = 0
        ElseIf Button_pointsday.Enabled = False Then
            TBAN = 1
        ElseIf Button_pointsmonth.Enabled = False Then
            TBAN = 2
        End If
        Dim a As Integer
        ' TBArray and TBArray2 are parallel; each filled slot is listed as "TBArray2 - TBArray".
        Do While a < TBArray(TBAN).Length
            If TBArray(TBAN).GetValue(a) <> Nothing Then
                Dim p As String
                p = TBArray2(TBAN).GetValue(a)
                CheckedListBox1.Items.Add(p + " - " + TBArray(TBAN).GetValue(a))
            End If
            a += 1
        Loop
        Button_TieBreaker.Enabled = True
    End Sub

    ''' <summary>
    ''' Hides and disables the tie-breaker panel.
    ''' </summary>
    Private Sub Button_ExitTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ExitTie.Click
        GB_TieBreaker.SendToBack()
        GB_TieBreaker.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears the pick arrays, announces the tie-breaker, enables its controls and asks players for
    ''' a number from 1 to 100.
    ''' </summary>
    Private Sub Button_StartTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_StartTie.Click
        'Begins TieBreaker
        CheckedListBox1.ClearSelected()
        GB_TieBreaker.Enabled = False
        Button_StartTie.Enabled = False
        ' Round and tie pick data are wiped so numbers from an earlier round cannot count in this
        ' tie.
        Array.Clear(GetTextPick, 0, GetTextPick.Length) 'Re-Sets Tie and Round Arrays
        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(RoundNames, 0, RoundNames.Length)
        Array.Clear(RoundPick, 0, RoundPick.Length)
        RTB_TieBreaker.Clear()
        tieStart = Now
        DapiSpeak("Starting New TieBreaker", 5000)
        tieNow = Now
        ' Waits interval milliseconds after the announcement before the next message.
        Do Until tieNow.Subtract(tieStart).TotalMilliseconds >= interval
            tieNow = Now
        Loop
        Button_GetNumbers.Enabled = True
        GB_TieBreaker.Enabled = True
        Button_ListWhoCanAnswer.Enabled = True
        Button_NeedsToAnswer.Enabled = True
        ' The list of tied players is locked while numbers are collected.
        CheckedListBox1.Enabled = False
        WhoCan(1)
        tieStart = Now
        DapiSpeak("Please ESP " & hostname & " a Number from 1 to 100 now", 5000)
        tieNow = Now
        ' The same wait follows the request for numbers.
        Do Until tieNow.Subtract(tieStart).TotalMilliseconds >= interval
            tieNow = Now
        Loop
    End Sub
End Class
