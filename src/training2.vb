''' <summary>
''' Plays a training video on a white, fixed-size form placed at the screen's top-left corner, with
''' three large labels that act as menu choices. Load sets the label fonts, the window style and the
''' player's video path. Each choice label turns italic while the pointer is over it and bold again
''' when it leaves. Clicking a choice opens modeselect, directionstroop1 or training2_1 and closes
''' this form.
''' </summary>
Public Class training2

    Private Sub training2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Label2 and Label4 share this one 40-point bold Font object, while Label3 gets its own.
        Dim labelfont As Font = New Font(Label2.Font.FontFamily, 40, FontStyle.Bold)

        Label2.Font = labelfont
        Label3.Font = New Font(Label3.Font.FontFamily, 40, FontStyle.Bold)
        Label4.Font = labelfont

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ' With no control box there is no title-bar close button, so the labels are the way to
        ' leave.
        Me.ControlBox = False
        Me.Left = 0
        Me.Top = 0
        Me.BackColor = Color.White

        ' The path is FolderName plus a backslash and the file name, so "C:\media" gives
        ' "C:\media\training2.avi".
        Me.AxWindowsMediaPlayer1.URL = FolderName + "\training2.avi"
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        modeselect.Show()
        Me.Close()
    End Sub

    Private Sub Label2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.MouseEnter
        ' Hovering takes Label1's font family, and leaving keeps whatever family Label2 has by
        ' then.
        Label2.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Italic)
    End Sub

    Private Sub Label2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.MouseLeave
        Label2.Font = New Font(Label2.Font.FontFamily, 40, FontStyle.Bold)
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        directionstroop1.Show()
        Me.Close()
    End Sub

    Private Sub Label3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.MouseEnter
        Label3.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Italic)
    End Sub

    Private Sub Label3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.MouseLeave
        Label3.Font = New Font(Label3.Font.FontFamily, 40, FontStyle.Bold)
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Label4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.Click
        training2_1.Show()
        Me.Close()
    End Sub

    Private Sub Label4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.MouseEnter
        Label4.Font = New Font(Label3.Font.FontFamily, 40, FontStyle.Italic)
    End Sub

    Private Sub Label4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.MouseLeave
        Label4.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Bold)
    End Sub
End Class
