''' <summary>
''' Checks the start button: it reads the host name back from its own announcement in the chat file,
''' enables the round and draws a four-letter question, or, with no chat file, reports the chat
''' client as not running and leaves the host "Unknown".
''' </summary>
Public Class StartTests
    Inherits AcroTest

    <Fact>
    Public Sub StartReadsTheHostFromItsAnnouncementInAnEmptyRoom()
        Form.Button_start.PerformClick()
        Said("Host:  * Acromainia v1.03 By Fenbedex * ", "Host: Your Host is Host")
        ' The host name is taken from the "Host: " prefix of the announcement just made, so the
        ' empty room still yields it.
        Assert.Equal("Host", Form1.hostname)
        Assert.True(Form.Button_NextRound.Enabled)
        Assert.False(Form.Button_start.Enabled)
        Assert.Equal(4, Form.CB_Question.TextLength)
    End Sub

    <Fact>
    Public Sub StartWithoutTheChatClientGetsNoHost()
        ' Without the chat file, start shows only the not-running box, Next Round stays disabled
        ' and the form is enabled again.
        File.Delete("vzchat.txt")
        Form.Button_start.PerformClick()
        Assert.Equal({"VZones is not running"}, Boxes)
        Assert.Equal("Unknown", Form1.hostname)
        Assert.False(Form.Button_NextRound.Enabled)
        Assert.True(Form.Enabled)
    End Sub
End Class
