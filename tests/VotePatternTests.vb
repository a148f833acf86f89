''' <summary>
''' Checks the voting-pattern view: each voter's "Round n - author" history is shown, said or
''' whispered to the chosen player, and the menu item stays disabled until the view is closed.
''' </summary>
Public Class VotePatternTests
    Inherits AcroTest

    <Fact>
    Public Sub VotingPatternShowsSaysAndWhispersAVotersPattern()
        ToVote("AB", "Ann: Ant Bee", "Bob: Arm Box")
        Whisper("Ann: 2", "Bob: 1")
        ToScore()
        ' MenuItem4 opens the view and stays disabled until Button1 closes it.
        Form.MenuItem4.PerformClick()
        Assert.False(Form.MenuItem4.Enabled)
        Assert.Equal({"Ann", "Bob"}, Form.LB_VotePattern.Items.Cast(Of String)())
        Form.LB_VotePattern.SelectedItem = "Ann"
        ' Ann voted 2, Bob's "Arm Box", in round 1. TrimEnd drops the line ending the box adds.
        Assert.Equal("Round 1 - Bob", Form.RTB_VotePattern.Text.TrimEnd(ChrW(13), ChrW(10)))
        Form.Button2.PerformClick()
        Form.Button4.PerformClick()
        Said("Host: Round 1 - Bob", "ESP to Ann: Round 1 - Bob")
        ' Whispering the pattern does not leave the macro whisper box CheckBox2 checked.
        Assert.False(Form.CheckBox2.Checked)
        Form.Button1.PerformClick()
        Assert.True(Form.MenuItem4.Enabled)
    End Sub
End Class
