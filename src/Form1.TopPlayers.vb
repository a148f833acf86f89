' Reads a top-players list aloud when the menu item is clicked, choosing one of three parallel
' TBArray/TBArray2 sets by which points button is disabled. Each line is spoken through DapiSpeak
' and then held in a busy-wait until interval milliseconds have passed since it started. The form
' stays disabled from the first announcement until the closing line is spoken.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only used as timestamps for the pacing loops in the handler below.
    ''' </summary>
    Private topListStart As Date
    Private topListNow As Date

    Private Sub MI_ListTopPlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ListTopPlayers.Click
        Dim s As Integer
        Dim t As Integer
        Dim x As Integer
        Dim textspeak As String
        Dim elapsedTime As TimeSpan

        topListStart = Now()
        ' The day button is checked first, so with both buttons disabled set 1 (today) wins; set 2
        ' is month and set 0 is round.
        If Not (Button_pointsday.Enabled) Then
            Me.Enabled = False
            x = 1
            textspeak = "The Top " + NUD_ListTopPlayers.Value.ToString + " Players for today are"
            DapiSpeak(textspeak, 5000)
        Else
            If Not (Button_pointsmonth.Enabled) Then
                Me.Enabled = False
                x = 2
                textspeak = "The Top " + NUD_ListTopPlayers.Value.ToString + " Players for this month are"
                DapiSpeak(textspeak, 5000)
            Else
                Me.Enabled = False
                x = 0
                textspeak = "The Top " + NUD_ListTopPlayers.Value.ToString + " Players for this round are"
                DapiSpeak(textspeak, 5000)
            End If
        End If
        topListNow = Now()
        elapsedTime = topListNow.Subtract(topListStart)
        ' topListStart is taken before speaking, so the interval counts from the start of the
        ' line and includes speech time.
        While elapsedTime.TotalMilliseconds < interval
            topListNow = Now()
            elapsedTime = topListNow.Subtract(topListStart)
        End While
        s = 0
        t = 0

        ' t walks the array, while s counts only the entries actually spoken.
        While s < NUD_ListTopPlayers.Value And t < TBArray(x).Length()
            ' Empty slots are skipped without counting or waiting.
            If Not (TBArray(x).GetValue(t) = Nothing) Then
                topListStart = Now()
                textspeak = TBArray(x).GetValue(t).ToString + " - " + TBArray2(x).GetValue(t).ToString
                DapiSpeak(textspeak, 5000)
                topListNow = Now()
                elapsedTime = topListNow.Subtract(topListStart)
                While elapsedTime.TotalMilliseconds < interval
                    topListNow = Now()
                    elapsedTime = topListNow.Subtract(topListStart)
                End While
                s = s + 1
            End If
            ' Ties extend the list: with a limit of 3 and equal TBArray2 values in the third and
            ' fourth entries, s drops back to 2, so the fourth is read too.
            If s >= NUD_ListTopPlayers.Value Then
                If t < (TBArray(x).Length() - 1) Then
                    If TBArray2(x).GetValue(t) = TBArray2(x).GetValue(t + 1) Then
                        s = NUD_ListTopPlayers.Value - 1
                    End If
                End If
            End If
            t = t + 1
        End While

        textspeak = " ** End of List ** "
        DapiSpeak(textspeak, 5000)

        ' The waits above block the UI thread, so the form only responds again from here.
        Me.Enabled = True
    End Sub

End Class
