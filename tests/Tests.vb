''' <summary>
''' Drives the project's default Form1 instance through its keys and checks the entry and history
''' boxes. Each test's constructor shows the form and clears both boxes, while value1, value2 and
''' oper keep whatever earlier tests left. Press finds each key by its caption and clicks it. Starts
''' runs the built assembly under mono and expects it to still be running after four seconds.
''' </summary>
Public Class Tests
    Private ReadOnly F As CACLCULATOR.Form1 = CACLCULATOR.My.MyProject.Forms.Form1

    Public Sub New()
        F.Show()
        F.TextBox1.Text = ""
        F.TextBox2.Text = ""
    End Sub

    ' Presses each key as the window joins it: PerformClick for a button, the click event for the label.
    Private Function Press(keys As String) As String
        For Each t In Split(keys)
            ' Text boxes are skipped because the entry box can show the same text as a key, such
            ' as "5".
            Dim key As Object = F.Controls.Cast(Of Control).First(Function(c) c.Text = t AndAlso Not TypeOf c Is TextBox)
            ' A Label has no PerformClick, so its protected OnClick is invoked by reflection to
            ' raise Click.
            If TypeOf key Is Button Then key.PerformClick() Else GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(key, {EventArgs.Empty})
        Next
        Return F.TextBox1.Text
    End Function

    <Fact> Sub Starts()
        Dim p = Process.Start("mono", """" & GetType(CACLCULATOR.Form1).Assembly.Location & """")
        Threading.Thread.Sleep(4000)
        Assert.False(p.HasExited)
        p.Kill()
    End Sub

    <Fact> Sub DigitsAppend()
        Assert.Equal("12", Press("1 2"))
        F.TextBox1.Text = ""
        Assert.Equal("5", Press("0 5"))
    End Sub

    <Fact> Sub LabelAppendsDoubleZero()
        Assert.Equal("700", Press("7 00"))
    End Sub

    <Fact> Sub OperatorKeepsFirstOperand()
        Assert.Equal("", Press("9 +"))
        Assert.Equal(9, F.value1)
    End Sub

    <Theory, InlineData("1 2 + 3 =", "15"), InlineData("9 - 4 =", "5"), InlineData("6 x 7 =", "42"), InlineData("8 / 2 =", "4"), InlineData("8 / 0 =", "Infinity")>
    Sub EqualsCalculates(keys As String, shown As String)
        Assert.Equal(shown, Press(keys))
    End Sub

    <Fact> Sub HistoryAppendsEachSum()
        Press("1 2 + 3 =")
        F.TextBox1.Text = ""
        Press("2 x 4 =")
        Assert.Equal(Join({"12", "+", "3", "--------", "15", "--------", "2", "x", "4", "--------", "8", "--------", ""}, vbNewLine), F.TextBox2.Text)
    End Sub
End Class
