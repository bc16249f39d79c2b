''' <summary>
''' Runs a calculator on Form1's controls: digits build the number in TextBox1, arithematic saves it
''' as the first operand with the button's operator, calculate then combines it with the new entry,
''' and showhistory appends the result to TextBox2.
''' </summary>
Module Module1

    Public Sub showvalue(ByVal Butt As Button)
        ' Both texts are strings, so + joins them before Val parses, e.g. "12" and "3" give 123.
        Form1.TextBox1.Text = Val(Form1.TextBox1.Text + Butt.Text)
    End Sub
    Public Sub arithematic(ByVal butt As Button)
        Form1.value1 = Val(Form1.TextBox1.Text)
        Form1.oper = butt.Text
        Form1.TextBox1.Text = ""
    End Sub

    Public Sub calculate()
        ' The operator must match the button text exactly; any other value leaves TextBox1
        ' unchanged.
        Select Case Form1.oper
            Case "+"
                Form1.TextBox1.Text = Form1.value1 + Val(Form1.TextBox1.Text)
            Case "-"
                Form1.TextBox1.Text = Form1.value1 - Val(Form1.TextBox1.Text)
            Case "x"
                Form1.TextBox1.Text = Form1.value1 * Val(Form1.TextBox1.Text)
            Case "/"
                Form1.TextBox1.Text = Form1.value1 / Val(Form1.TextBox1.Text)
        End Select
    End Sub
    Public Sub showhistory()
        Form1.TextBox2.Text = Form1.TextBox2.Text & Form1.value1 & vbNewLine & Form1.oper & vbNewLine & Form1.value2 & vbNewLine & "--------" & vbNewLine & Form1.TextBox1.Text & vbNewLine & "--------" & vbNewLine
    End Sub
    Public Sub showlabel(ByVal lab As Label)
        Form1.TextBox1.Text = Val(Form1.TextBox1.Text + lab.Text)
    End Sub
End Module
