''' <summary>
''' Checks how question letters are drawn from the letter odds and how whispered answers are matched
''' against them. SetOdds turns the odds controls into a multiset of letter slots. Generate draws
''' the question from those slots, and GetAnswers accepts only answers whose words start with the
''' question letters in order, with punctuation allowed only when add-ons are on.
''' </summary>
Public Class LetterTests
    Inherits AcroTest

    ''' <summary>
    ''' Zeroes every odds control, then adds one per character, with "*" meaning the wild control.
    ''' For example, "QQZ*" gives Q 2, Z 1 and wild 1, which is four slots in all.
    ''' </summary>
    Private Sub SetOdds(odds As String)
        Form.MenuItem1.PerformClick()
        For Each odd As NumericUpDown In Form.GB_LetterOdds.Controls.OfType(Of NumericUpDown)()
            odd.Value = 0
        Next
        For Each letter As Char In odds
            Dim odd As NumericUpDown = If(letter = "*"c, Form.NUD_Wild, CType(Form.GB_LetterOdds.Controls("NUD_" & letter), NumericUpDown))
            odd.Value += 1
        Next
        Form.Button3.PerformClick()
    End Sub

    <Fact>
    Public Sub GenerateDrawsEachSlotOfTheOddsOnce()
        SetOdds("QQZ*")
        Form.NUDNoOfLetters.Value = 4
        Form.Button_Generate.PerformClick()
        ' Sorting the drawn letters gives exactly the four slots, so each slot is used once and
        ' none is repeated.
        Assert.Equal("*QQZ", String.Concat(Form.CB_Question.Text.OrderBy(Function(c) c)))
        Form.NUDNoOfLetters.Value = 5
        Form.Button_Generate.PerformClick()
        ' Five letters cannot be drawn from four slots, so Generate refuses and shows this box.
        Assert.Equal({"Error, Too Many letters compaired to 'Letter Odds'"}, Boxes)
    End Sub

    <Fact>
    Public Sub AnswersMustStartWithTheLettersInOrder()
        StartRound("A*C")
        ' Only P1 and P2 fit "A*C". The others fail on word order, too few or too many words, a
        ' double space, or a hyphen or underscore while add-ons are off.
        Whisper("P1: Ant Zoo Cat", "P2: ant yak cow", "P3: Cat Zoo Ant", "P4: Ant Zoo", "P5: Ant Zoo Cat Dog",
                "P6: Ant  Zoo Cat", "P7: Arm Yew Cap-like", "P8: Ape_ Yam Cod")
        Form.Button_GetAnswers.PerformClick()
        Assert.Equal({"ant yak cow", "Ant Zoo Cat"}, Form.ListBoxAnswers.Items.Cast(Of String)())
        For Each player As String In {"P3", "P4", "P5", "P6", "P7", "P8"}
            Assert.Equal(1, Room().Split(ChrW(10)).Count(Function(l) l.StartsWith("ESP to " & player & ": Im sorry ") AndAlso l.EndsWith("is an Invalid Answer, Please try again")))
        Next
        ' With add-ons on, the same punctuated answers are accepted as long as each word still
        ' starts with the right letter.
        Form.CB_AddOns.Checked = True
        Whisper("P7: Arm Yew Cap-like", "P8: Ape_ Yam Cod", "P9: Arm Yew Cap*~")
        Form.Button_GetAnswers.PerformClick()
        Assert.Equal({"ant yak cow", "Ant Zoo Cat", "Ape_ Yam Cod", "Arm Yew Cap*~", "Arm Yew Cap-like"}, Form.ListBoxAnswers.Items.Cast(Of String)())
    End Sub
End Class
