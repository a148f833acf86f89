<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test in a folder of its own, with its own room file for the vzdapi.dll stand-in
''' (vzchat.txt in the working folder), Form1's Shared game state reset, the form shown so that
''' Form1_Load runs, and the delay at its first entry. Message boxes and file dialogs that open
''' are answered by a timer, which ticks inside their modal loops.
''' </summary>
Public MustInherit Class AcroTest
    Implements IDisposable

    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "acro-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Home As String = Directory.GetCurrentDirectory()
    Protected Form As Form1
    ''' <summary>The text of each message box, in order; each one is answered with Reply.</summary>
    Protected ReadOnly Boxes As New List(Of String)
    Protected Reply As String = "OK"
    ''' <summary>Run as each message box is answered, before its button is pressed.</summary>
    Protected Answering As Action
    ''' <summary>The path that a file dialog is given before it is confirmed.</summary>
    Protected DialogFile As String
    ''' <summary>The delay that Form1_Load left, before the test set its first entry.</summary>
    Protected LoadedDelay As Integer
    Private ReadOnly Answered As New HashSet(Of Form)
    Private WithEvents Answerer As New Timer With {.Interval = 50}

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        Directory.SetCurrentDirectory(Folder)
        File.WriteAllText("vzchat.txt", "")
        Answerer.Start()
        Open()
    End Sub

    ''' <summary>Starts the program afresh, as a new process would, in the same folder.</summary>
    Protected Sub Open()
        Form1.hostname = "Unknown"
        Form1.RoundNumber = 0
        Form1.GameStage = 0
        Form1.Saved = "yes"
        Form1.PointsView = 1
        For Each table As Array In New Array() {Form1.AlreadyWon, Form1.MacroArray, Form1.Answers, Form1.Avie, Form1.AvieVote, Form1.AvieNameVote, Form1.Vote, Form1.VoteTimes, Form1.VotePatternAvie, Form1.VotePatternVotes, Form1.myarround, Form1.myarround2, Form1.myarrday, Form1.myarrday2, Form1.myarrmonth, Form1.myarrmonth2, Form1.GetText, Form1.GetTextPick, Form1.RoundNames, Form1.RoundPick}
            Array.Clear(table, 0, table.Length)
        Next
        Form = New Form1()
        Form.Show()
        Application.DoEvents()
        LoadedDelay = Form.delay_num.SelectedIndex
        Form.delay_num.SelectedIndex = 0
    End Sub

    ''' <summary>Closes the form as the host does; it stays open when the host says No.</summary>
    Protected Sub CloseForm()
        If Not Form.IsDisposed Then Form.Close()
        If Not Form.Visible Then Form.Dispose()
    End Sub

    Protected Sub Reopen()
        CloseForm()
        Open()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form1.Saved = "yes"
        CloseForm()
        Answerer.Dispose()
        Directory.SetCurrentDirectory(Home)
        Directory.Delete(Folder, True)
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs) Handles Answerer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not Answered.Contains(f)).ToList()
            If box.GetType().Name = "MessageBoxForm" Then
                Answered.Add(box)
                Boxes.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                Answering?.Invoke()
                Press(box, Reply)
            ElseIf box.GetType().Name = "DialogForm" Then
                Answered.Add(box)
                ' Confirmed the way its Open or Save button does, without the file view that
                ' Mono's dialog fills from another thread.
                Dim dialog As FileDialog = CType(box.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box), FileDialog)
                dialog.FileName = DialogFile
                GetType(FileDialog).GetField("disable_form_closed_event", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(dialog, True)
                box.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    Private Shared Function All(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) All(c).Concat({c}))
    End Function

    Private Shared Sub Press(box As Form, ParamArray captions As String())
        All(box).OfType(Of Button)().First(Function(b) captions.Contains(b.Text.Replace("&", ""))).PerformClick()
    End Sub

    ''' <summary>Lets the form's timers tick until the condition holds, for at most a minute.</summary>
    Protected Shared Sub Pump(condition As Func(Of Boolean))
        Dim limit As Date = Now.AddMinutes(1)
        Do Until condition() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(condition(), "timed out")
    End Sub

    Protected Shared Function Room() As String
        Return File.ReadAllText("vzchat.txt")
    End Function

    ''' <summary>Players' whispers to the host, "Name: text" each, as the chat client shows them.</summary>
    Protected Shared Sub Whisper(ParamArray lines As String())
        For Each line As String In lines
            File.AppendAllText("vzchat.txt", "ESP from " & line & vbLf)
        Next
    End Sub

    Protected Shared Sub Said(ParamArray lines As String())
        For Each line As String In lines
            Assert.Contains(vbLf & line & vbLf, vbLf & Room())
        Next
    End Sub

    ''' <summary>How many lines of the room are exactly this one.</summary>
    Protected Shared Function Count(line As String) As Integer
        Return Room().Split(ChrW(10)).Count(Function(l) l = line)
    End Function

    ''' <summary>Add on the points panel: these points to this avatar in the table on view.</summary>
    Protected Sub Add(name As String, points As Integer)
        Form.tb_pointsmanual.Text = name
        Form.NUD_manualadd.Value = points
        Form.Button_addpoints.PerformClick()
    End Sub

    ''' <summary>Start, then Next Round with these letters: the host is "Host".</summary>
    Protected Sub StartRound(letters As String)
        If Form.Button_start.Enabled Then Form.Button_start.PerformClick()
        Form.CB_Question.Text = letters
        Form.Button_NextRound.PerformClick()
    End Sub

    ''' <summary>A round in which these "Name: answer" whispers come in, counted down to the vote.</summary>
    Protected Sub ToVote(letters As String, ParamArray whispers As String())
        StartRound(letters)
        Whisper(whispers)
        Form.NumericUpDown3.Value = 1
        Form.Button_CountDown.PerformClick()
        Pump(Function() Form1.GameStage = 2 AndAlso Form.Enabled)
    End Sub

    ''' <summary>Not Voted, then the countdown to the scores.</summary>
    Protected Sub ToScore()
        Form.Button_NotVoted.PerformClick()
        Form.Button_CountDown.PerformClick()
        Pump(Function() Form1.GameStage = 3 AndAlso Form.Enabled)
    End Sub
End Class
