''' <summary>
''' Checks a tie breaker run. Checked players from the points board send numbers from 1 to 100. A
''' repeated number is refused, a missing one can be filled at random and a player can change a
''' pick. Once the host picks, each player is told how far away they were, closest first, and
''' resetting clears the picks for a new run.
''' </summary>
Public Class TieBreakerTests
    Inherits AcroTest

    ''' <summary>
    ''' Reads a player's number from the "Name - n" line in RTB_TieBreaker.
    ''' </summary>
    Private Function Pick(player As String) As Integer
        Return CInt(Form.RTB_TieBreaker.Lines.Single(Function(l) l.StartsWith(player & " - ")).Substring(player.Length + 3))
    End Function

    <Fact>
    Public Sub TieBreakerTakesPicksFromTheCheckedPlayersAndSaysHowFarEachWas()
        Form.Button_start.PerformClick()
        Add("Ann", 5)
        Add("Bob", 5)
        Add("Cy", 3)
        Form.Button_TieBreaker.PerformClick()
        ' Board items read "points - name", and their order is not fixed, so they are sorted
        ' before comparing.
        Dim board As String() = Form.CheckedListBox1.Items.Cast(Of String)().ToArray()
        Assert.Equal({"3 - Cy", "5 - Ann", "5 - Bob"}, board.OrderBy(Function(b) b))
        Form.CheckedListBox1.SetItemChecked(Array.IndexOf(board, "5 - Ann"), True)
        Form.CheckedListBox1.SetItemChecked(Array.IndexOf(board, "5 - Bob"), True)
        Form.Button_StartTie.PerformClick()
        Said("Host: Starting New TieBreaker", "Host: Only The Following People May Answer", "Host: Ann", "Host: Bob",
             "Host: Please ESP Host a Number from 1 to 100 now")
        Assert.Equal(0, Count("Host: Cy"))
        Assert.False(Form.CheckedListBox1.Enabled)

        ' Cy was not checked and gets no reply. Ann's pick ends at 17, so Bob's later 17 is
        ' refused as already sent.
        Whisper("Ann: 42", "Ann: 17", "Cy: 50")
        Form.Button_GetNumbers.PerformClick()
        Whisper("Bob: 17")
        Form.Button_GetNumbers.PerformClick()
        Said("ESP to Ann: Your Pick of 17 Has been Accepted", "ESP to Bob: Your Pick of 17 Has Already been sent in, Please pick again")
        Assert.Equal(1, Count("ESP to Ann: Your Pick of 17 Has been Accepted"))
        Assert.DoesNotContain("ESP to Cy", Room())
        Assert.Equal({"Ann - 17"}, Form.RTB_TieBreaker.Lines.Where(Function(l) l <> ""))

        Form.Button_NeedsToAnswer.PerformClick()
        Form.MI_WhoNeedsToAnswer.PerformClick()
        Said("Host: Checking Who Still needs to Send in a Number", "Host: Bob", "Host:  ++ End Of List ++ ",
             "ESP to Bob: TieBreaker - Please ESP me a Number between 1 & 100")
        ' Auto Fill gives Bob a random number that is not Ann's 17.
        Form.MI_AutoFill.PerformClick()
        Said("Host: Bob Has not answered and a Number has been randomly picked for them")
        Dim auto As Integer = Pick("Bob")
        Assert.NotEqual(17, auto)
        ' Ann changes to 30, or to 31 if Bob was given 30, so the two picks never match.
        Dim ann As Integer = If(auto = 30, 31, 30)
        Whisper("Ann: " & ann)
        Form.Button_GetNumbers.PerformClick()
        Said("ESP to Ann: Your Pick has been change to " & ann)

        Form.Button_PickNumber.PerformClick()
        Dim host As Integer = CInt(Text.RegularExpressions.Regex.Match(Room(), "Host: The Host picks (\d+)").Groups(1).Value)
        Dim lines As String() = Room().Split(ChrW(10))
        Dim told As New List(Of Integer)
        Dim picks As New Dictionary(Of String, Integer) From {{"Ann", ann}, {"Bob", Pick("Bob")}}
        For Each pick As KeyValuePair(Of String, Integer) In picks
            Dim away As Integer = Math.Abs(pick.Value - host)
            ' Each guess maps to the exact line expected: "Spot On" when the distance is 0,
            ' otherwise its distance and guess. An index of -1 means the line was not said.
            told.Add(Array.IndexOf(lines, "Host: " & If(away = 0, pick.Key & " Got it Spot On WTG !!", pick.Key & " Was '" & away & "' Away, with a guess of " & pick.Value)))
        Next
        Assert.DoesNotContain(-1, told)
        ' The closest guess is read first.
        If Math.Abs(picks("Ann") - host) <> Math.Abs(picks("Bob") - host) Then
            Assert.Equal(told(0) < told(1), Math.Abs(picks("Ann") - host) < Math.Abs(picks("Bob") - host))
        End If

        Form.Button_ListWhoCanAnswer.PerformClick()
        Assert.Equal(2, Count("Host: Only The Following People May Answer"))
        ' Reset makes the player list editable again and stops number taking until Start Tie is
        ' pressed.
        Form.Button_ReSetTie.PerformClick()
        Assert.True(Form.Button_StartTie.Enabled)
        Assert.True(Form.CheckedListBox1.Enabled)
        Assert.False(Form.Button_GetNumbers.Enabled)
        Form.Button_StartTie.PerformClick()
        ' A last whisper without a line feed is still read. Only Ann's new 42 is shown because the
        ' reset cleared the earlier picks.
        File.AppendAllText("vzchat.txt", "ESP from Ann: 42")
        Form.Button_GetNumbers.PerformClick()
        Assert.Equal({"Ann - 42"}, Form.RTB_TieBreaker.Lines.Where(Function(l) l <> ""))
        Form.Button_ExitTie.PerformClick()
        Assert.False(Form.GB_TieBreaker.Enabled)
    End Sub
End Class
