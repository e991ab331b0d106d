''' <summary>
''' Intro screen for a practice that offers three clickable labels: one back to the mode selection,
''' one into the direction Stroop test 3, and one into practice training4_1, whose end comes back
''' here. Each choice shows the next screen and closes this one. Hovering a choice turns its text
''' italic and leaving restores bold, at size 40 throughout.
''' </summary>
Public Class training4

    Private Sub training4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Label3 and Label4 share this one Font object; Label2 gets its own.
        Dim labelfont As New Font(Label3.Font.FontFamily, 40, FontStyle.Bold)
        Label2.Font = New Font(Label2.Font.FontFamily, 40, FontStyle.Bold)
        Label3.Font = labelfont
        Label4.Font = labelfont
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ' With no control box, the three labels are the only way off this screen.
        Me.ControlBox = False
        Me.Left = 0
        Me.Top = 0
        Me.BackColor = Color.White
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        ' Showing the next screen before closing this one keeps a window open, since closing the
        ' last window ends the program.
        modeselect.Show()
        Me.Close()
    End Sub

    Private Sub Label2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.MouseEnter
        Label2.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Italic)
    End Sub


    Private Sub Label2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.MouseLeave
        Label2.Font = New Font(Label2.Font.FontFamily, 40, FontStyle.Bold)
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        directionstroop3.Show()
        Me.Close()

    End Sub

    Private Sub Label3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.MouseEnter
        Label3.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Italic)

    End Sub

    Private Sub Label3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.MouseLeave
        Label3.Font = New Font(Label3.Font.FontFamily, 40, FontStyle.Bold)
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        training4_1.Show()
        Me.Close()
    End Sub

    Private Sub Label4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.MouseEnter
        Label4.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Italic)
    End Sub

    Private Sub Label4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.MouseLeave
        Label4.Font = New Font(Label3.Font.FontFamily, 40, FontStyle.Bold)
    End Sub
End Class
