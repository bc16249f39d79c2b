''' <summary>
''' Builds a calculator window in code, with sixteen keys in a four-by-four grid, an entry box above
''' them and a multiline history box below. Every key's Click goes to one handler that dispatches on
''' the key's caption, and value1, value2 and oper carry the operands and operator between clicks.
''' </summary>
Public Class Form1
    Inherits Form
    Public value1, value2 As Double
    Public oper As String
    Friend TextBox1 As New TextBox With {.Width = 200}
    Friend TextBox2 As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .Top = 150, .Size = New Size(200, 120)}

    Public Sub New()
        Text = "CACLCULATOR"
        ClientSize = New Size(200, 270)
        Dim keys = Split("7 8 9 / 4 5 6 x 1 2 3 - 0 00 = +")
        For i = 0 To 15
            Dim key As Control = New Button
            If keys(i) = "00" Then key = New Label With {.TextAlign = ContentAlignment.MiddleCenter}
            key.Text = keys(i)
            ' The column is i Mod 4 and the row is i \ 4, so key 6 ("6") lands at x 100, y 60.
            key.SetBounds(50 * (i Mod 4), 30 + 30 * (i \ 4), 48, 28)
            AddHandler key.Click, AddressOf Key_Click
            Controls.Add(key)
        Next
        Controls.AddRange({TextBox1, TextBox2})
    End Sub

    Private Sub Key_Click(sender As Object, e As EventArgs)
        Select Case sender.Text
            Case "00" : showlabel(sender)
            Case "+", "-", "x", "/" : arithematic(sender)
            Case "="
                value2 = Val(TextBox1.Text)
                calculate()
                showhistory()
            Case Else : showvalue(sender)
        End Select
    End Sub
End Class
