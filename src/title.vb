Public Class title

    Private Sub title_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each results screen builds its connection string from FolderName when it is created, so
        ' it is set here, before any other screen exists.
        db.FolderName = Application.StartupPath
        ' The results screens save the logged-in user's name with every row.
        db.UID = Environment.UserName

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Me.ControlBox = False
        Me.Left = 0
        Me.Top = 0
        Me.BackColor = Color.White
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        modeselect.Show()
        Me.Close()
    End Sub

    ' Closing the last window ends the program.
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Me.Close()
    End Sub

    Private Sub Label_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.MouseEnter, Label3.MouseEnter
        CType(sender, Label).Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Italic)
    End Sub

    Private Sub Label_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.MouseLeave, Label3.MouseLeave
        CType(sender, Label).Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Bold)
    End Sub
End Class
