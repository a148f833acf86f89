' Runs the answer and vote phases of a round-based chat game by parsing chat text fetched into
' RichTextBox1, where each player line reads 'ESP from name: text'. SayLetters announces the round
' and its answer rule, GetAnswers collects answers posted after the latest round start line,
' ListPhrases reads them out numbered from 1, and GetVotes turns later lines into votes that index
' that numbered list. Answers are held in the parallel arrays Avie and Answers, with the player
' name and the normalized text at the same index; ListBoxAnswers shows the raw text, and
' LB_Deleted logs answers that were replaced. ListBoxRejected records each name-answer line
' already handled so that rescans do not repeat messages, and ListPhrases clears it for use during
' voting. Votes are kept in the parallel arrays AvieNameVote and AvieVote.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Function GetAnswers()


        Dim StartNumber As Integer
        Dim LastNumber As Integer
        Dim textPosition As Integer

        Dim AvieName As String
        Dim Answer As String
        Dim NewPosition As Integer
        Dim ListItem As Integer
        Dim EndOfNewposition As Integer
        Dim waitStart As Date
        Dim waitNow As Date
        Dim Diff As TimeSpan

        ' When the check fails, nothing is read or changed and the function returns at once.
        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
            Exit Function
        End If
        RichTextBox1.Clear()
        ' The chat text is fetched into RichTextBox1 by passing a null-filled buffer string, its
        ' length and 1500; every later search works on this copy, so what the box shows is exactly
        ' what is parsed.
        RichTextBox1.Text = DapiGetText(New String(ControlChars.NullChar, 32678), Len(New String(ControlChars.NullChar, 32678)), 1500)
        ' Fewer than 5 characters counts as a failed grab. Answering Yes calls GetAnswers again
        ' recursively, and either way this call then ends without parsing.
        If RichTextBox1.TextLength < 5 Then
            If MsgBox("DapiTimeOut - No Text Grabbed, Do you want to Try Again ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                GetAnswers()
            End If
            Exit Function
        End If
        ' TextBox1 holds the round number so it can be spliced into the search string below.
        TextBox1.Text = RoundNumber
        textPosition = 1
        StartNumber = 1

        ' Finds the last 'Starting Round' line posted by hostname for this round: each hit moves
        ' textPosition one past it, and the search repeats until InStr returns 0. With hits at 120
        ' and 900, textPosition ends at 901; with no hit it stays 1, so the whole text is scanned.
        Do Until StartNumber <= 0
            StartNumber = InStr(textPosition, RichTextBox1.Text, vbLf & hostname & ": Starting Round " & TextBox1.Text)
            If StartNumber > 0 Then
                textPosition = StartNumber + 1
            End If
        Loop
        ' Each pass handles one 'ESP from name: text' line. textPosition only moves forward, and
        ' it is set to 0 when no ESP line remains, which ends the loop.
        Do Until textPosition >= RichTextBox1.TextLength Or textPosition <= 0
            StartNumber = InStr(textPosition, RichTextBox1.Text, "ESP from ")
            If StartNumber > 0 Then
                'determine the end of the line
                LastNumber = InStr(StartNumber, RichTextBox1.Text, ": ")
                ' If no ': ' follows the ESP marker, the rest of the text is taken as the name.
                If LastNumber < 1 Then
                    LastNumber = RichTextBox1.TextLength
                End If
                ' Resuming just past ': ' means a later search cannot find the 'ESP from ' of this
                ' same line again.
                textPosition = LastNumber + 1
                'Grab the avie name into Avie
                AvieName = Mid(RichTextBox1.Text, StartNumber + 9, LastNumber - StartNumber - 9)
                ' The name is the text between 'ESP from ' (9 characters) and ': '; the answer
                ' starts 2 characters after ': ' and stops before the next line feed. For 'ESP
                ' from Bob: big ugly dog', the name is 'Bob' and the answer is 'big ugly dog'.
                StartNumber = InStr(LastNumber, RichTextBox1.Text, vbLf)
                ' The last line may have no line feed after it; it then runs to the end of the text.
                If StartNumber < 1 Then StartNumber = RichTextBox1.TextLength + 1
                'Grab the Answer
                Answer = Mid(RichTextBox1.Text, LastNumber + 2, StartNumber - LastNumber - 2)
                'First 4 parts are for SINGLE players not MULTI
                If (Array.IndexOf(Avie, AvieName) = -1 Or RB_Multi.Checked = True) Then
                    'Answer is a valid answer
                    If CheckValid(Answer) = True Then
                        'Answer is unique
                        If (Array.IndexOf(Answers, Removepunctuation(Answer))) = -1 Then
                            'avie has not been deleted from the answers before
                            If LB_Deleted.Items.IndexOf(Answer & " - " & AvieName) = -1 Then
                                'Answer has passed all texts so far
                                NewPosition = Array.IndexOf(Avie, Nothing)
                                ' This is reached when the player has no slot yet or Multi is on,
                                ' and the answer passed CheckValid, is not already held in
                                ' normalized form, and this exact answer-name pair was not
                                ' replaced before. The new player takes the first empty (Nothing)
                                ' slot of Avie, and the normalized answer goes to Answers at the
                                ' same index.
                                Avie.SetValue(AvieName, NewPosition)
                                Answers.SetValue(Removepunctuation(Answer), NewPosition)
                                ListBoxAnswers.Items.Add(Answer)

                                If CB_ConfirmAcro.Checked = True Then
                                    ' The busy loop below spins until interval milliseconds have
                                    ' passed since just before DapiESP was called, so the call's
                                    ' own time counts toward the wait. With interval 2000 and a
                                    ' call taking 500 ms, it spins about 1500 ms more. The same
                                    ' pattern follows every message in this file.
                                    waitStart = Now
                                    DapiESP(AvieName, "Your Acro of ''" & Answer & "'' Has Been Accepted", 10000)
                                    waitNow = Now
                                    Diff = waitNow.Subtract(waitStart)
                                    Do Until Diff.TotalMilliseconds >= interval
                                        waitNow = Now
                                        Diff = waitNow.Subtract(waitStart)
                                    Loop

                                End If

                                ' ListBoxRejected records every handled 'name - answer' line,
                                ' accepted or not, so a rescan of the same chat text on a later
                                ' call finds the pair here and sends no second message.
                                ListBoxRejected.Items.Add(AvieName & " - " & Answer)

                            End If
                        Else
                            'Answer has been send in before

                            'List of ''Rejects'
                            If ListBoxRejected.Items.IndexOf(AvieName & " - " & Answer) = -1 Then
                                ' The normalized answer is already held; ListItem is the slot
                                ' holding it, and it is used to see whether that slot's owner is
                                ' this same player.
                                ListItem = Array.IndexOf(Answers, Removepunctuation(Answer))
                                If Avie.GetValue(ListItem) = AvieName Then
                                    'the answer has been sent in by this person before
                                    If LB_Deleted.Items.IndexOf(Answer & " - " & AvieName) = -1 Or NewAnswer2(Answer, LastNumber) = True Then
                                        ' The player resent their own answer, perhaps with
                                        ' different punctuation or case, and either it was never
                                        ' replaced or NewAnswer2 finds no later copy. The loop
                                        ' removes the first displayed entry whose normalized text
                                        ' matches the slot, logs it in LB_Deleted as 'entry -
                                        ' name' and drops its ListBoxRejected record. It then
                                        ' jumps the index to Count so the loop stops after that
                                        ' one removal.
                                        EndOfNewposition = 0
                                        Do While EndOfNewposition < ListBoxAnswers.Items.Count
                                            If Removepunctuation(ListBoxAnswers.Items.Item(EndOfNewposition)) = Answers.GetValue(ListItem) Then
                                                LB_Deleted.Items.Add(ListBoxAnswers.Items.Item(EndOfNewposition) + " - " + Avie.GetValue(ListItem))
                                                If ListBoxRejected.Items.IndexOf(Avie.GetValue(ListItem) + " - " + ListBoxAnswers.Items.Item(EndOfNewposition)) > -1 Then
                                                    ListBoxRejected.Items.RemoveAt(ListBoxRejected.Items.IndexOf(Avie.GetValue(ListItem) + " - " + ListBoxAnswers.Items.Item(EndOfNewposition)))
                                                End If
                                                ListBoxAnswers.Items.RemoveAt(EndOfNewposition)
                                                EndOfNewposition = ListBoxAnswers.Items.Count
                                            End If
                                            EndOfNewposition = EndOfNewposition + 1
                                        Loop
                                        ' Answers is left as it is, since the normalized form did
                                        ' not change; only the displayed raw text is swapped.
                                        ListBoxAnswers.Items.Add(Answer)
                                        waitStart = Now
                                        DapiESP(AvieName, "Your Acro of ''" & Answer & "'' Has Been Corrected", 10000)
                                        waitNow = Now
                                        Diff = waitNow.Subtract(waitStart)
                                        Do Until Diff.TotalMilliseconds >= interval
                                            waitNow = Now
                                            Diff = waitNow.Subtract(waitStart)
                                        Loop

                                        ListBoxRejected.Items.Add(AvieName & " - " & Answer)
                                    End If
                                Else
                                    'unless the avie name is already in the list ''rejected answer''
                                    waitStart = Now
                                    ' Another player already holds this normalized answer, so the
                                    ' sender is told and the pair is recorded.
                                    DapiESP(AvieName, "Im sorry ''" & Answer & "'' Has already been sent in", 10000)
                                    waitNow = Now
                                    Diff = waitNow.Subtract(waitStart)
                                    Do Until Diff.TotalMilliseconds >= interval
                                        waitNow = Now
                                        Diff = waitNow.Subtract(waitStart)
                                    Loop
                                    ListBoxRejected.Items.Add(AvieName & " - " & Answer)
                                End If

                            End If
                        End If
                    Else
                        'Answer is Invalid

                        'List of ''Rejects'
                        If ListBoxRejected.Items.IndexOf(AvieName & " - " & Answer) = -1 Then
                            ' An answer that fails CheckValid gets one message per name-answer
                            ' pair, because of the ListBoxRejected check above.
                            waitStart = Now
                            DapiESP(AvieName, "Im sorry ''" & Answer & "'' is an Invalid Answer, Please try again", 10000)
                            waitNow = Now
                            Diff = waitNow.Subtract(waitStart)
                            Do Until Diff.TotalMilliseconds >= interval
                                waitNow = Now
                                Diff = waitNow.Subtract(waitStart)
                            Loop
                            ListBoxRejected.Items.Add(AvieName & " - " & Answer)
                        End If

                    End If

                Else 'ASSUME LAST CHANGE AND MULTIPLE

                    'avie can only change the last answer sent in ''rejected answer''
                    If RB_Last.Checked Then
                        'Answer is a valid answer
                        If CheckValid(Answer) = True Then
                            'Answer is unique
                            If (Array.IndexOf(Answers, Removepunctuation(Answer))) = -1 Then
                                'avie has not been deleted from the answers before
                                If LB_Deleted.Items.IndexOf(Answer & " - " & AvieName) = -1 Or NewAnswer1(AvieName, LastNumber) = True Then
                                    ' This is reached when the player already has a slot and Multi
                                    ' is off. Nothing happens unless Last is chosen, so in
                                    ' first-answer mode later lines from a known player are
                                    ' ignored without a message. In Last mode, a new unique valid
                                    ' answer replaces the player's old one in place: ListItem is
                                    ' their slot, and the old entry is removed and logged as in
                                    ' the correction path.
                                    ListItem = Array.IndexOf(Avie, AvieName)
                                    'Answer has NOT passed all test so far
                                    EndOfNewposition = 0
                                    Do While EndOfNewposition < ListBoxAnswers.Items.Count
                                        If Removepunctuation(ListBoxAnswers.Items.Item(EndOfNewposition)) = Answers.GetValue(ListItem) Then
                                            LB_Deleted.Items.Add(ListBoxAnswers.Items.Item(EndOfNewposition) + " - " + Avie.GetValue(ListItem))
                                            If ListBoxRejected.Items.IndexOf(Avie.GetValue(ListItem) + " - " + ListBoxAnswers.Items.Item(EndOfNewposition)) > -1 Then
                                                ListBoxRejected.Items.RemoveAt(ListBoxRejected.Items.IndexOf(Avie.GetValue(ListItem) + " - " + ListBoxAnswers.Items.Item(EndOfNewposition)))
                                            End If
                                            ListBoxAnswers.Items.RemoveAt(EndOfNewposition)
                                            EndOfNewposition = ListBoxAnswers.Items.Count
                                        End If
                                        EndOfNewposition = EndOfNewposition + 1
                                    Loop

                                    ' Overwriting the player's own slot, rather than taking a new
                                    ' one, keeps one answer per player in Last mode.
                                    Answers.SetValue(Removepunctuation(Answer), ListItem)
                                    ListBoxAnswers.Items.Add(Answer)

                                    If CB_ConfirmAcro.Checked = True Then
                                        waitStart = Now
                                        DapiESP(AvieName, "Your Change of Acro ''" & Answer & "'' Has Been Accepted", 10000)
                                        waitNow = Now
                                        Diff = waitNow.Subtract(waitStart)
                                        Do Until Diff.TotalMilliseconds >= interval
                                            waitNow = Now
                                            Diff = waitNow.Subtract(waitStart)
                                        Loop

                                    End If

                                    ListBoxRejected.Items.Add(AvieName & " - " & Answer)

                                End If
                            Else
                                'Answer has been send in before
                                'List of ''Rejects'
                                If ListBoxRejected.Items.IndexOf(AvieName & " - " & Answer) = -1 Then
                                    ' This follows the same correction path as above when the
                                    ' player resent their own answer.
                                    ListItem = Array.IndexOf(Answers, Removepunctuation(Answer))
                                    If Avie.GetValue(ListItem) = AvieName Then
                                        'the answer has been sent in by this person before
                                        'NewAnswer2() gets the OLD acro then checks to see if #ListBoxText. '' is in the textbox before the position of the answer. 
                                        If LB_Deleted.Items.IndexOf(Answer & " - " & AvieName) = -1 Or NewAnswer2(Answer, LastNumber) = True Then
                                            EndOfNewposition = 0
                                            Do While EndOfNewposition < ListBoxAnswers.Items.Count
                                                If Removepunctuation(ListBoxAnswers.Items.Item(EndOfNewposition)) = Answers.GetValue(ListItem) Then
                                                    LB_Deleted.Items.Add(ListBoxAnswers.Items.Item(EndOfNewposition) + " - " + Avie.GetValue(ListItem))
                                                    If ListBoxRejected.Items.IndexOf(Avie.GetValue(ListItem) + " - " + ListBoxAnswers.Items.Item(EndOfNewposition)) > -1 Then
                                                        ListBoxRejected.Items.RemoveAt(ListBoxRejected.Items.IndexOf(Avie.GetValue(ListItem) + " - " + ListBoxAnswers.Items.Item(EndOfNewposition)))
                                                    Else
                                                        ' When the removed entry has no ListBoxRejected
                                                        ' record, its 'entry - name' text is shown in a
                                                        ' message box instead.
                                                        MsgBox(ListBoxAnswers.Items.Item(EndOfNewposition) + " - " + Avie.GetValue(ListItem))
                                                    End If
                                                    ListBoxAnswers.Items.RemoveAt(EndOfNewposition)
                                                    EndOfNewposition = ListBoxAnswers.Items.Count
                                                End If
                                                EndOfNewposition = EndOfNewposition + 1
                                            Loop
                                            ListBoxAnswers.Items.Add(Answer)
                                            waitStart = Now
                                            DapiESP(AvieName, "Your Acro of ''" & Answer & "'' Has Been Corrected", 10000)
                                            waitNow = Now
                                            Diff = waitNow.Subtract(waitStart)
                                            Do Until Diff.TotalMilliseconds >= interval
                                                waitNow = Now
                                                Diff = waitNow.Subtract(waitStart)
                                            Loop
                                            ListBoxRejected.Items.Add(AvieName & " - " & Answer)
                                        End If
                                    Else
                                        ' Another player holds this answer. The sender is told
                                        ' their answer is unchanged, unless this pair is in
                                        ' LB_Deleted and NewAnswer1 finds the player's current
                                        ' answer sent again after this line.
                                        If LB_Deleted.Items.IndexOf(Answer & " - " & AvieName) = -1 Or NewAnswer1(AvieName, LastNumber) = True Then
                                            waitStart = Now
                                            DapiESP(AvieName, "Im sorry ''" & Answer & "'' Has already been sent in, your answer has not been changed", 10000)
                                            waitNow = Now
                                            Diff = waitNow.Subtract(waitStart)
                                            Do Until Diff.TotalMilliseconds >= interval
                                                waitNow = Now
                                                Diff = waitNow.Subtract(waitStart)
                                            Loop
                                            ListBoxRejected.Items.Add(AvieName & " - " & Answer)
                                        End If
                                        'unless the avie name is already in the list ''rejected answer''
                                    End If

                                End If
                            End If
                        Else
                            'Answer is Invalid

                            'List of ''Rejects'
                            If ListBoxRejected.Items.IndexOf(AvieName & " - " & Answer) = -1 Then
                                ' In Last mode an invalid answer leaves the player's existing slot
                                ' and listed answer untouched.
                                waitStart = Now
                                DapiESP(AvieName, "Im sorry ''" & Answer & "'' is Invalid, Your Answer has not been changed", 10000)
                                waitNow = Now
                                Diff = waitNow.Subtract(waitStart)
                                Do Until Diff.TotalMilliseconds >= interval
                                    waitNow = Now
                                    Diff = waitNow.Subtract(waitStart)
                                Loop
                                ListBoxRejected.Items.Add(AvieName & " - " & Answer)
                            End If

                        End If

                    End If

                End If
            Else
                ' When no further ESP line is found, 0 ends the scan loop.
                textPosition = 0
            End If


        Loop
        ' SaveBackUp runs once after the whole scan, not after each answer.
        SaveBackUp()
        LabelAcrosIn.Text = "Acro's Sent in - " & ListBoxAnswers.Items.Count.ToString


    End Function
    ''' <summary>
    ''' Tells whether a chat line at textplace is newer than the player's current answer. It takes
    ''' the player's slot, finds the first displayed entry matching that slot's normalized answer,
    ''' and searches from textplace for 'ESP from name: entry'. Found means the held answer was sent
    ''' at or after this line, so it returns False; not found returns True; an unknown player
    ''' returns False. textplace is the ': ' of the current line, so the current line itself is
    ''' never matched.
    ''' </summary>
    Private Function NewAnswer1(ByVal AvieName As String, ByVal textplace As Integer)

        Dim pos1 As Integer
        Dim pos As Integer
        pos1 = Array.IndexOf(Avie, AvieName)
        Dim newpos As Integer

        ' pos and newpos start at 0. On a match, pos jumps to Count to leave the loop, so newpos
        ' keeps the first match.
        While pos < ListBoxAnswers.Items.Count And pos1 > -1
            If Removepunctuation(ListBoxAnswers.Items.Item(pos)) = Answers.GetValue(pos1) Then
                newpos = pos
                pos = ListBoxAnswers.Items.Count
            End If
            pos = pos + 1
        End While
        If pos1 > -1 Then
            If InStr(textplace, RichTextBox1.Text, "ESP from " + Avie.GetValue(pos1) + ": " + ListBoxAnswers.Items.Item(newpos)) > 0 Then
                Return (False)
            Else
                Return (True)
            End If
        Else
            Return (False)
        End If
    End Function
    ''' <summary>
    ''' Runs the same test as NewAnswer1, but the slot is found from the normalized Phrase in
    ''' Answers, so the name checked is whichever player holds that answer.
    ''' </summary>
    Private Function NewAnswer2(ByVal Phrase As String, ByVal textplace As Integer)

        Dim pos1 As Integer
        Dim pos As Integer
        pos1 = Array.IndexOf(Answers, Removepunctuation(Phrase))
        Dim newpos As Integer

        While pos < ListBoxAnswers.Items.Count And pos1 > -1
            If Removepunctuation(ListBoxAnswers.Items.Item(pos)) = Answers.GetValue(pos1) Then
                newpos = pos
                pos = ListBoxAnswers.Items.Count
            End If
            pos = pos + 1
        End While
        If pos1 > -1 Then
            If InStr(textplace, RichTextBox1.Text, "ESP from " + Avie.GetValue(pos1) + ": " + ListBoxAnswers.Items.Item(newpos)) > 0 Then
                Return (False)
            Else
                Return (True)
            End If
        Else
            Return (False)
        End If
    End Function
    ''' <summary>
    ''' Normalizes an answer for comparison: the listed emote tags are removed, then only ASCII
    ''' letters, digits and spaces are kept, and the result is lowercased. 'Big, Ugly
    ''' &lt;grin&gt;Dog!' becomes 'big ugly dog'. An answer with nothing left returns a single
    ''' space, so all such answers compare equal to one another.
    ''' </summary>
    Private Function Removepunctuation(ByVal word As String)
        Dim letters As Integer
        Dim letter As Integer
        Dim newword As String


        letters = 1
        ' Tags are removed before the character filter, which would otherwise keep their letters;
        ' '<wave>' would leave 'wave'.
        word = Replace(word, "<relax>", "")
        word = Replace(word, "<grin>", "")
        word = Replace(word, "<sigh>", "")
        word = Replace(word, "<frown>", "")
        word = Replace(word, "<wave>", "")
        word = Replace(word, "<bow>", "")
        word = Replace(word, "<shrug>", "")
        word = Replace(word, "<present>", "")
        word = Replace(word, "<jump>", "")
        word = Replace(word, "<react>", "")

        While letters < word.Length + 1
            letter = Asc(Mid(word, letters, 1))

            ' Codes 65-90, 97-122 and 48-57 are A-Z, a-z and 0-9, and 32 is space; everything else
            ' is dropped.
            If (64 < letter And letter < 91) Or (96 < letter And letter < 123) Or (47 < letter And letter < 58) Or letter = 32 Then
                newword = newword & Mid(word, letters, 1)
            End If

            letters = letters + 1
        End While
        If newword = "" Then
            Return " "
        Else
            Return (LCase((newword)))
        End If

    End Function
    ''' <summary>
    ''' Extracts a vote number by keeping only the digits 0-9, in order, so 'vote 3!' gives '3' and
    ''' '1a2' gives '12'. When there are no digits it returns 0, which GetVotes rejects as a vote.
    ''' </summary>
    Private Function RemoveLetters(ByVal word As String)
        Dim letters As Integer
        Dim letter As Integer
        Dim newword As String


        letters = 1
        While letters < word.Length + 1
            letter = Asc(Mid(word, letters, 1))

            If (47 < letter And letter < 58) Then
                newword = newword & Mid(word, letters, 1)
            End If

            letters = letters + 1
        End While
        ' More than 9 digits can overflow an Integer; such a number is no vote.
        If newword = "" Or Len(newword) > 9 Then
            Return (0)
        Else
            Return (newword)
        End If

    End Function
    ''' <summary>
    ''' Reads the answers aloud in ListBoxAnswers order, numbered from 1, so a vote of n in GetVotes
    ''' maps to list index n-1. It then prompts for votes, clears ListBoxRejected so it can track
    ''' self-votes during voting, and enables the vote buttons.
    ''' </summary>
    Private Function ListPhrases()

        Dim counter As Integer
        Dim waitStart As Date
        Dim waitNow As Date
        Dim Diff As TimeSpan
        waitStart = Now
        DapiSpeak("There were " & ListBoxAnswers.Items.Count.ToString & " answers sent in", 10000)
        waitNow = Now
        Diff = waitNow.Subtract(waitStart)
        Do Until Diff.TotalMilliseconds >= interval
            waitNow = Now
            Diff = waitNow.Subtract(waitStart)
        Loop
        counter = 0

        'this reads out PHRASES and ANSWERS

        For counter = 1 To ListBoxAnswers.Items.Count
            waitStart = Now
            ' Numbers start at 1 while list indexes start at 0, hence counter - 1.
            DapiSpeak(counter.ToString + ".) - " + ListBoxAnswers.Items.Item(counter - 1), 10000)
            waitNow = Now
            Diff = waitNow.Subtract(waitStart)
            Do Until Diff.TotalMilliseconds >= interval
                waitNow = Now
                Diff = waitNow.Subtract(waitStart)
            Loop
        Next

        ' GetVotes searches for this exact text after hostname to find where votes begin, so this
        ' wording and that search string must match.
        DapiSpeak("Please Send In Your Vote Now", 10000)
        ListBoxRejected.Items.Clear()

        Button_GetVotes.Enabled = True
        Button_NotVoted.Enabled = True
        RichTextBox3.BringToFront()
        SaveBackUp()
    End Function
    ''' <summary>
    ''' Scans the chat after the last vote prompt, turns each ESP line into a number, and records
    ''' one vote per voter in AvieNameVote and AvieVote; a later vote from the same name overwrites
    ''' the earlier one.
    ''' </summary>
    Private Function GetVotes()

        Dim AvieName As String
        Dim Vote As Integer
        Dim Answer As Integer

        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
        Else
            RichTextBox1.Clear()
            RichTextBox1.Text = DapiGetText(New String(ControlChars.NullChar, 32678), Len(New String(ControlChars.NullChar, 32678)), 1500)
            If RichTextBox1.TextLength < 5 Then
                If MsgBox("DapiTimeOut - No Text Grabbed, Do you want to Try Again ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' On Yes, a nested call parses the text. When it returns, this call still goes
                    ' on to the sort, listing and count below.
                    GetVotes()
                End If
            Else
                TextBox1.Text = RoundNumber
                Dim textPosition As Integer
                Dim StartNumber As Integer
                Dim LastNumber As Integer


                ' Finds the last vote prompt from hostname and starts just past it; if there is
                ' none, the whole text is scanned from 1.
                StartNumber = InStr(1, RichTextBox1.Text, vbLf & hostname & ": Please Send In Your Vote Now")
                textPosition = StartNumber + 1
                If StartNumber > 0 Then
                    Do Until StartNumber <= 0
                        StartNumber = InStr(textPosition, RichTextBox1.Text, vbLf & hostname & ": Please Send In Your Vote Now")
                        If StartNumber > 0 Then
                            textPosition = StartNumber + 1
                        End If
                    Loop
                Else
                    textPosition = 1
                End If

                Do While textPosition < RichTextBox1.TextLength And textPosition > 0
                    StartNumber = InStr(textPosition, RichTextBox1.Text, "ESP from ")
                    If StartNumber > 0 Then
                        'determine the end of the line
                        LastNumber = InStr(StartNumber, RichTextBox1.Text, ": ")
                        If LastNumber < 1 Then
                            LastNumber = RichTextBox1.TextLength
                        End If
                        textPosition = LastNumber + 1
                        'Grab the avie name into Avie
                        AvieName = Mid(RichTextBox1.Text, StartNumber + 9, LastNumber - StartNumber - 9)
                        StartNumber = InStr(LastNumber, RichTextBox1.Text, vbLf)
                        If StartNumber < 1 Then StartNumber = RichTextBox1.TextLength + 1
                        'Grab the Answer
                        Vote = RemoveLetters(Mid(RichTextBox1.Text, LastNumber + 2, StartNumber - LastNumber - 2))

                        ' Only names that hold an answer slot may vote, and the number must be
                        ' from 1 to the answer count. With 5 answers, 5 selects index 4, while 0
                        ' (no digits) or 6 is ignored.
                        If Array.IndexOf(Avie, AvieName) > -1 And Vote - 1 < ListBoxAnswers.Items.Count And Vote > 0 Then
                            ' Selecting the item also changes the list's visible selection. Its
                            ' normalized text is then used to find the slot, and so the owner, of
                            ' the chosen answer.
                            ListBoxAnswers.SelectedIndex = Vote - 1
                            Answer = Array.IndexOf(Answers, Removepunctuation(ListBoxAnswers.SelectedItem))
                            If AvieName <> Avie.GetValue(Answer) Then
                                ' The voter's existing slot is reused; otherwise the first empty
                                ' one is taken.
                                Answer = Array.IndexOf(AvieNameVote, AvieName)
                                If Answer = -1 Then
                                    Answer = Array.IndexOf(AvieNameVote, Nothing)
                                    AvieNameVote.SetValue(AvieName, Answer)
                                End If
                                AvieVote.SetValue(Vote, Answer)
                            Else
                                ' ListBoxRejected holds names already warned, so each self-voter
                                ' gets one message per vote phase.
                                If ListBoxRejected.Items.IndexOf(AvieName) = -1 Then
                                    ListBoxRejected.Items.Add(AvieName)
                                    DapiESP(AvieName, "Error You can not vote for yourself", 10000)
                                End If
                            End If
                        End If
                    Else
                        textPosition = 0
                    End If
                Loop
            End If
        End If

        ' Array.Sort orders the names and moves each vote with its name, keeping the pairs
        ' aligned; empty (Nothing) names sort to the front. This runs even when no text was
        ' grabbed, so the display and count are rebuilt from the votes already stored.
        System.Array.Sort(AvieNameVote, AvieVote)
        RichTextBox3.Clear()


        For Answer = 0 To AvieNameVote.Length - 1
            If AvieNameVote.GetValue(Answer) <> Nothing Then
                RichTextBox3.AppendText(AvieNameVote.GetValue(Answer))
                RichTextBox3.AppendText(" - ")
                RichTextBox3.AppendText(AvieVote.GetValue(Answer))
                RichTextBox3.AppendText(vbCrLf)
            End If
        Next

        ' CountVotes is called after the sort, so it sees the sorted arrays.
        CountVotes()
        SaveBackUp()


    End Function

    ''' <summary>
    ''' Announces the round: a header with RoundNumber, the text in CB_Question, and then the answer
    ''' rule, with the same timed wait after each.
    ''' </summary>
    Private Function SayLetters()

        Dim Diff As TimeSpan
        Dim waitStart As Date
        Dim waitNow As Date
        waitStart = Now
        DapiSpeak("--- Letters for Round " & RoundNumber.ToString & " ---", 10000)
        waitNow = Now
        Diff = waitNow.Subtract(waitStart)
        Do Until Diff.TotalMilliseconds >= interval
            waitNow = Now
            Diff = waitNow.Subtract(waitStart)
        Loop
        waitStart = Now
        DapiSpeak(CB_Question.Text, 10000)
        waitNow = Now
        Diff = waitNow.Subtract(waitStart)
        Do Until Diff.TotalMilliseconds >= interval
            waitNow = Now
            Diff = waitNow.Subtract(waitStart)
        Loop

        waitStart = Now
        ' Last takes precedence over Multi. With neither checked, the first-answer rule is
        ' announced, which matches GetAnswers ignoring a known player's later lines.
        If RB_Last.Checked Then
            DapiSpeak("Only your Last answer counts", 10000)
        ElseIf RB_Multi.Checked Then
            DapiSpeak("Multiple Answers are enabled", 10000)
        Else
            DapiSpeak("Only your 1st answer counts", 10000)
        End If
        waitNow = Now
        Diff = waitNow.Subtract(waitStart)
        Do Until Diff.TotalMilliseconds >= interval
            waitNow = Now
            Diff = waitNow.Subtract(waitStart)
        Loop

    End Function

End Class
