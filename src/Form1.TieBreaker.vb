' Runs a number-guessing tie-breaker over chat. It reads recent chat text through DapiGetText and
' takes each 1 to 100 number people ESP'd after the host's last prompt. Accepted entries go into
' the parallel arrays RoundNames and RoundPick, which every handler shares. When any
' CheckedListBox1 items are checked, only those people may enter; with none checked, everyone may.
' The other handlers first refresh entries by clicking Button_GetNumbers, then either list who may
' answer, remind or auto-fill those who have not, or draw the host's number and announce
' everyone's distance from it, closest first. Each spoken or ESP'd message is followed by a
' busy-wait until interval milliseconds have passed since it started, which spaces the messages
' out.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each start/now pair times one handler's waits. Start is taken just before a message is sent,
    ''' and now is polled until interval milliseconds separate the two.
    ''' </summary>
    Dim announceStart As Date
    Dim pickStart As Date
    Dim whoCanStart As Date
    Dim needsStart As Date
    Dim reminderStart As Date
    Dim autoFillStart As Date
    Dim dpListStart As Date
    Dim numbersNow As Date
    Dim pickNow As Date
    Dim whoCanNow As Date
    Dim needsNow As Date
    Dim reminderNow As Date
    Dim autoFillNow As Date
    Dim dpListNow As Date

    ''' <summary>
    ''' Leaves GetText and GetTextPick holding each speaker's latest valid number, then adds or
    ''' changes entries in RoundNames/RoundPick and rewrites RTB_TieBreaker. The other handlers call
    ''' it through PerformClick so they act on fresh entries.
    ''' </summary>
    Private Sub Button_GetNumbers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetNumbers.Click
        ''Reads in 1 line of Requested Numbers
        ''then the program looks for all ESP's from people giving a pick
        ''The program checks to see if a selection has already been ESP'ed if so, it allows a change to a name already there and the Override changes the number
        GB_TieBreaker.Enabled = False
        ' Clearing the scratch arrays stops speakers from an earlier read carrying over; a slot
        ' holding Nothing counts as free.
        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(GetTextPick, 0, GetTextPick.Length)
        ' A buffer of null characters, passed with its length, for DapiGetText to fill; the text
        ' it returns replaces RichTextBox1.
        Dim InputLine As String = New String(ControlChars.NullChar, 32678)
        RichTextBox1.Text = DapiGetText(InputLine, Len(InputLine), 1500)
        ' Fewer than 5 characters back is treated as a timeout, and no entries change.
        If RichTextBox1.TextLength < 5 Then
            MsgBox("DapiTimeOut... Please Try again")


        Else
            '' look for \n hostname: Please ESP....
            Dim b, x, k, l As Integer
            Dim c, d As String
            Dim f As TimeSpan
            x = 1
            ' Finds the host's own prompt. Only ESPs after its last occurrence are read, so
            ' numbers from an earlier round are ignored. Without any prompt, b is 1 and the whole
            ' text is scanned.
            k = InStr(x, RichTextBox1.Text, vbLf + hostname + ": Please ESP " + hostname + " a Number from 1 to 100 now", CompareMethod.Binary)
            ' Starting past each match lets the loop below advance to the next occurrence.
            b = k + 1
            If k > 0 Then
                Do While k > 0   ''Find Only last Instance.  Only using last Instance, dont process older 
                    k = InStr(b, RichTextBox1.Text, vbLf + hostname + ": Please ESP " + hostname + " a Number from 1 to 100 now", CompareMethod.Binary)
                    If k > 0 Then b = k + 1
                Loop
            Else
                b = 1
            End If

            ' Each pass handles one "ESP from name: text" line; b = 0 (no more ESP lines) or b
            ' past the end stops the loop.
            While b < RichTextBox1.TextLength And b > 0
                l = InStr(b, RichTextBox1.Text, vbLf + "ESP from ", CompareMethod.Binary)
                If l > 0 Then
                    ' Skips the line feed so l points at the E of "ESP from ".
                    l += 1
                    ''GetText is the speaker's name
                    x = InStr(l, RichTextBox1.Text, ": ", CompareMethod.Binary)
                    If x < 1 Then x = RichTextBox1.TextLength
                    ' The name sits between "ESP from " (9 characters) and ": ". For example, with
                    ' the E at 100 and ": " at 112, the name starts at 109 with length 112 - 100 -
                    ' 9 = 3, e.g. "Ann".
                    d = Mid(RichTextBox1.Text, l + 9, x - l - 9)
                    ' b moves to the end of this line, and the next search starts there. The last
                    ' line may have no line feed after it: b then moves past the end, and the While
                    ' condition ends the scan.
                    b = InStr(x, RichTextBox1.Text, vbLf, CompareMethod.Binary)
                    If b < 1 Then b = RichTextBox1.TextLength + 1
                    ' c is the rest of the line after ": ", e.g. "42" for "ESP from Ann: 42".
                    c = Mid(RichTextBox1.Text, x + 2, b - x - 2)
                    ' Lines without digits (MakeNumber gives 0) and numbers outside 1 to 100 are
                    ' dropped.
                    k = MakeNumber(c)
                    If k > 0 And k < 101 Then
                        ''GetTextPick is the # Requested
                        l = Array.IndexOf(GetText, d)
                        If l = -1 Then
                            ' A new speaker takes the first free slot, and the same index in
                            ' GetTextPick holds their number.
                            l = Array.IndexOf(GetText, Nothing)
                            GetText.SetValue(d, l)
                        End If
                        ''This insures the last ESP is used for a particular speaker
                        GetTextPick.SetValue(k, l)
                    End If
                Else
                    b = 0
                End If
            End While

            b = 0
            ' Second pass: for each speaker, decide eligibility, then accept, change or refuse
            ' their pick.
            Do While b < GetText.Length
                If GetText.GetValue(b) <> Nothing Then
                    d = GetText.GetValue(b)
                    x = 0
                    ' A speaker counts as checked only if their name is in TBArray(TBAN) and the
                    ' list item built as "prefix - name", with the prefix taken from
                    ' TBArray2(TBAN) at the same index, is checked.
                    If Array.IndexOf(TBArray(TBAN), d) > -1 Then   ''Check if in Checked Letters of Only Checked were Selected
                        l = Array.IndexOf(TBArray(TBAN), d)
                        c = TBArray2(TBAN).GetValue(l)
                        l = CheckedListBox1.Items.IndexOf(c + " - " + TBArray(TBAN).GetValue(l))
                        If CheckedListBox1.GetItemCheckState(l) = CheckState.Checked Then x = 1
                    End If
                    If CheckedListBox1.CheckedItems.Count = 0 Then x = 1  ''checks to see if nothing was checked, if so everyone can answer
                    If x = 1 Then
                        ''this loops back using settext to seperate from vars list
                        x = Array.IndexOf(RoundNames, d)
                        ' RichTextBox1 is reused to hold the pick as text for the messages; the
                        ' chat text read above is no longer needed.
                        RichTextBox1.Text = GetTextPick.GetValue(b)

                        If x > -1 Then
                            'I already have a name do we allow a change in pick?
                            If GetTextPick.GetValue(b) <> RoundPick.GetValue(x) Then
                                numbersStart = Now   ''Start Timer, use the 5000 speak command to time how long it takes to say
                                ' The new number differs from this speaker's own pick, so finding
                                ' it means someone else holds it; the old pick is then kept.
                                If Array.IndexOf(RoundPick, GetTextPick.GetValue(b)) > -1 Then
                                    ''new pick is already used so
                                    TB_Temp.Text = RoundPick.GetValue(x)
                                    DapiESP(d, "Your New Pick of " + RichTextBox1.Text + " Has Already been sent in, Your Number is still " + TB_Temp.Text, 5000)
                                Else
                                    RoundPick.SetValue(GetTextPick.GetValue(b), x)
                                    DapiESP(d, "Your Pick has been change to " + RichTextBox1.Text, 5000)
                                End If
                                numbersNow = Now        ''end timer and wait

                                f = numbersNow.Subtract(numbersStart)
                                ' Spins until interval milliseconds after numbersStart, even when
                                ' DapiESP returned sooner.
                                While f.TotalMilliseconds < interval
                                    numbersNow = Now
                                    f = numbersNow.Subtract(numbersStart)
                                End While

                            End If '' if pick are the same do nothing
                        Else
                            'No entry filled yet and put entry to array

                            numbersStart = Now
                            ' Picks are unique across the round. A number already in RoundPick is
                            ' refused, and the speaker stays out of RoundNames until they send
                            ' another.
                            If Array.IndexOf(RoundPick, GetTextPick.GetValue(b)) > -1 Then
                                ''pick already used
                                DapiESP(d, "Your Pick of " + RichTextBox1.Text + " Has Already been sent in, Please pick again", 5000)
                            Else
                                ' The first free name slot; RoundNames and RoundPick share
                                ' indices, so name and number are written at the same x.
                                x = Array.IndexOf(RoundNames, Nothing)
                                RoundPick.SetValue(GetTextPick.GetValue(b), x)
                                RoundNames.SetValue(d, x)
                                DapiESP(d, "Your Pick of " + RichTextBox1.Text + " Has been Accepted", 5000)

                            End If
                            numbersNow = Now         ''End Timer and wait
                            f = numbersNow.Subtract(numbersStart)
                            While f.TotalMilliseconds < interval
                                numbersNow = Now
                                f = numbersNow.Subtract(numbersStart)
                            End While

                        End If
                    End If
                End If
                b += 1
            Loop
            ' Sorts by name and moves each RoundPick value with its name, so the pairs stay
            ' aligned for every later lookup.
            Array.Sort(RoundNames, RoundPick)
            RTB_TieBreaker.Clear()
            b = 0
            Do While b < RoundNames.Length
                ' Free slots hold Nothing and are skipped in the display.
                If RoundNames.GetValue(b) <> Nothing Then
                    d = RoundNames.GetValue(b)
                    RTB_TieBreaker.AppendText(d + " - ")
                    RTB_TieBreaker.AppendText(RoundPick.GetValue(b))
                    RTB_TieBreaker.AppendText(vbNewLine)
                End If
                b += 1
            Loop

        End If
        GB_TieBreaker.Enabled = True
    End Sub

    Private Function MakeNumber(ByVal word As String) As Object
        Dim k, x As Integer
        Dim r As String
        For k = 1 To word.Length   'bound is length of string
            x = Asc(Mid(word, k, 1))
            If x > 47 And x < 58 Then
                r &= Mid(word, k, 1)
            End If
        Next
        ' More than 9 digits can overflow an Integer; such a number is no pick.
        If r = "" Or Len(r) > 9 Then

            Return 0
        Else
            Return r
        End If
    End Function

    ''' <summary>
    ''' Refreshes the entries, draws the host's number, and announces each entrant's distance from
    ''' it, nearest first.
    ''' </summary>
    Private Sub Button_PickNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PickNumber.Click
        Dim b, x, k, c As Integer
        Dim e1 As TimeSpan
        ' Runs Button_GetNumbers_Click first so late ESPs are entered before the draw. That
        ' handler re-enables the group box, which is why it is disabled again right after.
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim r As New Random
        ' After the refresh, GetText and GetTextPick are free to reuse as scratch for names and
        ' their distances.
        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(GetTextPick, 0, GetTextPick.Length)
        ' The upper bound of Random.Next is exclusive, so x is 1 to 100.
        x = r.Next(1, 101)
        TB_Temp.Text = x
        pickStart = Now
        DapiSpeak("The Host picks " + TB_Temp.Text, 5000)
        pickNow = Now
        e1 = pickNow.Subtract(pickStart)
        While e1.TotalMilliseconds < interval
            pickNow = Now
            e1 = pickNow.Subtract(pickStart)
        End While
        b = 0
        Do While b < RoundNames.Length
            If RoundNames.GetValue(b) <> Nothing Then
                c = RoundPick.GetValue(b) - x
                ' Absolute distance: a guess of 30 against the host's 45 gives c = -15, c*c = 225,
                ' so k = 15.
                k = Math.Sqrt(c * c)
                c = Array.IndexOf(GetText, Nothing)
                GetText.SetValue(RoundNames.GetValue(b), c)
                GetTextPick.SetValue(k, c)
            End If
            b += 1
        Loop
        ' Sorting distances ascending carries the names along, so the closest guess is announced
        ' first.
        Array.Sort(GetTextPick, GetText)
        b = 0
        Do While b < GetText.Length
            If GetText.GetValue(b) <> Nothing Then
                ' Looks up the entrant's own guess in the round arrays for the message.
                x = Array.IndexOf(RoundNames, GetText.GetValue(b))
                TB_Temp.Text = RoundPick.GetValue(x)
                RichTextBox1.Text = GetTextPick.GetValue(b)
                pickStart = Now

                ' A distance of 0 means the guess matched the host's number exactly.
                If GetTextPick.GetValue(b) = 0 Then

                    DapiSpeak(GetText.GetValue(b) + " Got it Spot On WTG !!", 5000)
                Else
                    DapiSpeak(GetText.GetValue(b) + " Was '" + RichTextBox1.Text + "' Away, with a guess of " + TB_Temp.Text, 5000)
                End If
                pickNow = Now
                e1 = pickNow.Subtract(pickStart)
                While e1.TotalMilliseconds < interval
                    pickNow = Now
                    e1 = pickNow.Subtract(pickStart)
                End While

            End If
            b += 1
        Loop
        ' A closing line, also followed by a wait, marks the end of the announcements.
        pickStart = Now
        DapiSpeak(" ++ End of List ++ ", 5000)
        pickNow = Now
        e1 = pickNow.Subtract(pickStart)
        While e1.TotalMilliseconds < interval
            pickNow = Now
            e1 = pickNow.Subtract(pickStart)
        End While
        GB_TieBreaker.Enabled = True

    End Sub

    ''' <summary>
    ''' Each change of selection flips the selected item's check state, which decides who may
    ''' answer.
    ''' </summary>
    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        If CheckedListBox1.SelectedIndex > -1 Then
            If CheckedListBox1.GetItemCheckState(CheckedListBox1.SelectedIndex) = CheckState.Checked Then
                CheckedListBox1.SetItemChecked(CheckedListBox1.SelectedIndex, False)
            Else
                CheckedListBox1.SetItemChecked(CheckedListBox1.SelectedIndex, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Speaks who may answer: either each checked item's name, with its prefix removed by
    ''' ReturnAvieName, or "Everyone May Answer" when nothing is checked. EndList = 0 adds the
    ''' closing line; any other value leaves it out, but the wait after it still runs. Returns no
    ''' value.
    ''' </summary>
    Private Function WhoCan(ByVal EndList As Integer) As Object
        Dim x As Integer
        Dim f As TimeSpan
        GB_TieBreaker.Enabled = False
        If CheckedListBox1.CheckedItems.Count > 0 Then
            whoCanStart = Now
            DapiSpeak("Only The Following People May Answer", 5000)
            whoCanNow = Now
            f = whoCanNow.Subtract(whoCanStart)
            While f.TotalMilliseconds < interval
                whoCanNow = Now
                f = whoCanNow.Subtract(whoCanStart)
            End While


            ' x starts at 0, the Integer default, and walks every list item.
            While x < CheckedListBox1.Items.Count ''seccond check
                If CheckedListBox1.GetItemCheckState(x) = CheckState.Checked Then
                    whoCanStart = Now
                    DapiSpeak(ReturnAvieName(CheckedListBox1.Items.Item(x)), 5000)
                    whoCanNow = Now
                    f = whoCanNow.Subtract(whoCanStart)
                    While f.TotalMilliseconds < interval
                        whoCanNow = Now
                        f = whoCanNow.Subtract(whoCanStart)
                    End While
                End If
                x += 1
            End While
            whoCanStart = Now
            If EndList = 0 Then DapiSpeak(" ++ End Of List ++ ", 5000)
            whoCanNow = Now
            f = whoCanNow.Subtract(whoCanStart)
            While f.TotalMilliseconds < interval
                whoCanNow = Now
                f = whoCanNow.Subtract(whoCanStart)
            End While

        Else
            whoCanStart = Now
            DapiSpeak("Everyone May Answer", 5000)
            whoCanNow = Now
            f = whoCanNow.Subtract(whoCanStart)
            While f.TotalMilliseconds < interval
                whoCanNow = Now
                f = whoCanNow.Subtract(whoCanStart)
            End While

        End If
        GB_TieBreaker.Enabled = True
    End Function

    ''' <summary>
    ''' Speaks the names of checked people who have no entry in RoundNames yet. y records whether
    ''' anyone was named, which chooses the closing message. Button_PickNumber is enabled
    ''' afterwards.
    ''' </summary>
    Private Sub Button_NeedsToAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NeedsToAnswer.Click
        Dim x, y As Integer
        Dim f As TimeSpan
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        If CheckedListBox1.CheckedItems.Count > 0 Then
            needsStart = Now
            DapiSpeak("Checking Who Still needs to Send in a Number", 5000)
            needsNow = Now
            f = needsNow.Subtract(needsStart)
            While f.TotalMilliseconds < interval
                needsNow = Now
                f = needsNow.Subtract(needsStart)
            End While

            While x < CheckedListBox1.Items.Count ''seccond check+
                If CheckedListBox1.GetItemCheckState(x) = CheckState.Checked Then
                    ' Entries are stored under the bare name, so the list item's "prefix - " part
                    ' is removed before the lookup.
                    If Array.IndexOf(RoundNames, ReturnAvieName(CheckedListBox1.Items.Item(x))) = -1 Then
                        y = 1
                        needsStart = Now
                        DapiSpeak(ReturnAvieName(CheckedListBox1.Items.Item(x)), 5000)
                        needsNow = Now
                        f = needsNow.Subtract(needsStart)
                        While f.TotalMilliseconds < interval
                            needsNow = Now
                            f = needsNow.Subtract(needsStart)
                        End While

                    End If
                End If
                x += 1
            End While
            needsStart = Now
            If y > 0 Then
                DapiSpeak(" ++ End Of List ++ ", 5000)
            Else
                DapiSpeak("Everyone has Sent in a Number", 5000)
            End If
            needsNow = Now
            f = needsNow.Subtract(needsStart)
            While f.TotalMilliseconds < interval
                needsNow = Now
                f = needsNow.Subtract(needsStart)
            End While

        Else
            MsgBox("No Selected Avatars - Everyone can answer")
        End If
        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True
    End Sub

    ''' <summary>
    ''' Only button states change here. The action buttons are disabled, and the list and
    ''' Button_StartTie are enabled again; RoundNames and RoundPick are left as they are.
    ''' </summary>
    Private Sub Button_ReSetTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ReSetTie.Click
        Button_PickNumber.Enabled = False
        Button_ListWhoCanAnswer.Enabled = False
        Button_GetNumbers.Enabled = False
        Button_NeedsToAnswer.Enabled = False
        CheckedListBox1.Enabled = True
        Button_StartTie.Enabled = True

    End Sub

    ''' <summary>
    ''' Passing 0 makes the spoken list end with its closing line.
    ''' </summary>
    Private Sub Button_ListWhoCanAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListWhoCanAnswer.Click
        WhoCan(0)

    End Sub

    ''' <summary>
    ''' Works like Button_NeedsToAnswer_Click, but each missing person gets a private ESP reminder
    ''' instead of a spoken name, and the outcome is shown in a message box.
    ''' </summary>
    Private Sub MI_WhoNeedsToAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_WhoNeedsToAnswer.Click
        Dim x, y As Integer
        Dim f As TimeSpan
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        If CheckedListBox1.CheckedItems.Count > 0 Then
            While x < CheckedListBox1.Items.Count ''seccond check

                If CheckedListBox1.GetItemCheckState(x) = CheckState.Checked Then

                    If Array.IndexOf(RoundNames, ReturnAvieName(CheckedListBox1.Items.Item(x))) = -1 Then
                        y = 1
                        reminderStart = Now
                        DapiESP(ReturnAvieName(CheckedListBox1.Items.Item(x)), "TieBreaker - Please ESP me a Number between 1 & 100", 5000)
                        reminderNow = Now
                        f = reminderNow.Subtract(reminderStart)
                        While f.TotalMilliseconds < interval
                            reminderNow = Now
                            f = reminderNow.Subtract(reminderStart)
                        End While

                    End If
                End If
                x += 1
            End While
            If y <> 1 Then
                MsgBox("Everyone has Answered")
            End If
        Else
            MsgBox("No Selected Avatars - Everyone can answer")
        End If
        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns the text after the first " - " of a list item. In "A - Jane" the separator starts at
    ''' 2, so Mid from 5 gives "Jane".
    ''' </summary>
    Private Function ReturnAvieName(ByVal aviename As String) As Object
        Dim x
        x = InStr(aviename, " - ")
        ReturnAvieName = Mid(aviename, x + 3)
    End Function

    ''' <summary>
    ''' Gives every checked person without an entry a random unused number through AutoGenPic and
    ''' announces each one. It then redraws RTB_TieBreaker from the sorted arrays, even when nothing
    ''' is checked.
    ''' </summary>
    Private Sub MI_AutoFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_AutoFill.Click
        Dim x, y As Integer
        Dim Avie As String
        Dim f As TimeSpan
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        If CheckedListBox1.CheckedItems.Count > 0 Then
            autoFillStart = Now
            DapiSpeak("Checking Who Hasn't Sent in a Number & AutoGenerating", 5000)
            autoFillNow = Now
            f = autoFillNow.Subtract(autoFillStart)
            While f.TotalMilliseconds < interval
                autoFillNow = Now
                f = autoFillNow.Subtract(autoFillStart)
            End While
            While x < CheckedListBox1.Items.Count ''seccond check
                If CheckedListBox1.GetItemCheckState(x) = CheckState.Checked Then
                    Avie = ReturnAvieName(CheckedListBox1.Items.Item(x))
                    If Array.IndexOf(RoundNames, Avie) = -1 Then
                        y = 1
                        autoFillStart = Now
                        ' The entry is stored before the announcement is spoken.
                        AutoGenPic(Avie)
                        DapiSpeak(Avie + " Has not answered and a Number has been randomly picked for them", 5000)
                        autoFillNow = Now
                        f = autoFillNow.Subtract(autoFillStart)
                        While f.TotalMilliseconds < interval
                            autoFillNow = Now
                            f = autoFillNow.Subtract(autoFillStart)
                        End While
                    End If
                End If
                x += 1
            End While
            autoFillStart = Now
            If y > 0 Then
                DapiSpeak(" ++ End Of List ++ ", 5000)
            Else
                DapiSpeak("Everyone has Already Sent in a Number", 5000)
            End If
            autoFillNow = Now
            f = autoFillNow.Subtract(autoFillStart)
            While f.TotalMilliseconds < interval
                autoFillNow = Now
                f = autoFillNow.Subtract(autoFillStart)
            End While
        Else
            MsgBox("No Selected Avatars - Everyone can answer")
        End If
        Array.Sort(RoundNames, RoundPick)
        RTB_TieBreaker.Clear()
        x = 0
        Do While x < RoundNames.Length
            If RoundNames.GetValue(x) <> Nothing Then
                Avie = RoundNames.GetValue(x)
                RTB_TieBreaker.AppendText(Avie + " - ")
                RTB_TieBreaker.AppendText(RoundPick.GetValue(x))
                RTB_TieBreaker.AppendText(vbNewLine)
            End If
            x += 1
        Loop
        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True
    End Sub

    ''' <summary>
    ''' Draws 1 to 100 until the number is not yet in RoundPick, which keeps picks unique. It then
    ''' stores the name and number at the first free slot of RoundNames, so the parallel arrays stay
    ''' aligned.
    ''' </summary>
    Private Function AutoGenPic(ByVal Avie As String) As Object
        Dim x, y As Integer
        Dim r As New Random
        x = r.Next(1, 101)
        Do While Array.IndexOf(RoundPick, x) > -1
            x = r.Next(1, 101)
        Loop
        y = Array.IndexOf(RoundNames, Nothing)
        RoundNames.SetValue(Avie, y)
        RoundPick.SetValue(x, y)
    End Function

    ''' <summary>
    ''' Counts the filled slots of AlreadyWon and remembers the last one. The count chooses a
    ''' single-winner sentence, a spoken list, or a message box when there are none.
    ''' </summary>
    Private Sub MI_AllDps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_AllDps.Click
        Dim count, y, last As Integer
        Dim name As String
        Dim f As TimeSpan
        count = 0
        last = 0
        y = 0
        While y < AlreadyWon.Length
            If AlreadyWon.GetValue(y) <> Nothing Then
                count += 1
                last = y
            End If
            y += 1
        End While
        If count = 1 Then
            DapiSpeak("Todays DP winner was " + CStr(AlreadyWon.GetValue(last)), 5000)

        ElseIf count > 1 Then

            ' Only the spoken names are followed by a wait; the header and closing lines are not.
            DapiSpeak(" * The following have won a DP this hour * ", 5000)
            y = 0
            Do While y < AlreadyWon.Length
                If AlreadyWon.GetValue(y) <> Nothing Then
                    dpListStart = Now
                    name = AlreadyWon.GetValue(y).ToString
                    DapiSpeak(name, 5000)
                    dpListNow = Now
                    f = dpListNow.Subtract(dpListStart)
                    While f.TotalMilliseconds < interval
                        dpListNow = Now
                        f = dpListNow.Subtract(dpListStart)
                    End While

                End If
                y += 1
            Loop
            DapiSpeak(" * End of List * ", 5000)
        Else
            MsgBox("Error, no one has won a DP yet")
        End If

    End Sub

End Class
