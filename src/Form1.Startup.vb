' Handles startup, shutdown, host detection and saving and loading of point totals for the main
' form. On load it builds the control arrays, fills the delay list, makes sure a macro file exists
' in the working directory and loads it, then restores settings from a backup file if one is
' there. Closing asks for confirmation while points are unsaved, and once the form has closed the
' backup is written. The start button sends a banner, reads text back for up to ten seconds, and
' takes the label in front of the last copy of the banner as the host name. Points files hold
' three headed sections of "name = points" lines, plus a week-by-week block, and are parsed back
' into parallel name and score arrays.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Current time, sampled again on each pass of the busy-wait loops in Button_start_Click and
    ''' subtracted from announceStart to get the elapsed seconds.
    ''' </summary>
    Private announceNow As Date

    ''' <summary>
    ''' Order matters here. setinterval must fill the list before SelectedIndex = 3, because an
    ''' empty ComboBox rejects that index. Index 3 is "0.4 Seconds", so the change handler sets
    ''' interval to 400 unless LoadSettings later restores another index.
    ''' </summary>
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Text = Me.Text + " " + version_no
        SetControlArray()
        Group_regular.BringToFront()
        ListBoxAnswers.BringToFront()
        GroupBox_Settings.SendToBack()
        DapiStart("Acro")
        ' Every file this form reads or writes sits under the directory that is current at load
        ' time.
        recoverpath = CurDir()
        setinterval()
        delay_num.SelectedIndex = 3
        ' When the macro file is missing, it is first written from the current state and then read
        ' back, so both branches end with the same load.
        If (System.IO.File.Exists(recoverpath + "\ACROmacro.file") = True) Then
            LoadMacrosFromfile(recoverpath + "\ACROmacro.file")
        Else
            SaveMacrostofile(recoverpath + "\ACROmacro.file")
            LoadMacrosFromfile(recoverpath + "\ACROmacro.file")
        End If

        If (System.IO.File.Exists(recoverpath + "\AcroBackUp.hbf") = True) Then
            ' Load Back up Settings  
            LoadSettings()
        End If
    End Sub
    ''' <summary>
    ''' RichTextBox1 serves as a scratch buffer for the backup text. Below the " ++ End of Arrays ++
    ''' " line, the values are line-feed-terminated in a fixed order: delay index, NumericUpDown3,
    ''' rounds, answer mode, confirm flag, votes flag, on-top flag, then a digit string. Each value
    ''' is read by setting s1 to the start of the line, s2 to the next line feed, and taking Mid(s1,
    ''' s2 - s1).
    ''' </summary>
    Private Function LoadSettings()
        RichTextBox1.Text = File.ReadAllText(recoverpath + "\AcroBackUp.hbf")
        Dim s1, s2 As Integer
        Dim val As String
        s1 = InStr(RichTextBox1.Text, " ++ Array 1 ++ ")
        s2 = InStr(RichTextBox1.Text, vbLf + "List # Winners = ")

        ' The winners count is read only if its label exists and comes before the " ++ Array 1 ++
        ' " marker.
        If s2 > 0 And s2 < s1 Then
            ' Starting the search at s2 + 3 skips the line feed that opens the label. val ends up
            ' as the line feed that closes that line, so for example s2 = 100 with the next line
            ' feed at 125 passes 25 characters, label included, to MakeNumber.
            val = InStr(s2 + 3, RichTextBox1.Text, vbLf)
            NUD_ListTopPlayers.Value = MakeNumber(Mid(RichTextBox1.Text, s2, CDbl(val) - s2))
            MI_ListTopPlayers.Text = "List Top " & NUD_ListTopPlayers.Value.ToString() & " Players"
        End If
        ' s2 becomes the line feed that ends the marker line, and s1 = s2 + 1 is the start of the
        ' first value line.
        s1 = InStr(RichTextBox1.Text, " ++ End of Arrays ++ ")
        s2 = InStr(s1 + 1, RichTextBox1.Text, vbLf)
        If s2 > s1 Then
            s1 = s2 + 1
            s2 = InStr(s1, RichTextBox1.Text, vbLf)
            ' Only the first and third values are guarded. Each guard requires a line feed after
            ' the value's start, which stops parsing on a backup that ends early.
            If s2 > s1 Then
                val = Mid(RichTextBox1.Text, s1, s2 - s1)
                s1 = CInt(val)
                ' Setting the index raises delay_num_SelectedIndexChanged, so a stored "3" also
                ' sets interval to 400.
                delay_num.SelectedIndex = s1
                s1 = s2 + 1
                s2 = InStr(s1, RichTextBox1.Text, vbLf)
                val = Mid(RichTextBox1.Text, s1, s2 - s1)
                s1 = CInt(val)
                NumericUpDown3.Value = s1
                s1 = s2 + 1
                s2 = InStr(s1, RichTextBox1.Text, vbLf)
                If s2 > s1 Then
                    val = Mid(RichTextBox1.Text, s1, s2 - s1)
                    s1 = CInt(val)
                    NUD_NoOfRounds.Value = s1
                    s1 = s2 + 1
                    s2 = InStr(s1, RichTextBox1.Text, vbLf)
                    val = Mid(RichTextBox1.Text, s1, s2 - s1)
                    ' 1 selects first-answer mode, 2 selects multi, and any other number selects
                    ' last.
                    If CDbl(val) = 1 Then
                        RB_1st.Checked = True
                    ElseIf CDbl(val) = 2 Then
                        RB_Multi.Checked = True
                    Else
                        RB_Last.Checked = True
                    End If
                    s1 = s2 + 1
                    s2 = InStr(s1, RichTextBox1.Text, vbLf)
                    val = Mid(RichTextBox1.Text, s1, s2 - s1)
                    If CDbl(val) = 1 Then
                        CB_ConfirmAcro.Checked = True
                    Else
                        CB_ConfirmAcro.Checked = False
                    End If
                    s1 = s2 + 1
                    s2 = InStr(s1, RichTextBox1.Text, vbLf)
                    val = Mid(RichTextBox1.Text, s1, s2 - s1)
                    If CDbl(val) = 1 Then
                        CB_Votes.Checked = True
                    Else
                        CB_Votes.Checked = False
                    End If
                    s1 = s2 + 1
                    s2 = InStr(s1, RichTextBox1.Text, vbLf)
                    val = Mid(RichTextBox1.Text, s1, s2 - s1)
                    ' Besides the checkbox, the on-top flag sets the form's TopMost directly.
                    If CDbl(val) = 1 Then
                        CB_OnTop.Checked = True
                        TopMost = True
                    Else
                        CB_OnTop.Checked = False
                        TopMost = False
                    End If

                    s1 = s2 + 1
                    s2 = InStr(s1, RichTextBox1.Text, vbLf)
                    val = Mid(RichTextBox1.Text, s1, s2 - s1)
                    ' Positions 1 to 26 each hold a single digit for one letter, A to Z, so each
                    ' control gets a value from 0 to 9. For example "31..." sets NUD_A to 3 and
                    ' NUD_B to 1.
                    If val.Length >= 26 Then
                        s1 = CInt(Mid(val, 1, 1))
                        NUD_A.Value = s1
                        s1 = CInt(Mid(val, 2, 1))
                        NUD_B.Value = s1
                        s1 = CInt(Mid(val, 3, 1))
                        NUD_C.Value = s1

                        s1 = CInt(Mid(val, 4, 1))
                        NUD_D.Value = s1
                        s1 = CInt(Mid(val, 5, 1))
                        NUD_E.Value = s1
                        s1 = CInt(Mid(val, 6, 1))
                        NUD_F.Value = s1

                        s1 = CInt(Mid(val, 7, 1))
                        NUD_G.Value = s1
                        s1 = CInt(Mid(val, 8, 1))
                        NUD_H.Value = s1
                        s1 = CInt(Mid(val, 9, 1))
                        NUD_I.Value = s1

                        s1 = CInt(Mid(val, 10, 1))
                        NUD_J.Value = s1
                        s1 = CInt(Mid(val, 11, 1))
                        NUD_K.Value = s1
                        s1 = CInt(Mid(val, 12, 1))
                        NUD_L.Value = s1

                        s1 = CInt(Mid(val, 13, 1))
                        NUD_M.Value = s1
                        s1 = CInt(Mid(val, 14, 1))
                        NUD_N.Value = s1
                        s1 = CInt(Mid(val, 15, 1))
                        NUD_O.Value = s1

                        s1 = CInt(Mid(val, 16, 1))
                        NUD_P.Value = s1
                        s1 = CInt(Mid(val, 17, 1))
                        NUD_Q.Value = s1
                        s1 = CInt(Mid(val, 18, 1))
                        NUD_R.Value = s1

                        s1 = CInt(Mid(val, 19, 1))
                        NUD_S.Value = s1
                        s1 = CInt(Mid(val, 20, 1))
                        NUD_T.Value = s1
                        s1 = CInt(Mid(val, 21, 1))
                        NUD_U.Value = s1

                        s1 = CInt(Mid(val, 22, 1))
                        NUD_V.Value = s1
                        s1 = CInt(Mid(val, 23, 1))
                        NUD_W.Value = s1
                        s1 = CInt(Mid(val, 24, 1))
                        NUD_X.Value = s1

                        s1 = CInt(Mid(val, 25, 1))
                        NUD_Y.Value = s1
                        s1 = CInt(Mid(val, 26, 1))
                        NUD_Z.Value = s1
                        ' The trailing positions are optional and checked one inside another, so
                        ' shorter lines still load: 27 is wild, 28 is number of letters, 29 is the
                        ' no-vote-score flag and 30 is the add-ons flag. The flags are set only
                        ' when the character is exactly "1".
                        If val.Length > 26 Then
                            s1 = CInt(Mid(val, 27, 1))
                            NUD_Wild.Value = s1
                            If val.Length > 27 Then
                                s1 = CInt(Mid(val, 28, 1))
                                NUDNoOfLetters.Value = s1
                                If val.Length > 28 Then
                                    If StrComp(Mid(val, 29, 1), "1") = 0 Then
                                        CB_NoVoteScore.Checked = True
                                    Else
                                        CB_NoVoteScore.Checked = False
                                    End If
                                    If val.Length > 29 Then
                                        If StrComp(Mid(val, 30, 1), "1") = 0 Then
                                            CB_AddOns.Checked = True
                                        Else
                                            CB_AddOns.Checked = False
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Slot 0 is round, 1 is day and 2 is month. TBArray takes the name arrays and TBArray2 the
    ''' score arrays, matching the way loadpointsfile fills them.
    ''' </summary>
    Public Sub SetControlArray()

        TBArray(0) = myarround
        TBArray(1) = myarrday
        TBArray(2) = myarrmonth
        TBArray2(0) = myarround2
        TBArray2(1) = myarrday2
        TBArray2(2) = myarrmonth2
    End Sub

    Private Sub Form1_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        ' This runs only when Form1_Closing did not cancel. DapiStop is called before the backup
        ' is written.
        DapiStop()
        SaveBackUp()
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Saved is a string flag: any value other than "yes", empty included, brings up the
        ' prompt. Any answer but Yes cancels the close, so the Closed handler never runs.
        If Saved <> "yes" Then
            If MsgBox("!! You Have Not Saved Points !!" + vbLf + "Are you sure you want to Exit ?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The order of the items sets the index mapping that LoadSettings and Form1_Load rely on: 0 to
    ''' 8 are 0.1 to 0.9 seconds, 9 is 1 second and 10 is 2 seconds.
    ''' </summary>
    Private Sub setinterval()
        delay_num.Items.Add("0.1 Seconds")
        delay_num.Items.Add("0.2 Seconds")
        delay_num.Items.Add("0.3 Seconds")
        delay_num.Items.Add("0.4 Seconds")
        delay_num.Items.Add("0.5 Seconds")
        delay_num.Items.Add("0.6 Seconds")
        delay_num.Items.Add("0.7 Seconds")
        delay_num.Items.Add("0.8 Seconds")
        delay_num.Items.Add("0.9 Seconds")
        delay_num.Items.Add("1 Second")
        delay_num.Items.Add("2 Seconds")
    End Sub
    Private Sub delay_num_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delay_num.SelectedIndexChanged
        ' interval is in milliseconds and comes from the displayed text. If the text matches no
        ' item, such as when nothing is selected, it stays at 200.
        interval = 200
        If StrComp(delay_num.Text, "0.1 Seconds") = 0 Then interval = 100
        If StrComp(delay_num.Text, "0.2 Seconds") = 0 Then interval = 200
        If StrComp(delay_num.Text, "0.3 Seconds") = 0 Then interval = 300
        If StrComp(delay_num.Text, "0.4 Seconds") = 0 Then interval = 400
        If StrComp(delay_num.Text, "0.5 Seconds") = 0 Then interval = 500
        If StrComp(delay_num.Text, "0.6 Seconds") = 0 Then interval = 600
        If StrComp(delay_num.Text, "0.7 Seconds") = 0 Then interval = 700
        If StrComp(delay_num.Text, "0.8 Seconds") = 0 Then interval = 800
        If StrComp(delay_num.Text, "0.9 Seconds") = 0 Then interval = 900
        If StrComp(delay_num.Text, "1 Second") = 0 Then interval = 1000
        If StrComp(delay_num.Text, "2 Seconds") = 0 Then interval = 2000
    End Sub
    Private Sub Button_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_exit.Click
        Close()
    End Sub
    Private Sub Button_start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_start.Click
        Dim span As System.TimeSpan
        Dim dmy As String
        Dim s1 As String
        Dim startpos, x, i, violation, loop1 As Integer
        ' The whole form is disabled during the handshake and re-enabled on every exit path.
        Enabled = False
        If DapiIsVZThere = False Then
            MsgBox("VZones is not running")
            Enabled = True
            Exit Sub
        End If

        ' The banner doubles as the search key used to find the host's line in the text read back.
        s1 = " * Acromainia " + version_no + " By Fenbedex * "
        DapiSpeak(s1, 10000)
        violation = 0
        ' This spins on the UI thread for at least one second after the banner is sent, before any
        ' text is read.
        announceStart = Now
        announceNow = Now
        span = announceNow.Subtract(announceStart)
        Do Until span.TotalSeconds >= 1
            announceNow = Now
            span = announceNow.Subtract(announceStart)
        Loop

        ' Timing restarts here. The outer loop retries until hostname is no longer "Unknown", a
        ' violation occurs or 10 seconds pass. If hostname already differs from "Unknown", the
        ' loop is skipped and the start proceeds straight to success.
        announceStart = Now
        announceNow = Now
        span = announceNow.Subtract(announceStart)
        ' Make Sure you Virtual zones is there      ** Make Sure U get hostname - VZ
        Do Until StrComp(hostname, "Unknown") <> 0 Or violation <> 0 Or span.TotalSeconds >= 10
            RichTextBox1.Clear()
            ' A buffer of NUL characters, passed along with its length to DapiGetText.
            dmy = New [String](ControlChars.NullChar, 32678)
            RichTextBox1.Text = DapiGetText(dmy, Len(dmy), 1500)
            ' Reading repeats until at least 5 characters arrive, DapiIsVZThere reports false, or
            ' more than 10 seconds have passed since announceStart.
            Do Until RichTextBox1.TextLength >= 5 Or violation <> 0
                If Not DapiIsVZThere Then
                    MsgBox("VZones is not running")
                    violation = 1
                Else
                    RichTextBox1.Text = DapiGetText(dmy, Len(dmy), 1500)
                End If
                announceNow = Now
                span = announceNow.Subtract(announceStart)
                If span.TotalSeconds > 10 Then violation = 1
            Loop
            If violation = 0 Then
                startpos = InStr(1, RichTextBox1.Text, s1)
                ' If the banner is not found, nothing changes and the outer loop reads again.
                If startpos <= 0 Then
                Else

                    ' This finds the last copy of the banner. Each time another copy turns up
                    ' after startpos, i keeps the previous position and startpos moves forward.
                    ' For example, copies at 50 and 200 leave startpos = 200 and i = 50.
                    i = 0
                    x = 1
                    Do Until x <= 0
                        x = InStr(startpos + 1, RichTextBox1.Text, s1)
                        If x > 0 Then
                            i = startpos
                            startpos = x
                        End If
                    Loop
                    ' This walks the line feeds after i and keeps the last one before startpos.
                    ' With i = 50, line feeds at 120, 180 and 260, and the banner at 200, i
                    ' becomes 180, the start of the banner's line.
                    loop1 = i
                    Do Until loop1 >= startpos
                        loop1 = InStr(i + 1, RichTextBox1.Text, vbLf)
                        If loop1 < startpos Then i = loop1
                    Loop
                    ' hostname is the text from the start of that line up to the first ": " after
                    ' it.
                    loop1 = InStr(i + 1, RichTextBox1.Text, ": ")
                    hostname = Mid(RichTextBox1.Text, i + 1, loop1 - i - 1)
                End If
            End If
            announceNow = Now
            span = announceNow.Subtract(announceStart)
        Loop

        ' On success the host is announced, start and recover are locked, next round is enabled
        ' and letters are generated. On failure the buttons stay as they were.
        If violation = 0 And StrComp(hostname, "Unknown") <> 0 Then
            DapiSpeak("Your Host is " + hostname, 10000)
            Button_start.Enabled = False
            Button_Recover.Enabled = False
            Button_NextRound.Enabled = True
            GenerateLetters()
        Else
            MsgBox("Error Getting Host Name, Try Again...")
        End If
        Enabled = True

    End Sub
    ''' <summary>
    ''' The action toggles on the button's caption. Timer1 stops either way. A pause enables the
    ''' buttons for the current GameStage: stage 1 gets question and answers, any other stage gets
    ''' list, votes and not-voted. A resume disables all of them, CountDown included, before
    ''' restarting Timer1.
    ''' </summary>
    Private Sub Button_pausecountdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pausecountdown.Click
        Dim s1 As String
        Timer1.Enabled = False
        Button_pausecountdown.Enabled = False
        If StrComp(Button_pausecountdown.Text, "Pause CountDown") = 0 Then
            Button_pausecountdown.Text = "Resume CountDown"
            s1 = "CountDown Paused"
            DapiSpeak(s1, 10000)
            If GameStage = 1 Then
                Button_SayQuestion.Enabled = True
                Button_GetAnswers.Enabled = True
            Else
                Button_ListAnswers.Enabled = True
                Button_GetVotes.Enabled = True
                Button_NotVoted.Enabled = True
            End If
        Else
            Button_CountDown.Enabled = False
            Button_SayQuestion.Enabled = False
            Button_GetAnswers.Enabled = False
            Button_ListAnswers.Enabled = False
            Button_GetVotes.Enabled = False
            Button_NotVoted.Enabled = False
            s1 = "CountDown Resumed"
            DapiSpeak(s1, 10000)
            Timer1.Enabled = True
            Button_pausecountdown.Text = "Pause CountDown"
        End If
        Button_pausecountdown.Enabled = True
    End Sub
    ''' <summary>
    ''' An empty filename clears RTB_Points and writes nothing. The header texts must match the ones
    ''' loadpointsfile searches for. The week-by-week text is appended with no header here, so it
    ''' must carry its own header for loadpointsfile to split it out again.
    ''' </summary>
    Private Function savePointsfile(ByVal filename As String)
        RTB_Points.Clear()
        If StrComp(filename, "") = 0 Then Exit Function

        RTB_Points.Text = "============Round Points==============="
        RTB_Points.AppendText(vbCrLf)
        RTB_Points.AppendText(rtb_pointsround.Text)
        RTB_Points.AppendText("============Daily Points===============")
        RTB_Points.AppendText(vbCrLf)
        RTB_Points.AppendText(rtb_pointsday.Text)

        RTB_Points.AppendText("===========Monthly Points==============")
        RTB_Points.AppendText(vbCrLf)
        RTB_Points.AppendText(rtb_pointsmonth.Text)
        RTB_Points.AppendText(RTB_weekbyweek.Text)
        RTB_Points.SaveFile(filename, RichTextBoxStreamType.PlainText)

    End Function
    ''' <summary>
    ''' Each "name = points" line goes into the name array and the score array at the same index.
    ''' startpos 41 assumes the round header starts the text at position 1. Each header is 39
    ''' characters, and each later +40 skips one header plus a single line-break character.
    ''' </summary>
    Private Function loadpointsfile(ByVal filename As String)
        Dim startpos, roundpos, finishpos, x, i, y, weekpos As Integer
        Dim points As Integer
        RTB_Points.Clear()
        If StrComp(filename, "") <> 0 Then
            RTB_Points.Text = File.ReadAllText(filename)

            roundpos = InStr(1, RTB_Points.Text, "============Round Points===============")
            finishpos = InStr(1, RTB_Points.Text, "============Daily Points===============")
            x = InStr(1, RTB_Points.Text, "===========Monthly Points==============")
            weekpos = InStr(1, RTB_Points.Text, "=========Week by Week Points============")
            ' Without a week header, the month section runs to the end of the text. The week box
            ' then gets only the last character and is cleared by the length check below.
            If weekpos < 1 Then weekpos = RTB_Points.TextLength
            ' If any of the three main headers is missing, the arrays are left untouched.
            If roundpos < 1 Or finishpos < 1 Or x < 1 Then
                MsgBox("Error Unable to Load, Unsupported File")
            Else
                Array.Clear(myarround, 0, myarround.Length)
                Array.Clear(myarround2, 0, myarround.Length)
                Array.Clear(myarrday, 0, myarrday.Length)
                Array.Clear(myarrday2, 0, myarrday2.Length)
                Array.Clear(myarrmonth, 0, myarrmonth.Length)
                Array.Clear(myarrmonth2, 0, myarrmonth2.Length)
                startpos = 41
                ' A section is parsed only if more than a header's length separates its header
                ' from the next one.
                If finishpos - roundpos > 40 Then
                    i = 0
                    Do While startpos < finishpos
                        y = InStr(startpos, RTB_Points.Text, " = ")
                        ' tb_pointsmanual is scratch space. A line "Player1 = 12" stores "Player1"
                        ' and the score 12, which CInt converts.
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, startpos, y - startpos)
                        myarround.SetValue(tb_pointsmanual.Text, i)
                        startpos = y + 3
                        y = InStr(startpos, RTB_Points.Text, vbLf)
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, startpos, y - startpos)
                        points = CInt(tb_pointsmanual.Text)
                        myarround2.SetValue(points, i)
                        startpos = y + 1
                        i = i + 1
                    Loop
                End If
                i = 0
                startpos = startpos + 40
                If x - finishpos > 40 Then
                    Do While startpos < x
                        y = InStr(startpos, RTB_Points.Text, " = ")
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, startpos, y - startpos)
                        myarrday.SetValue(tb_pointsmanual.Text, i)
                        startpos = y + 3
                        y = InStr(startpos, RTB_Points.Text, vbLf)
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, startpos, y - startpos)
                        points = CInt(tb_pointsmanual.Text)
                        myarrday2.SetValue(points, i)
                        startpos = y + 1
                        i = i + 1
                    Loop
                End If
                i = 0
                startpos = startpos + 40
                If weekpos - x > 40 Then
                    Do While startpos < weekpos
                        y = InStr(startpos, RTB_Points.Text, " = ")
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, startpos, y - startpos)
                        myarrmonth.SetValue(tb_pointsmanual.Text, i)
                        startpos = y + 3
                        y = InStr(startpos, RTB_Points.Text, vbLf)
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, startpos, y - startpos)
                        points = CInt(tb_pointsmanual.Text)
                        myarrmonth2.SetValue(points, i)
                        startpos = y + 1
                        i = i + 1
                    Loop
                End If
                RTB_weekbyweek.Clear()
                ' The week box takes everything from its header onward, header included, which
                ' matches how savePointsfile writes it back.
                RTB_weekbyweek.Text = Mid(RTB_Points.Text, weekpos)
                If RTB_weekbyweek.TextLength < 10 Then RTB_weekbyweek.Clear()
            End If
        End If
        ' This re-sort runs on every call, including an empty filename and a rejected file.
        ReSort_Points()
    End Function

End Class
