''' <summary>
''' Checks the macro editor end to end. Text saved per macro number is written to ACROmacro.file and
''' shown as a button tooltip. A macro button says its lines in the room, or whispers them when
''' CheckBox2 is set, and Reopen loads the file back into MacroArray.
''' </summary>
Public Class MacroTests
    Inherits AcroTest

    <Fact>
    Public Sub MacrosAreSavedSaidWhisperedAndLoadedAtTheNextStart()
        Form.MenuItemEditMacros.PerformClick()
        Assert.True(Form.GroupBox_Macro.Enabled)
        Form.NumericUpDown2.Value = 2
        Assert.Equal("Macro 2", Form.GroupBox_Macro.Text)
        Form.RichTextBox2.Text = "Hello" & vbLf & vbLf & "World"
        Form.Button_SaveMacros.PerformClick()
        Form.NumericUpDown2.Value = 3
        Form.RichTextBox2.Text = "A first line that is longer than thirty characters"
        Form.Button_SaveMacros.PerformClick()
        Form.Button_MacroExit.PerformClick()
        Assert.False(Form.GroupBox_Macro.Enabled)
        ' Entries in the file are number and text pairs split by "@~@". Macro 1 was never edited
        ' and keeps its "Macro 1" text.
        Assert.Contains("@~@1@~@Macro 1@~@2@~@Hello" & vbLf & vbLf & "World@~@3@~@A first", File.ReadAllText("ACROmacro.file"))
        ' A tooltip shows the macro's first line, cut to 30 characters.
        Assert.Equal({"Macro 1", "Hello", "A first line that is longer th"}, {Form.Button_macro1, Form.Button_macro2, Form.Button_macro3}.Select(Function(b) Form.ToolTip1.GetToolTip(b)))
        Form.Button_macro2.PerformClick()
        ' With CheckBox2 set, the same macro is whispered to the name in TextBox2 instead of said.
        ' In both cases the blank middle line is skipped.
        Form.CheckBox2.Checked = True
        Form.TextBox2.Text = "Ann"
        Form.Button_macro2.PerformClick()
        Assert.Equal({"Host: Hello", "Host: World", "ESP to Ann: Hello", "ESP to Ann: World"}, Room().Split(ChrW(10)).Where(Function(l) l <> ""))
        Reopen()
        ' The stored macro keeps its blank line, even though nothing is sent for it.
        Assert.Equal("Hello" & vbLf & vbLf & "World", Form1.MacroArray(2))
        Assert.Equal("Hello", Form.ToolTip1.GetToolTip(Form.Button_macro2))
    End Sub
End Class
