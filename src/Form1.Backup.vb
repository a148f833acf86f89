' Saves the running game to a plain-text recovery file and rebuilds the game from it. SaveBackUp
' builds the whole file inside RichTextBox1 and writes it to AcroBackUp.hbf under recoverpath. The
' file holds the question, round and stage lines, previous winners, six marker-delimited sections
' taken from the game arrays and answer list, and then settings values. Button_Recover_Click loads
' the file back into the same RichTextBox1, finds the section markers, refills the arrays and
' enables the buttons that match the saved stage. Writer and reader share the line layout and
' marker text, so a change on one side must be made on the other.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' recoverStart and recoverNow time the busy-wait loops in Button_Recover_Click; each loop runs
    ''' until their difference reaches interval milliseconds.
    ''' </summary>
    Private recoverStart As Date
    Private numbersStart As Date
    Private recoverNow As Date
    Private Function SaveBackUp()

        ' The SavingBackup flag makes a call that arrives while a save is still in progress return
        ' without doing anything.
        If SavingBackup = False Then
            SavingBackup = True
            ' RichTextBox1 is the buffer for the whole file, so it is cleared first; otherwise
            ' text from an earlier save or recovery would be written out as well.
            RichTextBox1.Clear()
            ' The question, round and stage lines come first in this fixed order, each ended by
            ' vbLf, because the reader takes them by position; none of them may contain a line
            ' break.
            RichTextBox1.AppendText(CB_Question.Text & vbLf)
            RichTextBox1.AppendText(RoundNumber.ToString & vbLf)
            RichTextBox1.AppendText(GameStage.ToString & vbLf)
            Dim n As Integer
            For n = 0 To AlreadyWon.Length - 1
                ' Each earlier winner gets its own "DP Winner = " line; the reader finds these by
                ' the vbLf that comes before the prefix.
                If AlreadyWon.GetValue(n) <> Nothing Then RichTextBox1.AppendText("DP Winner = " & AlreadyWon.GetValue(n).ToString & vbLf)
            Next
            RichTextBox1.AppendText("List # Winners = " & NUD_ListTopPlayers.Value.ToString & vbLf)
            ' Each section opens with a marker line. The reader finds the markers with InStr and
            ' treats every line between one marker and the next as an entry, so the marker text
            ' must match exactly on both sides and entries must not contain line breaks.
            RichTextBox1.AppendText(" ++ Array 1 ++ ")
            RichTextBox1.AppendText(vbCrLf)
            ' Only filled slots are written, so index positions are not kept; on recovery the
            ' entries go into the first free slots in file order.
            For n = 0 To Answers.Length - 1
                If Not Answers.GetValue(n) = Nothing Then
                    RichTextBox1.AppendText(Answers.GetValue(n))
                    RichTextBox1.AppendText(vbCrLf)
                End If
            Next
            RichTextBox1.AppendText(" ++ Array 2 ++ ")
            RichTextBox1.AppendText(vbCrLf)
            For n = 0 To Avie.Length - 1
                If Not Avie.GetValue(n) = Nothing Then
                    RichTextBox1.AppendText(Avie.GetValue(n))
                    RichTextBox1.AppendText(vbCrLf)
                End If
            Next
            RichTextBox1.AppendText(" ++ Array 3 ++ ")
            RichTextBox1.AppendText(vbCrLf)
            For n = 0 To AvieVote.Length - 1
                If Not AvieVote.GetValue(n) = Nothing Then
                    RichTextBox1.AppendText(AvieVote.GetValue(n))
                    RichTextBox1.AppendText(vbCrLf)
                End If
            Next
            RichTextBox1.AppendText(" ++ Array 4 ++ ")
            RichTextBox1.AppendText(vbCrLf)
            For n = 0 To AvieNameVote.Length - 1
                If Not AvieNameVote.GetValue(n) = Nothing Then
                    RichTextBox1.AppendText(AvieNameVote.GetValue(n))
                    RichTextBox1.AppendText(vbCrLf)
                End If
            Next
            RichTextBox1.AppendText(" ++ Array 5 ++ ")
            RichTextBox1.AppendText(vbCrLf)
            ' Every list item is written, with no empty check, and the reader adds them back with
            ' Items.Add.
            For n = 0 To ListBoxAnswers.Items.Count - 1
                RichTextBox1.AppendText(ListBoxAnswers.Items.Item(n))
                RichTextBox1.AppendText(vbCrLf)
            Next
            RichTextBox1.AppendText(" ++ Array 6 ++ ")
            RichTextBox1.AppendText(vbCrLf)
            ' Array 6 entries are pairs: a name line, then the value from VotePatternVotes at the
            ' same index ended by ":::". The reader splits each pair on ":::" and stores both
            ' halves at one shared index.
            For n = 0 To VotePatternAvie.Length - 1
                If Not VotePatternAvie.GetValue(n) = Nothing Then
                    RichTextBox1.AppendText(VotePatternAvie.GetValue(n))
                    RichTextBox1.AppendText(vbCrLf)
                    RichTextBox1.AppendText(VotePatternVotes.GetValue(n))
                    RichTextBox1.AppendText(":::")
                    RichTextBox1.AppendText(vbCrLf)
                End If
            Next
            ' The end marker bounds the last section for the reader; the settings lines follow it.
            RichTextBox1.AppendText(" ++ End of Arrays ++ ")
            RichTextBox1.AppendText(vbCrLf)
            RichTextBox1.AppendText(delay_num.SelectedIndex)
            RichTextBox1.AppendText(vbCrLf)
            RichTextBox1.AppendText(NumericUpDown3.Value)
            RichTextBox1.AppendText(vbCrLf)
            RichTextBox1.AppendText(NUD_NoOfRounds.Value)
            RichTextBox1.AppendText(vbCrLf)
            ' The radio choice is stored as 1 or 2, and 3 means neither RB_1st nor RB_Multi is
            ' checked.
            If RB_1st.Checked = True Then
                RichTextBox1.AppendText(1)
            ElseIf RB_Multi.Checked = True Then
                RichTextBox1.AppendText(2)
            Else
                RichTextBox1.AppendText(3)
            End If
            RichTextBox1.AppendText(vbCrLf)
            If CB_ConfirmAcro.Checked = True Then
                RichTextBox1.AppendText(1)
            Else
                RichTextBox1.AppendText(0)
            End If
            RichTextBox1.AppendText(vbCrLf)
            If CB_Votes.Checked = True Then
                RichTextBox1.AppendText(1)
            Else
                RichTextBox1.AppendText(0)
            End If
            RichTextBox1.AppendText(vbCrLf)
            If CB_OnTop.Checked = True Then
                RichTextBox1.AppendText(1)
            Else
                RichTextBox1.AppendText(0)
            End If
            RichTextBox1.AppendText(vbCrLf)
            ' The letter values from NUD_A to NUD_Z, then NUD_Wild and NUDNoOfLetters, are
            ' appended back to back with no separator, followed by two 0/1 flags, all on one line.
            RichTextBox1.AppendText(NUD_A.Value)
            RichTextBox1.AppendText(NUD_B.Value)
            RichTextBox1.AppendText(NUD_C.Value)
            RichTextBox1.AppendText(NUD_D.Value)
            RichTextBox1.AppendText(NUD_E.Value)
            RichTextBox1.AppendText(NUD_F.Value)
            RichTextBox1.AppendText(NUD_G.Value)
            RichTextBox1.AppendText(NUD_H.Value)
            RichTextBox1.AppendText(NUD_I.Value)
            RichTextBox1.AppendText(NUD_J.Value)
            RichTextBox1.AppendText(NUD_K.Value)
            RichTextBox1.AppendText(NUD_L.Value)
            RichTextBox1.AppendText(NUD_M.Value)
            RichTextBox1.AppendText(NUD_N.Value)
            RichTextBox1.AppendText(NUD_O.Value)
            RichTextBox1.AppendText(NUD_P.Value)
            RichTextBox1.AppendText(NUD_Q.Value)
            RichTextBox1.AppendText(NUD_R.Value)
            RichTextBox1.AppendText(NUD_S.Value)
            RichTextBox1.AppendText(NUD_T.Value)
            RichTextBox1.AppendText(NUD_U.Value)
            RichTextBox1.AppendText(NUD_V.Value)
            RichTextBox1.AppendText(NUD_W.Value)
            RichTextBox1.AppendText(NUD_X.Value)
            RichTextBox1.AppendText(NUD_Y.Value)
            RichTextBox1.AppendText(NUD_Z.Value)
            RichTextBox1.AppendText(NUD_Wild.Value)
            RichTextBox1.AppendText(NUDNoOfLetters.Value)
            If CB_NoVoteScore.Checked = True Then
                RichTextBox1.AppendText(1)
            Else
                RichTextBox1.AppendText(0)
            End If
            If CB_AddOns.Checked = True Then
                RichTextBox1.AppendText(1)
            Else
                RichTextBox1.AppendText(0)
            End If
            RichTextBox1.AppendText(vbCrLf)
            ' PlainText writes the text without RTF formatting and replaces any earlier backup at
            ' the same path.
            RichTextBox1.SaveFile(recoverpath + "\AcroBackUp.hbf", RichTextBoxStreamType.PlainText)
            SavingBackup = False
        End If
    End Function
    Private Sub Button_Recover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Recover.Click
        If System.IO.File.Exists(recoverpath + "\AcroBackUp.hbf") = True Then
            ' The game is started through Button_start before the saved state is loaded on top.
            ' The form is disabled so nothing can be clicked during the blocking waits.
            Button_start.PerformClick()
            Me.Enabled = False
            recoverStart = Now
            DapiSpeak("Attempting to Recover", 10000)
            recoverNow = Now
            ' This loop spins on Now until interval milliseconds have passed since recoverStart.
            ' It holds the UI thread, so the window does not respond until the loop finishes.
            While recoverNow.Subtract(recoverStart).TotalMilliseconds < interval
                recoverNow = Now
            End While
            If System.IO.File.Exists(recoverpath + "\ACROpoints.hps") = True Then loadpointsfile(recoverpath + "\ACROpoints.hps")
            Button_NextRound.Enabled = False
            ' All parsing works on RichTextBox1.Text with InStr and Mid, which use 1-based
            ' positions and split lines on vbLf only.
            RichTextBox1.Text = System.IO.File.ReadAllText(recoverpath + "\AcroBackUp.hbf")
            Dim CharLoc As Integer
            ' For example, if the text starts with "Q?" and a vbLf, CharLoc is 3 and Mid(…,1,2)
            ' gives "Q?"; pointer then becomes 4, the start of the round line.
            CharLoc = InStr(1, RichTextBox1.Text, vbLf)
            Dim pointer As Integer
            Dim current As Integer
            Dim val As String
            val = Mid(RichTextBox1.Text, 1, CharLoc - 1)
            CB_Question.Text = val
            pointer = CharLoc + 1
            CharLoc = InStr(pointer, RichTextBox1.Text, vbLf)
            TextBox1.Text = Mid(RichTextBox1.Text, pointer, CharLoc - pointer)
            ' RoundNumber and GameStage are set from text through implicit conversion, so a
            ' non-numeric line raises an error here.
            RoundNumber = TextBox1.Text
            pointer = CharLoc + 1
            CharLoc = InStr(pointer, RichTextBox1.Text, vbLf)
            TextBox1.Text = Mid(RichTextBox1.Text, pointer, CharLoc - pointer)
            GameStage = TextBox1.Text
            Dim t2 As Integer
            Dim t3 As Integer
            Dim t4 As Integer
            Dim t5 As Integer
            Dim t6 As Integer
            Dim t7 As Integer
            Dim t8 As Integer
            ' The marker positions t2 to t8 are found once; each section loop stops when pointer
            ' reaches the position of the next marker.
            t2 = InStr(1, RichTextBox1.Text, " ++ Array 1 ++ ")
            t3 = InStr(1, RichTextBox1.Text, " ++ Array 2 ++ ")
            t4 = InStr(1, RichTextBox1.Text, " ++ Array 3 ++ ")
            t5 = InStr(1, RichTextBox1.Text, " ++ Array 4 ++ ")
            t6 = InStr(1, RichTextBox1.Text, " ++ Array 5 ++ ")
            t7 = InStr(1, RichTextBox1.Text, " ++ Array 6 ++ ")
            t8 = InStr(1, RichTextBox1.Text, " ++ End of Arrays ++ ")

            ' pointer lands on the vbLf before the prefix, so adding 13 skips that vbLf plus the
            ' 12 characters of "DP Winner = ". For example, a vbLf at 40 puts the name start at
            ' 53. The loop ends when no further match exists (0) or the match lies past t2.
            pointer = InStr(RichTextBox1.Text, vbLf & "DP Winner = ")
            Do While pointer > 0 And pointer < t2
                pointer = pointer + 13
                current = InStr(pointer, RichTextBox1.Text, vbLf)
                Dim empty As Integer
                ' Each name goes into the first Nothing slot, so AlreadyWon needs a free slot for
                ' every saved name; IndexOf gives -1 when none is left.
                empty = Array.IndexOf(AlreadyWon, Nothing)
                AlreadyWon.SetValue(Mid(RichTextBox1.Text, pointer, current - pointer), empty)
                pointer = InStr(pointer, RichTextBox1.Text, vbLf & "DP Winner = ")
            Loop
            ' pointer moves to the first character after the marker line's vbLf. In an empty
            ' section that is already the next marker, so the loop does not run.
            pointer = InStr(t2 + 1, RichTextBox1.Text, vbLf)
            pointer = pointer + 1
            Do While pointer < t3
                current = InStr(pointer, RichTextBox1.Text, vbLf)
                Dim empty As Integer
                empty = Array.IndexOf(Answers, Nothing)
                Answers.SetValue(Mid(RichTextBox1.Text, pointer, current - pointer), empty)
                pointer = current + 1
            Loop
            pointer = InStr(t3 + 1, RichTextBox1.Text, vbLf)
            pointer = pointer + 1
            Do While pointer < t4
                current = InStr(pointer, RichTextBox1.Text, vbLf)
                Dim empty As Integer
                empty = Array.IndexOf(Avie, Nothing)
                Avie.SetValue(Mid(RichTextBox1.Text, pointer, current - pointer), empty)
                pointer = current + 1
            Loop
            pointer = InStr(t4 + 1, RichTextBox1.Text, vbLf)
            pointer = pointer + 1
            Do While pointer < t5
                current = InStr(pointer, RichTextBox1.Text, vbLf)
                Dim empty As Integer
                ' Here 0, not Nothing, marks a free slot, and each line is converted to Integer
                ' through val2 before it is stored.
                empty = Array.IndexOf(AvieVote, 0)
                Dim val2 As Integer
                val2 = Mid(RichTextBox1.Text, pointer, current - pointer)
                AvieVote.SetValue(val2, empty)
                pointer = current + 1
            Loop
            pointer = InStr(t5 + 1, RichTextBox1.Text, vbLf)
            pointer = pointer + 1
            Do While pointer < t6
                current = InStr(pointer, RichTextBox1.Text, vbLf)
                Dim empty As Integer
                empty = Array.IndexOf(AvieNameVote, Nothing)

                AvieNameVote.SetValue(Mid(RichTextBox1.Text, pointer, current - pointer), empty)
                pointer = current + 1
            Loop
            pointer = InStr(t6 + 1, RichTextBox1.Text, vbLf)
            pointer = pointer + 1
            Do While pointer < t7
                current = InStr(pointer, RichTextBox1.Text, vbLf)
                ' Items are added after any already in the list; the list is not cleared first.
                ListBoxAnswers.Items.Add(Mid(RichTextBox1.Text, pointer, current - pointer))
                pointer = current + 1
            Loop
            pointer = InStr(t7 + 1, RichTextBox1.Text, vbLf)
            pointer = pointer + 1
            ' empty is found once per pair, so the name and its votes share the same index in
            ' VotePatternAvie and VotePatternVotes.
            Do While pointer < t8
                Dim empty As Integer
                empty = Array.IndexOf(VotePatternAvie, Nothing)
                current = InStr(pointer, RichTextBox1.Text, vbLf)
                VotePatternAvie.SetValue(Mid(RichTextBox1.Text, pointer, current - pointer), empty)
                pointer = current + 1
                ' The votes text runs from the start of the second line up to ":::", and pointer
                ' then moves past the next vbLf. If no ":::" is found, pointer jumps to t8, which
                ' ends the loop.
                current = InStr(pointer, RichTextBox1.Text, ":::")
                If current > 0 Then
                    VotePatternVotes.SetValue(Mid(RichTextBox1.Text, pointer, current - pointer), empty)
                    pointer = current + 1
                    current = InStr(pointer, RichTextBox1.Text, vbLf)
                    pointer = current + 1
                Else
                    pointer = t8
                End If
            Loop
            ' The saved stage decides which controls are enabled. Stage 1 enables countdown,
            ' get-answers and say-question and announces the round; stage 2 enables list-answers;
            ' any other value re-enables next-round, which was disabled earlier.
            If GameStage = 1 Then
                Button_CountDown.Enabled = True
                Button_GetAnswers.Enabled = True
                Button_SayQuestion.Enabled = True
                TextBox1.Text = RoundNumber
                recoverStart = Now
                DapiSpeak("Starting Round No." & TextBox1.Text, 10000)
                recoverNow = Now
                While recoverNow.Subtract(recoverStart).TotalMilliseconds < interval
                    recoverNow = Now
                End While
            ElseIf GameStage = 2 Then
                Button_ListAnswers.Enabled = True
            Else
                Button_NextRound.Enabled = True
            End If
            ' The points group title is refreshed only when PointsView is 1.
            If PointsView = 1 Then Group_regular.Text = "Points - Round " & RoundNumber.ToString
            recoverStart = Now
            DapiSpeak("Recovery Complete", 10000)
            recoverNow = Now
            While recoverNow.Subtract(recoverStart).TotalMilliseconds < interval
                recoverNow = Now
            End While
        Else : MsgBox("Error - No Recover File Found")
        End If
        ' This runs after both branches, so the form is enabled again after a recovery or after
        ' the missing-file message.
        Me.Enabled = True
    End Sub
End Class
