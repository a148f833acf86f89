' Keeps player point tallies in paired arrays, where one array holds names and the parallel one
' holds counts at the same index. Round points are merged into day points, and day points into
' month points; each merge is followed by ReSort_Points. It also draws a random player from the
' day list who has not yet won, speaks stored multi-line macros one line at a time, saves and
' loads macros in a marker-delimited text file, and starts new game rounds. Spoken output is paced
' by busy-wait loops of interval milliseconds, and the form is disabled while those loops run.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Start and PauseTime time the pauses in Button_DP_Click, while Starttime and Currenttime time
    ''' the pauses in SayMacro.
    ''' </summary>
    Dim Start As Date
    Dim Starttime As Date
    Dim Currenttime As Date
    Dim PauseTime As Date
    ''' <summary>
    ''' Addedtime stamps the header written to the week-by-week log when day points move to the
    ''' month.
    ''' </summary>
    Dim Addedtime As Date


#Region "PointsSubs"
    ''' <summary>
    ''' Adds each round entry (myarround name, myarround2 count) into the day arrays. A name already
    ''' present has its count summed, so round ("Ann",3) plus day ("Ann",5) leaves 8. A new name
    ''' needs a Nothing slot in myarrday.
    ''' </summary>
    Private Function roundtoday2()
        Dim r As Integer
        Dim XI As Integer
        Dim Tempvalue As Integer
        Dim NewValue As Integer

        For r = 0 To myarround.Length - 1
            ' The name passes through tb_pointsmanual, so an unused array slot reads back as ""
            ' and is skipped.
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarround.GetValue(r)
            If tb_pointsmanual.Text = "" Then GoTo skip4
            XI = Array.IndexOf(myarrday, tb_pointsmanual.Text)
            If XI > -1 Then
                NewValue = myarround2.GetValue(r)
                Tempvalue = myarrday2.GetValue(XI)
                NewValue = NewValue + Tempvalue
                myarrday2.SetValue(NewValue, XI)
            Else
                ' The name and its count go into the same free index, which keeps myarrday and
                ' myarrday2 aligned.
                XI = Array.IndexOf(myarrday, Nothing) 'find the first empty position
                myarrday.SetValue(tb_pointsmanual.Text, XI)
                NewValue = myarround2.GetValue(r)
                myarrday2.SetValue(NewValue, XI)
            End If
skip4:
        Next
        tb_pointsmanual.Clear()
        ReSort_Points()

    End Function

    ''' <summary>
    ''' Runs only after a Yes answer. It logs the day text to RTB_weekbyweek, merges the day arrays
    ''' into the month arrays the same way roundtoday2 merges round into day, then empties the day
    ''' arrays.
    ''' </summary>
    Private Function Day_to_month()
        Dim XI As Integer
        Dim Tempvalue As Integer
        Dim NewValue As Integer
        XI = MsgBox("Are You Sure you want to Move the Points to the Monthly Total ?", MsgBoxStyle.YesNo)
        If XI = MsgBoxResult.Yes Then

            ' Day text of three characters or fewer is treated as having no points, so no log
            ' entry is written.
            If rtb_pointsday.TextLength > 3 Then
                Addedtime = Now
                RTB_weekbyweek.AppendText("=========Week by Week Points============")
                RTB_weekbyweek.AppendText(ControlChars.NewLine)
                RTB_weekbyweek.AppendText("====== Added on " & Addedtime & " ======")
                RTB_weekbyweek.AppendText(ControlChars.NewLine)
                RTB_weekbyweek.AppendText(rtb_pointsday.Text)
            End If

            For r As Integer = 0 To myarrday.Length - 1
                tb_pointsmanual.Clear()
                tb_pointsmanual.Text = myarrday.GetValue(r)
                If tb_pointsmanual.Text = "" Then GoTo skip5

                XI = Array.IndexOf(myarrmonth, tb_pointsmanual.Text)
                If XI > -1 Then
                    NewValue = myarrday2.GetValue(r)
                    Tempvalue = myarrmonth2.GetValue(XI)
                    NewValue = NewValue + Tempvalue
                    myarrmonth2.SetValue(NewValue, XI)
                Else
                    XI = Array.IndexOf(myarrmonth, Nothing) 'find the first empty position
                    myarrmonth.SetValue(tb_pointsmanual.Text, XI)
                    NewValue = myarrday2.GetValue(r)
                    myarrmonth2.SetValue(NewValue, XI)
                End If
skip5:
            Next
            tb_pointsmanual.Clear()
            ' The day arrays are cleared only after the merge, so a later move cannot add the same
            ' day points to the month twice.
            Array.Clear(myarrday, 0, myarrday.Length)
            Array.Clear(myarrday2, 0, myarrday2.Length)
            ReSort_Points()

        End If

    End Function

    Private Sub Button_Loadpoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Loadpoints.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        OpenFileDialog1.DefaultExt = "*.hps"
        OpenFileDialog1.Filter = "Fenbedex's RTW Points Files|*.hps"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK And OpenFileDialog1.FileName.Length > 0 Then
            loadpointsfile(OpenFileDialog1.FileName)
        End If
    End Sub

    Private Sub Button_savepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_savepoints.Click
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.DefaultExt = "*.hps"
        SaveFileDialog1.Filter = "Fenbedex's RTW Points Files|*.hps"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK And SaveFileDialog1.FileName.Length > 0 Then
            savePointsfile(SaveFileDialog1.FileName)
            ' Saved is set only when a file name was confirmed and the save ran.
            Saved = "yes"
        End If
    End Sub
#End Region

#Region "MacroSubs"
    ''' <summary>
    ''' Speaks each non-empty line of the macro in the given slot. When CheckBox2 is checked and
    ''' TextBox2 has text, each line goes through DapiESP to that name instead of DapiSpeak. After
    ''' each line it waits interval milliseconds. Every exit passes through skip24, which re-enables
    ''' the form.
    ''' </summary>
    Private Function SayMacro(ByVal MacroNo As Integer)
        Me.Enabled = False
        Dim loops As Integer
        Dim running As Integer
        Dim macrotext As String
        If MacroArray.GetValue(MacroNo) = Nothing Then
            MsgBox("No Macro to Say")
            GoTo skip24
        End If
        macrotext = MacroArray.GetValue(MacroNo)
        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
            GoTo skip24
        End If
        ' running is the 1-based start of the current line and loops is the position of the next
        ' LF, or 0 when none remains. Seeding loops with 2 lets the loop be entered.
        running = 1
        loops = 2
        Do While (loops > 0) And (running < (macrotext.Length + 1))
            loops = InStr(running, macrotext, ControlChars.Lf)
            If loops > 0 Then
                ' An LF found right at running gives a zero-length line, so blank lines are not
                ' spoken.
                If (loops - (running)) > 0 Then
                    Starttime = Now()

                    If CheckBox2.Checked = False Or TextBox2.TextLength < 1 Then
                        DapiSpeak(Mid(macrotext, running, loops - running), 10000)
                    Else
                        DapiESP(TextBox2.Text, Mid(macrotext, running, loops - running), 10000)
                    End If

                    Currenttime = Now()
                    ' The wait spins on the UI thread until interval milliseconds have passed
                    ' since the line was sent.
                    Do While (Currenttime.Subtract(Starttime).TotalMilliseconds < interval)
                        Currenttime = Now()
                    Loop
                End If
            Else
                If Mid(macrotext, running, 1) = ControlChars.Lf Then
                    GoTo skip22
                End If
                Starttime = Now()

                If CheckBox2.Checked = False Or TextBox2.TextLength < 1 Then
                    DapiSpeak(Mid(macrotext, running), 10000)
                Else
                    DapiESP(TextBox2.Text, Mid(macrotext, running), 10000)
                End If

                Currenttime = Now()
                Do While (Currenttime.Subtract(Starttime).TotalMilliseconds < interval)
                    Currenttime = Now()
                Loop
skip22:
            End If
            ' For "Hi", LF, "Yo": the loop speaks "Hi" (1..2), moves running to 4, finds no LF,
            ' and speaks "Yo" from the tail branch. loops is then 0, so the loop ends.
            running = loops + 1
        Loop

skip24:
        Me.Enabled = True
    End Function


    Private Function SaveMacrostofile(ByVal filename As String) As System.Object
        Dim value As Integer
        Dim nextend As String = "0"
        Dim action As String

        While value < MacroArray.Length
            action += "@~@" & nextend & "@~@"
            If MacroArray.GetValue(value) = Nothing Then
                action += "Macro " & nextend
            Else
                action += MacroArray.GetValue(value)
            End If
            value += 1
            nextend = value
        End While
        nextend = value
        action += "@~@" & nextend & "@~@"

        Dim fileout As New System.IO.FileStream(filename, IO.FileMode.Create)
        Dim pointswrite As New System.IO.StreamWriter(fileout)
        pointswrite.WriteLine(action)
        pointswrite.Close()
        fileout.Close()
    End Function

    Private Function LoadMacrosFromfile(ByVal filename As String) As System.Object
        Dim value As Integer = 0
        Dim nextend As String = "1"
        Dim running As Integer = 1
        Dim loops As Integer
        Dim strLen As Integer
        Dim myfile As New System.IO.FileStream(filename, IO.FileMode.Open)
        Dim mystreamer As New System.IO.StreamReader(myfile)
        Dim action As String = mystreamer.ReadToEnd
        mystreamer.Close()
        myfile.Close()
        Dim Search As String = "@~@" & nextend & "@~@"

        loops = InStr(running, action, Search)
        strLen = Search.Length

        While value < MacroArray.Length
            MacroArray.SetValue(Mid(action, running + strLen, loops - running - strLen), value)
            value += 1
            nextend = value + 1
            ' strLen is taken before Search moves on, so it measures the marker just passed: 7 for
            ' "@~@9@~@", then 8 for "@~@10@~@". That length is then skipped at running.
            strLen = Search.Length
            Search = "@~@" & nextend & "@~@"
            running = loops
            loops = InStr(running, action, Search)
        End While

        ' Setting NumericUpDown2 only raises ValueChanged if the value changes, so the editor text
        ' and caption are also set directly for when it was already 1.
        NumericUpDown2.Value = 1
        RichTextBox2.Text = MacroArray.GetValue(1)
        GroupBox_Macro.Text = "Macro 1"

        SetMacroToolTips()
    End Function

    ''' <summary>
    ''' Returns the first line of the macro, cut to 30 characters. "Hello", LF, "World" gives
    ''' "Hello", since InStr finds LF at 6. A leading LF gives a single space, and an empty macro
    ''' gives "MacroEmpty".
    ''' </summary>
    Private Function ToolTipText(ByVal MacroNo As Integer)
        Dim valuein As String
        Dim place As Integer
        valuein = MacroArray.GetValue(MacroNo)
        place = InStr(valuein, ControlChars.Lf)
        ' An LF beyond position 30 means the first line is longer than 30 characters, so only 30
        ' are kept.
        If place > 30 Then
            ToolTipText = Mid(valuein, 1, 30)
        ElseIf place <> 0 Then

            If place = 1 Then
                ToolTipText = " "
            Else
                ToolTipText = Mid(valuein, 1, place - 1)
            End If

        Else
            If valuein.Length > 30 Then
                ToolTipText = Mid(valuein, 1, 30)
            ElseIf valuein.Length > 0 Then
                ToolTipText = valuein
            Else
                ToolTipText = "MacroEmpty"
            End If
        End If
    End Function
#End Region

#Region "Macro Button Subs"
    Private Sub MenuItemEditMacros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemEditMacros.Click
        GroupBox_Macro.BringToFront()
        GroupBox_Macro.Enabled = True
        GB_LetterOdds.Enabled = False
    End Sub
    Private Sub Button_MacroExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_MacroExit.Click
        Group_regular.BringToFront()
        GroupBox_Macro.Enabled = False
    End Sub

    ''' <summary>
    ''' Buttons 1 to 10 map to slots 1 to 10, so slot 0 appears on no button.
    ''' </summary>
    Private Function SetMacroToolTips()
        ToolTip1.SetToolTip(Button_macro1, ToolTipText(1))
        ToolTip1.SetToolTip(Button_macro2, ToolTipText(2))
        ToolTip1.SetToolTip(Button_macro3, ToolTipText(3))
        ToolTip1.SetToolTip(Button_macro4, ToolTipText(4))
        ToolTip1.SetToolTip(Button_macro5, ToolTipText(5))
        ToolTip1.SetToolTip(Button_macro6, ToolTipText(6))
        ToolTip1.SetToolTip(Button_macro7, ToolTipText(7))
        ToolTip1.SetToolTip(Button_macro8, ToolTipText(8))
        ToolTip1.SetToolTip(Button_macro9, ToolTipText(9))
        ToolTip1.SetToolTip(Button_macro10, ToolTipText(10))
    End Function

    ''' <summary>
    ''' Stores the editor text into the slot chosen by NumericUpDown2, then rewrites the whole array
    ''' to ACROmacro.file under recoverpath, so each save persists all slots.
    ''' </summary>
    Private Sub Button_SaveMacros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SaveMacros.Click
        Dim xx As Integer = NumericUpDown2.Value
        MacroArray.SetValue(RichTextBox2.Text, xx)
        SaveMacrostofile(recoverpath + "\ACROmacro.file")
        SetMacroToolTips()
    End Sub

    ''' <summary>
    ''' Draws a player from the day list who is not in AlreadyWon. If everyone has been drawn, it
    ''' offers to clear AlreadyWon. It announces the winner, records them, then restores the day
    ''' arrays to descending point order.
    ''' </summary>
    Private Sub Button_DP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DP.Click
        Me.Enabled = False
        Dim draw As New Random
        Dim draw2 As Integer
        Dim r2 As Integer
        Dim r3 As Integer
        If rtb_pointsday.TextLength < 3 Then
            MsgBox("Error No Winners to Draw From")
            GoTo skip32
        End If

        draw2 = 0
        r2 = 0

        ' Finding the first named entry not in AlreadyWon sets r2 to 1 as a flag. Setting r to the
        ' array length ends the scan early.
        For r As Integer = 0 To myarrday.Length - 1
            If (Array.IndexOf(AlreadyWon, myarrday.GetValue(r)) = -1) And (Not (myarrday.GetValue(r) = Nothing)) Then
                r = myarrday.Length
                r2 = 1
            End If
        Next
        If r2 = 0 Then
            Dim resetReply As Object
            resetReply = MsgBox("All current Players have been called" & ControlChars.Lf & "Do you wish to Reset ?", MsgBoxStyle.YesNo)
            If resetReply = MsgBoxResult.Yes Then
                Start = Now()
                Array.Clear(AlreadyWon, 0, AlreadyWon.Length)
                DapiSpeak("Everyone Called, Resetting List", 10000)
                r2 = 1
                PauseTime = Now()
                Do While (PauseTime.Subtract(Start).TotalMilliseconds < interval)
                    PauseTime = Now()
                Loop
            End If
        End If

        If r2 = 1 Then
            ' Sorting by name carries each count with its name. Nothing sorts before any string,
            ' so empty slots gather at the start, which the skip at 332 relies on.
            Array.Sort(myarrday, myarrday2)

            Start = Now()
            DapiSpeak("Drawing a Player at Random...", 10000)

            ' draw2 is between 1 and 9999 and says how many eligible names to step over, cycling
            ' through the list.
            draw2 = draw.Next(1, 10000)
            r2 = 0
            r3 = -1
            ' For eligible names at indices 7, 8 and 9 and a draw2 of 5, the walk counts 7, 8, 9,
            ' wraps around, then counts 7 and 8, so index 8 wins.
            Do While r2 < draw2
                r3 = r3 + 1
                If r3 = myarrday.Length Then
                    r3 = 0
                End If

                ' Landing on an empty slot jumps past the whole leading block of Nothing entries.
                ' If every slot is empty, that lands on the length, and the check at 336 resets it
                ' to 0.
                If (myarrday.GetValue(r3) = Nothing) Then
                    r3 = Array.LastIndexOf(myarrday, Nothing) + 1
                End If

                If r3 >= myarrday.Length Then
                    r3 = 0
                End If

                If (Not (myarrday.GetValue(r3) = Nothing)) And (Array.IndexOf(AlreadyWon, myarrday.GetValue(r3)) = -1) Then
                    r2 = r2 + 1
                End If
            Loop

            PauseTime = Now()
            ' The pause is timed from the announcement, so time spent in the draw loop counts
            ' toward interval.
            Do While (PauseTime.Subtract(Start).TotalMilliseconds < interval)
                PauseTime = Now()
            Loop
            Me.TextBox1.Text = myarrday.GetValue(r3)
            ' The winner goes into the first free AlreadyWon slot, which keeps them out of later
            ' draws until a reset.
            draw2 = Array.IndexOf(AlreadyWon, Nothing)
            AlreadyWon.SetValue(myarrday.GetValue(r3), draw2)
            DapiESP(Me.TextBox1.Text, "WTG, you have been drawn", 10000)
            DapiSpeak("The Winner Is - " & TextBox1.Text, 10000)
            ' Sorting by count and then reversing both arrays gives descending points with the
            ' names still paired to their counts.
            Array.Sort(myarrday2, myarrday)
            Array.Reverse(myarrday)
            Array.Reverse(myarrday2)
        End If

skip32:
        Me.Enabled = True
    End Sub


    ''' <summary>
    ''' Loads the slot numbered by the spinner into the editor and shows that number in the caption.
    ''' </summary>
    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        Dim xx As Integer = NumericUpDown2.Value

        RichTextBox2.Text = MacroArray.GetValue(xx)
        GroupBox_Macro.Text = "Macro " & xx
    End Sub

    ''' <summary>
    ''' Each macro button speaks the slot of the same number.
    ''' </summary>
    Private Sub Button_macro1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro1.Click
        SayMacro(1)
    End Sub
    Private Sub Button_macro2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro2.Click
        SayMacro(2)
    End Sub
    Private Sub Button_macro3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro3.Click
        SayMacro(3)
    End Sub
    Private Sub Button_macro4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro4.Click
        SayMacro(4)
    End Sub
    Private Sub Button_macro5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro5.Click
        SayMacro(5)
    End Sub
    Private Sub Button_macro6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro6.Click
        SayMacro(6)
    End Sub
    Private Sub Button_macro7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro7.Click
        SayMacro(7)
    End Sub
    Private Sub Button_macro8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro8.Click
        SayMacro(8)
    End Sub
    Private Sub Button_macro9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro9.Click
        SayMacro(9)
    End Sub
    Private Sub Button_macro10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro10.Click
        SayMacro(10)
    End Sub
#End Region

#Region "Game Subs"
    ''' <summary>
    ''' The form stays disabled while GetAnswers runs, so the button cannot be clicked again until
    ''' it returns.
    ''' </summary>
    Private Sub Button_GetAnswers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetAnswers.Click
        Me.Enabled = False
        GetAnswers()
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Starts the next round only when CB_Question holds a value other than the "Question"
    ''' placeholder. It clears the answer, vote and round-point arrays, announces the round, sets
    ''' GameStage to 1, says the letters, and restarts the round time with Timer2.
    ''' </summary>
    Private Sub Button_NextRound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NextRound.Click
        Me.Enabled = False
        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
            GoTo skip50
        End If

        If (CB_Question.Text <> "") And (CB_Question.Text <> "Question") Then
            'next round
            RoundNumber = RoundNumber + 1

            'Clear Answers
            Array.Clear(Answers, 0, Answers.Length)
            Array.Clear(Avie, 0, Avie.Length)
            Array.Clear(AvieVote, 0, AvieVote.Length)
            Array.Clear(AvieNameVote, 0, AvieNameVote.Length)

            'Clear Points
            Array.Clear(myarround, 0, myarround.Length)
            Array.Clear(myarround2, 0, myarround2.Length)
            ReSort_Points()

            'Clear Listbox's
            ListBoxAnswers.Items.Clear()
            ListBoxRejected.Items.Clear()

            'say starting round no of
            DapiSpeak("Starting Round " & RoundNumber.ToString & " of " & NUD_NoOfRounds.Value.ToString, 10000)

            If PointsView = 1 Then Group_regular.Text = "Points - Round " & RoundNumber.ToString

            CB_Question.Enabled = False
            Button_NextRound.Enabled = False
            Button_SayQuestion.Enabled = True
            Button_GetAnswers.Enabled = True
            Button_CountDown.Enabled = True
            GameStage = 1

            'say Letter
            SayLetters()
            ListBoxAnswers.BringToFront()
            CB_Question.Enabled = False
            Button_Generate.Enabled = False
            NUDNoOfLetters.Enabled = False

            'reset and start timers
            LableRoundTime.Text = 0
            Timer2.Enabled = True

        Else
            'no question ( or letter ) set
            MsgBox("Error No Letters Set")
        End If
        ' The backup is written whether or not a round started, but an early exit through skip50
        ' bypasses it.
        SaveBackUp()
skip50:
        Me.Enabled = True
    End Sub


#End Region

End Class
