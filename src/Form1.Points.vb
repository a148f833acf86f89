' Keeps three leaderboards (round, day and month), each held as a pair of parallel arrays: one of
' avatar names and one of points. It lets the user edit, display, announce and roll up these
' boards. Every edit path changes the arrays and then calls ReSort_Points, which orders each pair
' by points, rebuilds the three text boxes and combo boxes, and writes the recovery file.
' PointsView is set by the four view buttons and decides which board the add, change, say and move
' buttons act on. The say routines read the displayed text rather than the arrays, so they depend
' on the one-line-per-entry format that the Show routines write. tb_pointsmanual serves both as
' the name entry box and as a conversion scratchpad, so every redisplay empties it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Timing scratch for say_roundpoints: the start is set just before each utterance, and now is
    ''' polled until interval milliseconds have passed.
    ''' </summary>
    Private roundTimeStart As Date
    Private roundTimeNow As Date
    ''' <summary>
    ''' Same pacing scratch for say_daypoints.
    ''' </summary>
    Private dayTimeStart As Date
    Private dayTimeNow As Date
    ''' <summary>
    ''' Same pacing scratch for say_monthpoints.
    ''' </summary>
    Private monthTimeStart As Date
    Private monthTimeNow As Date

#Region "Manual Points Modifications"
    ''' <summary>
    ''' Array.Sort with two arrays sorts the points array ascending and moves each name along with
    ''' its points. Reversing both arrays then puts the highest score first and keeps the pairs
    ''' aligned. For example, points {3,9,5} with names {A,B,C} sort to {3,5,9}/{A,C,B} and reverse
    ''' to {9,5,3}/{B,C,A}. Both arrays of a pair must be reversed together, or names and points
    ''' stop matching.
    ''' </summary>
    Private Function ReSort_Points()
        Array.Sort(myarround2, myarround)
        Array.Reverse(myarround)
        Array.Reverse(myarround2)
        Array.Sort(myarrday2, myarrday)
        Array.Reverse(myarrday)
        Array.Reverse(myarrday2)
        Array.Sort(myarrmonth2, myarrmonth)
        Array.Reverse(myarrmonth)
        Array.Reverse(myarrmonth2)

        ' Redisplay after sorting so the boxes and combo lists show the new order, then write the
        ' sorted arrays to ACROpoints.hps under recoverpath; Saved is set to "no" only after that
        ' write.
        ShowPointsround()
        ShowPointsDay()
        ShowPointsMonth()
        savePointsfile(recoverpath + "\ACROpoints.hps")

        Saved = "no"
    End Function

    ''' <summary>
    ''' Rebuilds the round box and combo list from the arrays in their current order and recomputes
    ''' Total_Round from zero. Slots whose name reads as empty are skipped, so unused or cleared
    ''' entries neither show nor count. Each value is passed through tb_pointsmanual to turn it into
    ''' text, and the box is left empty on exit, which wipes any name typed there.
    ''' </summary>
    Private Function ShowPointsround()
        rtb_pointsround.Clear()
        rtb_pointsround.SelectionAlignment = HorizontalAlignment.Center
        Total_Round = 0
        CB_Pointsround.Items.Clear()
        For counter As Integer = 0 To myarround.Length - 1 Step 1
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarround.GetValue(counter)
            If tb_pointsmanual.Text = "" Then
            Else
                CB_Pointsround.Items.Add(tb_pointsmanual.Text)
                ' Each entry becomes "name = points" plus a line break. The say routines split the
                ' box text on vbLf, so the break is a bare vbLf; under Mono a vbCrLf would leave a
                ' vbCr at the end of each spoken line.
                rtb_pointsround.AppendText(tb_pointsmanual.Text)
                rtb_pointsround.AppendText(" = ")
                tb_pointsmanual.Clear()
                ' GetValue returns Object, so this sum depends on late-bound numeric conversion of
                ' the stored points.
                Total_Round = Total_Round + myarround2.GetValue(counter)
                tb_pointsmanual.Text = myarround2.GetValue(counter)
                rtb_pointsround.AppendText(tb_pointsmanual.Text)
                rtb_pointsround.AppendText(vbLf)
            End If
        Next
        tb_pointsmanual.Clear()
        ' Resets the combo to the placeholder text, which ChangeRoundScore and the selection
        ' handler treat as no avatar picked.
        CB_Pointsround.Text = "Pick Avatar"
    End Function

    ''' <summary>
    ''' Same rebuild as ShowPointsround for the day pair, totalling into Total_Day and resetting
    ''' CB_Pointsday to the placeholder.
    ''' </summary>
    Private Function ShowPointsDay()
        rtb_pointsday.Clear()
        rtb_pointsday.SelectionAlignment = HorizontalAlignment.Center
        Total_Day = 0
        CB_Pointsday.Items.Clear()
        For counter As Integer = 0 To myarrday.Length - 1 Step 1
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarrday.GetValue(counter)
            If tb_pointsmanual.Text = "" Then
            Else
                CB_Pointsday.Items.Add(tb_pointsmanual.Text)
                rtb_pointsday.AppendText(tb_pointsmanual.Text)
                rtb_pointsday.AppendText(" = ")
                tb_pointsmanual.Clear()
                Total_Day = Total_Day + myarrday2.GetValue(counter)
                tb_pointsmanual.Text = myarrday2.GetValue(counter)
                rtb_pointsday.AppendText(tb_pointsmanual.Text)
                rtb_pointsday.AppendText(vbLf)
            End If
        Next
        tb_pointsmanual.Clear()
        CB_Pointsday.Text = "Pick Avatar"
    End Function

    ''' <summary>
    ''' Same rebuild as ShowPointsround for the month pair, totalling into Total_Month.
    ''' </summary>
    Private Function ShowPointsMonth()
        rtb_pointsmonth.Clear()
        rtb_pointsmonth.SelectionAlignment = HorizontalAlignment.Center
        Total_Month = 0
        CB_Pointsmonth.Items.Clear()
        For counter As Integer = 0 To myarrmonth.Length - 1 Step 1
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarrmonth.GetValue(counter)
            If tb_pointsmanual.Text = "" Then
            Else
                CB_Pointsmonth.Items.Add(tb_pointsmanual.Text)
                rtb_pointsmonth.AppendText(tb_pointsmanual.Text)
                rtb_pointsmonth.AppendText(" = ")
                tb_pointsmanual.Clear()
                Total_Month = Total_Month + myarrmonth2.GetValue(counter)
                tb_pointsmanual.Text = myarrmonth2.GetValue(counter)
                rtb_pointsmonth.AppendText(tb_pointsmanual.Text)
                rtb_pointsmonth.AppendText(vbLf)
            End If
        Next
        tb_pointsmanual.Clear()
        CB_Pointsmonth.Text = "Pick Avatar"
    End Function

    ''' <summary>
    ''' Adds the NUD_manualadd amount to the round score of the name in tb_pointsmanual and speaks
    ''' the old and new totals. For example, a stored 5 with 3 entered becomes 8 and is announced as
    ''' changed from 5 to 8. A name not yet on the board is placed in a free slot with the entered
    ''' amount as its starting score. The name is read before ReSort_Points runs, because that call
    ''' clears tb_pointsmanual.
    ''' </summary>
    Private Function Manual_add_round()
        Dim oldPoints As String
        Dim newPoints As String
        If tb_pointsmanual.Text = "" Then
            MsgBox("No Avatar Selected")
        Else
            ' Array.IndexOf compares the strings exactly and case-sensitively; -1 means the name
            ' is not yet on this board.
            Dim avatarIndex As Integer = Array.IndexOf(myarround, tb_pointsmanual.Text)
            If avatarIndex > -1 Then
                Dim myvalue As Integer = Convert.ToInt32(NUD_manualadd.Value)
                Dim mystore As Integer = CInt(myarround2.GetValue(avatarIndex))
                myvalue = myvalue + mystore
                newPoints = CStr(myvalue)
                oldPoints = CStr(mystore)
                DapiSpeak("This Rounds Points for " & tb_pointsmanual.Text & " have been Changed from " & oldPoints & " to " & newPoints, 10000)
                myarround2.SetValue(myvalue, avatarIndex)
            Else

                ' The free slot is the first one holding Nothing; the search does not look for an
                ' empty string.
                avatarIndex = Array.IndexOf(myarround, Nothing)
                myarround.SetValue(tb_pointsmanual.Text, avatarIndex)
                Dim myvalue As Integer = Convert.ToInt32(NUD_manualadd.Value)
                myarround2.SetValue(myvalue, avatarIndex)
                newPoints = CStr(myvalue)
                DapiSpeak(tb_pointsmanual.Text & " Has been added to this round with " & newPoints & " Points", 10000)
            End If
            ' Re-sorting after the change moves the avatar to its new rank and saves the recovery
            ' file.
            ReSort_Points()
        End If
    End Function

    ''' <summary>
    ''' Day version of Manual_add_round, working on myarrday/myarrday2 with the same add-or-insert
    ''' rule.
    ''' </summary>
    Private Function Manual_add_score_day()
        Dim oldPoints As String
        Dim newPoints As String
        If tb_pointsmanual.Text = "" Then
            MsgBox("No Avatar Selected")
        Else
            Dim avatarIndex As Integer = Array.IndexOf(myarrday, tb_pointsmanual.Text)
            If avatarIndex > -1 Then
                Dim myvalue As Integer = Convert.ToInt32(NUD_manualadd.Value)
                Dim mystore As Integer = CInt(myarrday2.GetValue(avatarIndex))
                myvalue = myvalue + mystore
                newPoints = CStr(myvalue)
                oldPoints = CStr(mystore)
                DapiSpeak("Todays Points for " & tb_pointsmanual.Text & " have been Changed from " & oldPoints & " to " & newPoints, 10000)
                myarrday2.SetValue(myvalue, avatarIndex)
            Else

                avatarIndex = Array.IndexOf(myarrday, Nothing)
                myarrday.SetValue(tb_pointsmanual.Text, avatarIndex)
                Dim myvalue As Integer = Convert.ToInt32(NUD_manualadd.Value)
                myarrday2.SetValue(myvalue, avatarIndex)
                newPoints = CStr(myvalue)
                DapiSpeak(tb_pointsmanual.Text & " Has been added to Today with " & newPoints & " Points", 10000)
            End If
            ReSort_Points()
        End If
    End Function

    ''' <summary>
    ''' Month version of Manual_add_round, working on myarrmonth/myarrmonth2.
    ''' </summary>
    Private Function Manual_add_month()
        Dim oldPoints As String
        Dim newPoints As String
        If tb_pointsmanual.Text = "" Then
            MsgBox("No Avatar Selected")
        Else
            Dim avatarIndex As Integer = Array.IndexOf(myarrmonth, tb_pointsmanual.Text)
            If avatarIndex > -1 Then
                Dim myvalue As Integer = Convert.ToInt32(NUD_manualadd.Value)
                Dim mystore As Integer = CInt(myarrmonth2.GetValue(avatarIndex))
                myvalue = myvalue + mystore
                newPoints = CStr(myvalue)
                oldPoints = CStr(mystore)
                DapiSpeak("The Monthly Points for " & tb_pointsmanual.Text & " have been Changed from " & oldPoints & " to " & newPoints, 10000)
                myarrmonth2.SetValue(myvalue, avatarIndex)
            Else

                avatarIndex = Array.IndexOf(myarrmonth, Nothing)
                myarrmonth.SetValue(tb_pointsmanual.Text, avatarIndex)
                Dim myvalue As Integer = Convert.ToInt32(NUD_manualadd.Value)
                myarrmonth2.SetValue(myvalue, avatarIndex)
                newPoints = CStr(myvalue)
                DapiSpeak(tb_pointsmanual.Text & " Has been added to The Monthly Score with " & newPoints & " Points", 10000)
            End If
            ReSort_Points()
        End If
    End Function

    ''' <summary>
    ''' Routes the add to the board picked by PointsView. View 4 (week by week) matches no branch,
    ''' so nothing is added there. The form is disabled while the speech and re-sort run.
    ''' </summary>
    Private Sub Button_addpoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_addpoints.Click
        Me.Enabled = False
        If PointsView = 1 Then
            Manual_add_round()
        End If
        If PointsView = 2 Then
            Manual_add_score_day()
        End If
        If PointsView = 3 Then
            Manual_add_month()
        End If
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Unlike Manual_add_round, this replaces the round score with NUD_pointschange instead of
    ''' adding to it, so 8 with 2 entered becomes 2. The name comes from the combo, and the
    ''' placeholder text means nothing was picked. ReSort_Points runs even when the name is not
    ''' found, which still refreshes the boxes and resets the combo to the placeholder.
    ''' </summary>
    Private Function ChangeRoundScore()
        Dim oldPoints As String
        Dim newPoints As String
        Dim strName As String = CB_Pointsround.Text
        If Not CB_Pointsround.Text = "Pick Avatar" Then
            Dim avatarIndex As Integer = Array.IndexOf(myarround, strName)
            If avatarIndex > -1 Then

                Dim myvalue As Integer = Convert.ToInt32(NUD_pointschange.Value)
                newPoints = CStr(myvalue)
                oldPoints = CStr(myarround2.GetValue(avatarIndex))
                DapiSpeak("This Rounds Points for " & strName & " have been Changed from " & oldPoints & " to " & newPoints, 10000)
                myarround2.SetValue(myvalue, avatarIndex)
            End If
            ReSort_Points()
        End If
    End Function

    ''' <summary>
    ''' Day version of ChangeRoundScore: sets, rather than adds to, the picked avatar's day score.
    ''' </summary>
    Private Function ChangeDayScore()
        Dim oldPoints As String
        Dim newPoints As String
        Dim strName As String = CB_Pointsday.Text
        If Not CB_Pointsday.Text = "Pick Avatar" Then
            Dim avatarIndex As Integer = Array.IndexOf(myarrday, strName)
            If avatarIndex > -1 Then
                Dim myvalue As Integer = Convert.ToInt32(NUD_pointschange.Value)
                newPoints = CStr(myvalue)
                oldPoints = CStr(myarrday2.GetValue(avatarIndex))
                DapiSpeak("Todays Points for " & strName & " have been Changed from " & oldPoints & " to " & newPoints, 10000)
                myarrday2.SetValue(myvalue, avatarIndex)
            End If
            ReSort_Points()
        End If
    End Function

    ''' <summary>
    ''' Month version of ChangeRoundScore, setting the monthly score outright.
    ''' </summary>
    Private Function ChangeMonthScore()
        Dim oldPoints As String
        Dim newPoints As String
        Dim strName As String = CB_Pointsmonth.Text
        If Not CB_Pointsmonth.Text = "Pick Avatar" Then
            Dim avatarIndex As Integer = Array.IndexOf(myarrmonth, strName)
            If avatarIndex > -1 Then
                Dim myvalue As Integer = Convert.ToInt32(NUD_pointschange.Value)
                newPoints = CStr(myvalue)
                oldPoints = CStr(myarrmonth2.GetValue(avatarIndex))
                DapiSpeak("The Monthly Points for " & strName & " have been Changed from " & oldPoints & " to " & newPoints, 10000)
                myarrmonth2.SetValue(myvalue, avatarIndex)
            End If
            ReSort_Points()
        End If
    End Function

    ''' <summary>
    ''' Same routing by PointsView as Button_addpoints_Click, but to the set-score functions; view 4
    ''' does nothing.
    ''' </summary>
    Private Sub Button_changepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_changepoints.Click
        Me.Enabled = False
        If PointsView = 1 Then
            ChangeRoundScore()
        End If
        If PointsView = 2 Then
            ChangeDayScore()
        End If
        If PointsView = 3 Then
            ChangeMonthScore()
        End If
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads the picked avatar's current round score into NUD_pointschange, so pressing Change
    ''' without editing keeps the same value.
    ''' </summary>
    Private Sub CB_Pointsround_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsround.SelectedIndexChanged
        Dim currentPoints As Integer
        Dim strName As String = CB_Pointsround.Text
        If Not CB_Pointsround.Text = "Pick Avatar" Then
            Dim avatarIndex As Integer = Array.IndexOf(myarround, strName)
            If avatarIndex > -1 Then
                currentPoints = CInt(myarround2.GetValue(avatarIndex))
                NUD_pointschange.Value = currentPoints
            End If
        End If
    End Sub

    ''' <summary>
    ''' Day version of the preload into NUD_pointschange.
    ''' </summary>
    Private Sub CB_Pointsday_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsday.SelectedIndexChanged
        Dim currentPoints As Integer
        Dim strName As String = CB_Pointsday.Text
        If Not CB_Pointsday.Text = "Pick Avatar" Then
            Dim avatarIndex As Integer = Array.IndexOf(myarrday, strName)
            If avatarIndex > -1 Then
                currentPoints = CInt(myarrday2.GetValue(avatarIndex))
                NUD_pointschange.Value = currentPoints
            End If
        End If
    End Sub

    ''' <summary>
    ''' Month version of the preload into NUD_pointschange.
    ''' </summary>
    Private Sub CB_Pointsmonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsmonth.SelectedIndexChanged
        Dim currentPoints As Integer
        Dim strName As String = CB_Pointsmonth.Text
        If Not CB_Pointsmonth.Text = "Pick Avatar" Then
            Dim avatarIndex As Integer = Array.IndexOf(myarrmonth, strName)
            If avatarIndex > -1 Then
                currentPoints = CInt(myarrmonth2.GetValue(avatarIndex))
                NUD_pointschange.Value = currentPoints
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each view button brings its box and combo to the front, disables itself, enables the other
    ''' view buttons and sets PointsView. The add, change, say and move handlers branch on that
    ''' value: 1 is round, 2 is day, 3 is month and 4 is week by week.
    ''' </summary>
    Private Sub Button_pointsround_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsround.Click
        Group_regular.Text = "Points - Round " & RoundNumber.ToString
        rtb_pointsround.BringToFront()
        CB_Pointsround.BringToFront()
        CB_Pointsround.Enabled = True
        Button_pointsround.Enabled = False
        Button_pointsday.Enabled = True
        Button_pointsmonth.Enabled = True
        Button_pointsWBW.Enabled = True
        ' The move button has empty text and is disabled here; the day view is the only place it
        ' is enabled.
        button_movepoints.Text = ""
        button_movepoints.Enabled = False
        PointsView = 1
    End Sub

    Private Sub Button_pointsday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsday.Click
        Group_regular.Text = "Points - Total for Day"
        rtb_pointsday.BringToFront()
        CB_Pointsday.BringToFront()
        CB_Pointsday.Enabled = True
        Button_pointsround.Enabled = True
        Button_pointsday.Enabled = False
        Button_pointsmonth.Enabled = True
        Button_pointsWBW.Enabled = True
        ' In the day view, the move button rolls day totals into the month through
        ' button_movepoints_Click.
        button_movepoints.Text = "Add to Month"
        button_movepoints.Enabled = True
        PointsView = 2
    End Sub

    Private Sub Button_pointsmonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsmonth.Click
        Group_regular.Text = "Points - Total for Month"
        rtb_pointsmonth.BringToFront()
        CB_Pointsmonth.BringToFront()
        CB_Pointsmonth.Enabled = True
        Button_pointsround.Enabled = True
        Button_pointsday.Enabled = True
        Button_pointsmonth.Enabled = False
        button_movepoints.Text = ""
        button_movepoints.Enabled = False
        Button_pointsWBW.Enabled = True
        PointsView = 3
    End Sub

    ''' <summary>
    ''' The week-by-week view disables all three combos, so no avatar can be picked for a change
    ''' while RTB_weekbyweek is in front.
    ''' </summary>
    Private Sub Button_pointsWBW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsWBW.Click
        Group_regular.Text = "Week By Week BackUp"
        RTB_weekbyweek.BringToFront()
        CB_Pointsmonth.Enabled = False
        CB_Pointsday.Enabled = False
        CB_Pointsround.Enabled = False
        Button_pointsround.Enabled = True
        Button_pointsday.Enabled = True
        Button_pointsmonth.Enabled = True
        Button_pointsWBW.Enabled = False
        button_movepoints.Text = ""
        button_movepoints.Enabled = False
        PointsView = 4
    End Sub

#End Region

#Region " Say Points "

    ''' <summary>
    ''' Announces the round board: a header, then each line of rtb_pointsround, then an end marker.
    ''' After each utterance it busy-waits until interval milliseconds have passed since that
    ''' utterance began, which spaces the messages out while holding the UI thread. It reads the box
    ''' text, so it speaks the order last displayed by ShowPointsround.
    ''' </summary>
    Private Function say_roundpoints()
        Dim elapsed As TimeSpan
        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
            Exit Function
        End If
        Dim notsaid As Integer = 1
        ' Fewer than 4 characters is treated as an empty board.
        If rtb_pointsround.TextLength < 4 Then
            MsgBox("Error, No Points to Say")
            Exit Function
        End If
        Dim lineEnd As Integer
        roundTimeStart = Now
        ' RoundNumber goes through TextBox1 to become text for the header.
        TextBox1.Text = RoundNumber
        Dim MyMsg As String = "Points For Round " & TextBox1.Text
        DapiSpeak(MyMsg, 10000)
        roundTimeNow = Now
        elapsed = roundTimeNow.Subtract(roundTimeStart)
        ' Busy-wait: polls Now until interval milliseconds have passed since roundTimeStart.
        Do While elapsed.TotalMilliseconds < interval
            roundTimeNow = Now
            elapsed = roundTimeNow.Subtract(roundTimeStart)
        Loop

        ' notsaid is the 1-based position of the next unread line. InStr finds that line's vbLf,
        ' Mid takes the characters before it, and notsaid moves past the LF. For "Bob =
        ' 5"+vbLf+"Al = 3"+vbLf (15 characters), the LF at 8 gives "Bob = 5" and notsaid 9; the LF
        ' at 15 gives "Al = 3" and notsaid 16, which ends the loop. This depends on every line
        ' ending in vbLf.
        While notsaid < rtb_pointsround.TextLength
            roundTimeStart = Now
            lineEnd = InStr(notsaid, rtb_pointsround.Text, vbLf)
            MyMsg = Mid(rtb_pointsround.Text, notsaid, lineEnd - notsaid)
            DapiSpeak(MyMsg, 10000)
            roundTimeNow = Now
            elapsed = roundTimeNow.Subtract(roundTimeStart)
            Do While elapsed.TotalMilliseconds < interval
                roundTimeNow = Now
                elapsed = roundTimeNow.Subtract(roundTimeStart)
            Loop
            ' Step over the LF so the next InStr starts at the following line.
            notsaid = lineEnd + 1
        End While
        MyMsg = " ++ End of Points ++ "
        DapiSpeak(MyMsg, 10000)
    End Function

    ''' <summary>
    ''' Same pacing and line walk as say_roundpoints, for rtb_pointsday with the day timing fields.
    ''' </summary>
    Private Function say_daypoints()
        Dim elapsed As TimeSpan
        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
            Exit Function
        End If
        Dim notsaid As Integer = 1
        If rtb_pointsday.TextLength < 4 Then
            MsgBox("Error, No Points to Say")
            Exit Function
        End If
        Dim lineEnd As Integer
        dayTimeStart = Now
        Dim MyMsg As String = "Points For Today"
        DapiSpeak(MyMsg, 10000)
        dayTimeNow = Now
        elapsed = dayTimeNow.Subtract(dayTimeStart)
        Do While elapsed.TotalMilliseconds < interval
            dayTimeNow = Now
            elapsed = dayTimeNow.Subtract(dayTimeStart)
        Loop

        While notsaid < rtb_pointsday.TextLength
            dayTimeStart = Now
            lineEnd = InStr(notsaid, rtb_pointsday.Text, vbLf)
            MyMsg = Mid(rtb_pointsday.Text, notsaid, lineEnd - notsaid)
            DapiSpeak(MyMsg, 10000)
            dayTimeNow = Now
            elapsed = dayTimeNow.Subtract(dayTimeStart)
            Do While elapsed.TotalMilliseconds < interval
                dayTimeNow = Now
                elapsed = dayTimeNow.Subtract(dayTimeStart)
            Loop
            notsaid = lineEnd + 1
        End While
        MyMsg = " ++ End of Points ++ "
        DapiSpeak(MyMsg, 10000)
    End Function

    ''' <summary>
    ''' Same pacing and line walk as say_roundpoints, for rtb_pointsmonth with the month timing
    ''' fields.
    ''' </summary>
    Private Function say_monthpoints()
        Dim elapsed As TimeSpan
        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
            Exit Function
        End If
        Dim notsaid As Integer = 1
        If rtb_pointsmonth.TextLength < 4 Then
            MsgBox("Error, No Points to Say")
            Exit Function
        End If
        Dim lineEnd As Integer
        monthTimeStart = Now
        Dim MyMsg As String = "Total Points for this Month"
        DapiSpeak(MyMsg, 10000)
        monthTimeNow = Now
        elapsed = monthTimeNow.Subtract(monthTimeStart)
        Do While elapsed.TotalMilliseconds < interval
            monthTimeNow = Now
            elapsed = monthTimeNow.Subtract(monthTimeStart)
        Loop

        While notsaid < rtb_pointsmonth.TextLength
            monthTimeStart = Now
            lineEnd = InStr(notsaid, rtb_pointsmonth.Text, vbLf)
            MyMsg = Mid(rtb_pointsmonth.Text, notsaid, lineEnd - notsaid)
            DapiSpeak(MyMsg, 10000)
            monthTimeNow = Now
            elapsed = monthTimeNow.Subtract(monthTimeStart)
            Do While elapsed.TotalMilliseconds < interval
                monthTimeNow = Now
                elapsed = monthTimeNow.Subtract(monthTimeStart)
            Loop
            notsaid = lineEnd + 1
        End While
        MyMsg = " ++ End of Points ++ "
        DapiSpeak(MyMsg, 10000)
    End Function

    ''' <summary>
    ''' Routes the announcement by PointsView. The form stays disabled for the whole run, including
    ''' the busy-wait loops, and view 4 says nothing.
    ''' </summary>
    Private Sub Button_saypoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_saypoints.Click
        Me.Enabled = False
        If PointsView = 1 Then
            say_roundpoints()
        End If
        If PointsView = 2 Then
            say_daypoints()
        End If
        If PointsView = 3 Then
            say_monthpoints()
        End If
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Rolls the current board up one level and then shows the target view: round into day here, or
    ''' day into month through Day_to_month.
    ''' </summary>
    Private Sub button_movepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_movepoints.Click
        If PointsView = 1 Then
            round_to_day()
            Button_pointsday.PerformClick()
        Else
            If PointsView = 2 Then
                Day_to_month()
                Button_pointsmonth.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, adds every non-empty round entry into the day board. An existing
    ''' day name gets the round points added, so day 10 plus round 4 gives 14. A new name takes the
    ''' first Nothing slot with its round points. The round arrays are then cleared, and
    ''' ReSort_Points redisplays and saves all three boards.
    ''' </summary>
    Private Function round_to_day()
        If MsgBox("Are You Sure you want to Move the Points to the Daily Total ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
        Else
            Exit Function
        End If
        For counter As Integer = 0 To myarround.Length - 1 Step 1
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarround.GetValue(counter)
            If tb_pointsmanual.Text = "" Then
            Else
                Dim nametadd As Integer = Array.IndexOf(myarrday, tb_pointsmanual.Text)
                If nametadd > -1 Then
                    ' Round points are added to the day points found at the matching index in the
                    ' day arrays.
                    Dim mystore As Integer = myarround2.GetValue(counter)
                    Dim mystore2 As Integer = CInt(myarrday2.GetValue(nametadd))
                    mystore = mystore + mystore2
                    myarrday2.SetValue(mystore, nametadd)
                Else
                    ' The new name goes into the first Nothing slot in the day names, and its
                    ' round points go into the same index in myarrday2, keeping the pair aligned.
                    nametadd = Array.IndexOf(myarrday, Nothing)
                    myarrday.SetValue(tb_pointsmanual.Text, nametadd)
                    Dim mystore As Integer = myarround2.GetValue(counter)
                    myarrday2.SetValue(mystore, nametadd)
                End If
            End If
        Next
        tb_pointsmanual.Clear()
        ' Array.Clear resets both round arrays after the merge, so their names read as empty and
        ' are skipped by ShowPointsround, and a second move cannot add the same points again.
        Array.Clear(myarround, 0, myarround.Length)
        Array.Clear(myarround2, 0, myarround2.Length)
        ReSort_Points()
    End Function
#End Region
End Class
