''' <summary>
''' Runs a timed drill on a borderless 600 by 600 form. At load, 32 large arrow labels are stacked
''' over a gray panel. On each Advance tick, the next label (the one whose predecessor is hidden)
''' slides off the stack in the direction held in its Tag. The four buttons each stand for one entry
''' of direction: a press that matches the moved label's Tag hides it and advances v, so the
''' following label moves next. Every press adds to Ptotal, Timer_Tick writes the elapsed time into
''' db and two labels, and reaching v = o or clicking gtime returns to training2.
''' </summary>
Public Class training2_1
    Dim Ptotal As Integer = 0
    ''' <summary>
    ''' Upper bound of tam, so there are 32 labels (0 to 31), and label i gets TabIndex o + i.
    ''' </summary>
    Dim o As Integer = 31
    Dim direction() As String = {"←", "↑", "↓", "→"}
    Dim colorNames() As String = {"赤", "青", "緑", "黄", "黒"}
    Dim n1 As Integer
    Dim n2 As Integer
    Dim n3 As Integer
    Dim s1 As Integer
    Dim tam(o) As Label
    Dim p As Panel
    Dim kf As Integer = 0
    ''' <summary>
    ''' Index of the label awaiting an answer; it starts at 1 because tam(0) is hidden at load and
    ''' serves as the already answered predecessor.
    ''' </summary>
    Dim v As Integer = 1
    ''' <summary>
    ''' v1 and v2 are the Top an up or down label moves to; v3 and v4 are the Left a left or right
    ''' label moves to, and those sideways moves also set Top to vv1 + 30.
    ''' </summary>
    Dim v1 As Integer = 90
    Dim v2 As Integer = 440
    Dim v3 As Integer = 0
    Dim v4 As Integer = 380
    ''' <summary>
    ''' Top of the stack; a label still at this Top has not been moved yet.
    ''' </summary>
    Dim vv1 As Integer = 225
    Dim h(3) As Integer

    Private Sub training2_1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ControlBox = False
        Me.FormBorderStyle = FormBorderStyle.None
        Me.Left = 0
        Me.Top = 0
        Me.Height = 600
        Me.Width = 600
        Me.BackColor = Color.White
        ' Clears the shared db counters so a new run starts from zero.
        db.red = 0
        db.blue = 0
        If db.Ttime <> 0 Or db.Ktime <> 0 Or db.Gtotal <> 0 Then
            db.Ttime = 0
            db.Ktime = 0
            db.Gtotal = 0
        End If
        p = New Panel
        p.BackColor = Color.Gray
        p.Height = 200
        p.Width = 200
        p.Left = 175
        p.Top = vv1
        Me.Controls.Add(p)

        Dim i As Integer
        Randomize()

        For i = 0 To tam.GetUpperBound(0)
            tam(i) = New Label
            tam(i).AutoSize = True
            ' The Text arrow (n1) and the Tag arrow (n3) are drawn independently, so the shown
            ' arrow can differ from the direction the label moves, and the buttons judge only the
            ' Tag.
            n1 = Int(Rnd() * 4)
            n2 = Int(Rnd() * 2)
            n3 = Int(Rnd() * 4)
            tam(i).Name = colorNames(4)
            tam(i).Text = direction(n1)
            tam(i).Height = 200
            tam(i).Width = 200
            tam(i).Left = 185
            tam(i).Top = vv1
            tam(i).TabIndex = o + i
            tam(i).Tag = direction(n3)
            tam(i).Font = New Font(tam(i).Font.FontFamily, 100.0F, FontStyle.Bold)
            ' Name was just set to colorNames(4), so this chain gives Black.
            If tam(i).Name = colorNames(0) Then
                tam(i).ForeColor = Color.Red
            ElseIf tam(i).Name = colorNames(1) Then
                tam(i).ForeColor = Color.Blue
            ElseIf tam(i).Name = colorNames(2) Then
                tam(i).ForeColor = Color.Green
            ElseIf tam(i).Name = colorNames(3) Then
                tam(i).ForeColor = Color.Yellow
            Else
                tam(i).ForeColor = Color.Black
            End If
            Me.Controls.Add(tam(i))
        Next
        ' Hiding label 0 lets the first Advance tick move label 1.
        tam(0).Visible = False
    End Sub
    Private Sub gtime_Click(sender As Object, e As EventArgs) Handles gtime.Click
        training2.Show()
        Me.Close()
    End Sub

    Private Sub Advance_Tick(sender As Object, e As EventArgs) Handles Advance.Tick
        For i As Integer = 1 To tam.GetUpperBound(0)
            ' Only a label whose predecessor is hidden moves; later ticks set the same position
            ' again.
            If tam(i - 1).Visible = False Then
                Select Case tam(i).Tag
                    Case "↑"
                        tam(i).Top = v1
                    Case "↓"
                        tam(i).Top = v2
                    Case "←"
                        tam(i).Left = v3
                        tam(i).Top = vv1 + 30
                    Case Else
                        tam(i).Left = v4
                        tam(i).Top = vv1 + 30
                End Select
            End If
        Next
    End Sub
    ' Starts with the screen, as its Timer does.
    Dim clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        ' The 10 ms ticks come late, so the time is read from clock, e.g. 4.99 seconds give Ttime 4,
        ' Ktime 99.
        Dim ms As Long = clock.ElapsedMilliseconds
        db.Ttime = ms \ 1000
        db.Ktime = ms \ 10 Mod 100
        ' Format pads the hundredths, e.g. Ktime 5 shows as "05", giving "4.05秒".
        directionstroop1_end.gtime.Text = db.Ttime & "." & Format(db.Ktime, "00") & "秒"
        gtime.Text = db.Ttime & "秒"
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Top differs from vv1 after all four moves, since sideways moves add 30, so a press
        ' before the tick has moved the label is ignored.
        If tam(v).Top <> vv1 Then
            If tam(v).Tag = direction(0) Then
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            s1 = 0
                            v += 1
                        End If
                    End If
                End If
            End If
        End If


        ' Counted on every press, right or wrong.
        Ptotal += 1
        ' v starts at 1 and rises by one per correct press, so 30 correct presses close the form.
        If v = o Then
            training2.Show()
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Same checks as Button1_Click, matched against direction(1), the up arrow.
        If tam(v).Top <> vv1 Then
            If tam(v).Tag = direction(1) Then
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            s1 = 0
                            v += 1
                        End If
                    End If
                End If
            End If
        End If


        Ptotal += 1
        If v = o Then
            training2.Show()
            Me.Close()
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Same checks, matched against direction(2), the down arrow.
        If tam(v).Top <> vv1 Then
            If tam(v).Tag = direction(2) Then
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            s1 = 0
                            v += 1
                        End If
                    End If
                End If
            End If
        End If


        Ptotal += 1
        If v = o Then
            training2.Show()
            Me.Close()
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Same checks, matched against direction(3), the right arrow.
        If tam(v).Top <> vv1 Then
            If tam(v).Tag = direction(3) Then
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            s1 = 0
                            v += 1
                        End If
                    End If
                End If
            End If
        End If


        Ptotal += 1
        If v = o Then
            training2.Show()
            Me.Close()
        End If
    End Sub
End Class
