''' <summary>
''' A white menu screen with a fixed border and no control box, placed at the screen's top-left
''' corner. Each of its five labels opens one other screen and then closes this one. Pointing at a
''' label turns its text italic, and leaving it turns the text bold, both at 40 points.
''' </summary>
Public Class modeselect

    Private Sub modeselect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without a control box, the form is left only through its labels.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Me.ControlBox = False
        Me.Left = 0
        Me.Top = 0
        Me.BackColor = Color.White
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ' The next screen is shown before this one closes, so a window is still open when this one
        ' goes. Every label handler keeps this order.
        colorstroop.Show()
        Me.Close()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        training2.Show()
        Me.Close()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        training3.Show()
        Me.Close()
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        training4.Show()
        Me.Close()
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        title.Show()
        Me.Close()
    End Sub

    Private Sub Label_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.MouseEnter, Label2.MouseEnter, Label3.MouseEnter, Label4.MouseEnter, Label5.MouseEnter
        ' One handler serves all five labels through sender. Label1's font family is used for each
        ' of them, so the labels are expected to share it.
        CType(sender, Label).Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Italic)
    End Sub

    Private Sub Label_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.MouseLeave, Label2.MouseLeave, Label3.MouseLeave, Label4.MouseLeave, Label5.MouseLeave
        CType(sender, Label).Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Bold)
    End Sub
End Class
