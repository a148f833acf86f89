''' <summary>
''' Checks the four points tables (round, day, month and week-by-week) shown in Group_regular.
''' Points added go to whichever table is on view, and moving the day adds it to the month and logs
''' it week by week. Save Points writes round, daily and monthly sections that Load Points reads
''' back, also reading a week-by-week section, and DP and List Top Players draw on the day table.
''' </summary>
Public Class PointsTests
    Inherits AcroTest

    ''' <summary>
    ''' Drops carriage returns so expected text can be written with vbLf alone.
    ''' </summary>
    Private Shared Function Table(box As RichTextBox) As String
        Return box.Text.Replace(vbCr, "")
    End Function

    <Fact>
    Public Sub PointsTablesShowAddUpdateSayAndMoveTheDayToTheMonth()
        Form.Button_pointsday.PerformClick()
        Assert.Equal("Points - Total for Day", Form.Group_regular.Text)
        Assert.Equal("Add to Month", Form.button_movepoints.Text)
        Form.Button_pointsmonth.PerformClick()
        Assert.Equal("Points - Total for Month", Form.Group_regular.Text)
        ' Only the day view can move points, so the button is disabled in the month view.
        Assert.False(Form.button_movepoints.Enabled)
        Form.Button_pointsWBW.PerformClick()
        Assert.Equal("Week By Week BackUp", Form.Group_regular.Text)
        Assert.False(Form.CB_Pointsround.Enabled)
        Form.Button_pointsround.PerformClick()
        Assert.Equal("Points - Round 0", Form.Group_regular.Text)

        Add("Ann", 5)
        Add("Ann", 3)
        Form.CB_Pointsround.SelectedItem = "Ann"
        ' Adding to an existing player sums the points, 5 + 3 = 8. Selecting the player loads that
        ' total into NUD_pointschange.
        Assert.Equal(8D, Form.NUD_pointschange.Value)
        Form.NUD_pointschange.Value = 2
        ' Change points sets the total outright, so 8 becomes 2 rather than 10.
        Form.Button_changepoints.PerformClick()
        Form.Button_saypoints.PerformClick()
        Said("Host: Ann Has been added to this round with 5 Points", "Host: This Rounds Points for Ann have been Changed from 5 to 8",
             "Host: This Rounds Points for Ann have been Changed from 8 to 2", "Host: Points For Round 0", "Host: Ann = 2", "Host:  ++ End of Points ++ ")
        Assert.Equal("Ann = 2" & vbLf, Table(Form.rtb_pointsround))

        Form.Button_pointsday.PerformClick()
        Add("Bob", 4)
        Reply = "Yes"
        ' Moving adds the day into the month, empties the day, appends a dated block to the
        ' week-by-week table and switches the view to the month.
        Form.button_movepoints.PerformClick()
        Assert.Equal("Are You Sure you want to Move the Points to the Monthly Total ?", Boxes.Single())
        Assert.Equal("Bob = 4" & vbLf, Table(Form.rtb_pointsmonth))
        Assert.Equal("", Form.rtb_pointsday.Text)
        Assert.Matches("^=========Week by Week Points============\n====== Added on .* ======\nBob = 4\n$", Table(Form.RTB_weekbyweek))
        Assert.Equal("Points - Total for Month", Form.Group_regular.Text)
        ' The month is now on view, so Bob's 4 becomes 5 there. The change is written to
        ' ACROpoints.hps at once, yet Saved stays "no".
        Add("Bob", 1)
        Said("Host: Bob Has been added to Today with 4 Points", "Host: The Monthly Points for Bob have been Changed from 4 to 5")
        Assert.Contains("===========Monthly Points==============" & vbLf & "Bob = 5" & vbLf, File.ReadAllText("ACROpoints.hps"))
        Assert.Equal("no", Form1.Saved)
        Form.Button_pointsday.PerformClick()
        Reply = "OK"
        Form.Button_saypoints.PerformClick()
        ' The day table was emptied by the move, so there is nothing to say.
        Assert.Equal("Error, No Points to Say", Boxes.Last())
    End Sub

    <Fact>
    Public Sub SavePointsWritesWhatLoadPointsGetsBack()
        Add("Ann", 3)
        Form.Button_pointsday.PerformClick()
        Add("Bob", 4)
        Add("Cy", 12)
        Form.Button_pointsmonth.PerformClick()
        Add("Dee", 5)
        DialogFile = Path.Combine(Folder, "game.hps")
        Form.Button_savepoints.PerformClick()
        Assert.Equal("yes", Form1.Saved)
        ' Sections are written round, daily, monthly. Within a table the higher score comes first,
        ' so Cy's 12 is above Bob's 4.
        Assert.Equal("============Round Points===============" & vbLf & "Ann = 3" & vbLf &
                     "============Daily Points===============" & vbLf & "Cy = 12" & vbLf & "Bob = 4" & vbLf &
                     "===========Monthly Points==============" & vbLf & "Dee = 5" & vbLf, File.ReadAllText(DialogFile))
        Add("Eve", 1)
        ' Loading replaces the tables, so Eve's point, added after the save, is gone.
        Form.Button_Loadpoints.PerformClick()
        Assert.Equal("Ann = 3" & vbLf, Table(Form.rtb_pointsround))
        Assert.Equal("Cy = 12" & vbLf & "Bob = 4" & vbLf, Table(Form.rtb_pointsday))
        Assert.Equal("Dee = 5" & vbLf, Table(Form.rtb_pointsmonth))
    End Sub

    <Fact>
    Public Sub LoadPointsTakesEachSectionOfItsFormatAndRefusesOthers()
        DialogFile = Path.Combine(Folder, "old.hps")
        ' The round section is empty and the daily section lists Bob before Cy. Loading re-sorts
        ' the daily table by points and also fills the week-by-week table.
        File.WriteAllText(DialogFile, "============Round Points===============" & vbLf &
                          "============Daily Points===============" & vbLf & "Bob = 4" & vbLf & "Cy = 12" & vbLf &
                          "===========Monthly Points==============" & vbLf & "Dee = 40" & vbLf &
                          "=========Week by Week Points============" & vbLf & "====== Added on 1/2/2026 ======" & vbLf & "Dee = 40" & vbLf)
        Form.Button_Loadpoints.PerformClick()
        Assert.Equal("", Form.rtb_pointsround.Text)
        Assert.Equal("Cy = 12" & vbLf & "Bob = 4" & vbLf, Table(Form.rtb_pointsday))
        Assert.Equal("Dee = 40" & vbLf, Table(Form.rtb_pointsmonth))
        Assert.Equal("=========Week by Week Points============" & vbLf & "====== Added on 1/2/2026 ======" & vbLf & "Dee = 40" & vbLf, Table(Form.RTB_weekbyweek))
        ' A file with no section headers is refused, and the tables keep what they held.
        File.WriteAllText(DialogFile, "Ann = 3" & vbLf)
        Form.Button_Loadpoints.PerformClick()
        Assert.Equal({"Error Unable to Load, Unsupported File"}, Boxes)
        Assert.Equal("Dee = 40" & vbLf, Table(Form.rtb_pointsmonth))
    End Sub

    <Fact>
    Public Sub ListTopPlayersReadsTiesAtTheCut()
        Form.Button_pointsday.PerformClick()
        Add("Ann", 10)
        Add("Bob", 8)
        Add("Cy", 8)
        Add("Dee", 5)
        Form.NUD_ListTopPlayers.Value = 2
        Form.MI_ListTopPlayers.PerformClick()
        ' Both 8s share the second place, so the list runs past the cut of 2 to include Cy, while
        ' Dee's 5 is left out.
        Said("Host: The Top 2 Players for today are", "Host: Ann - 10", "Host: Bob - 8", "Host: Cy - 8", "Host:  ** End of List ** ")
        Assert.Equal(0, Count("Host: Dee - 5"))
    End Sub

    <Fact>
    Public Sub DPDrawsEachOfTheDaysPlayersOnceUntilTheReset()
        ' With an empty day table, DP shows the "No Winners" box first.
        Form.Button_DP.PerformClick()
        Form.Button_pointsday.PerformClick()
        Add("Ann", 3)
        Add("Bob", 2)
        Form.Button_DP.PerformClick()
        ' Two draws name Ann and Bob once each, and each winner is whispered.
        Form.Button_DP.PerformClick()
        Form.MI_AllDps.PerformClick()
        Said("Host: Drawing a Player at Random...", "Host: The Winner Is - Ann", "Host: The Winner Is - Bob", "ESP to Ann: WTG, you have been drawn",
             "ESP to Bob: WTG, you have been drawn", "Host:  * The following have won a DP this hour * ", "Host: Ann", "Host: Bob", "Host:  * End of List * ")
        Reply = "Yes"
        ' All players have been drawn, so DP asks to reset. Yes clears the list and draws again,
        ' which is why one name is announced twice.
        Form.Button_DP.PerformClick()
        Said("Host: Everyone Called, Resetting List")
        Assert.Equal({"Error No Winners to Draw From", "All current Players have been called" & vbLf & "Do you wish to Reset ?"}, Boxes)
        Form.MI_AllDps.PerformClick()
        ' After the reset, All DPs reports only the latest winner in TextBox1.
        Said("Host: Todays DP winner was " & Form.TextBox1.Text)
        Assert.Equal(2, Count("Host: The Winner Is - " & Form.TextBox1.Text))
    End Sub
End Class
