''' <summary>
''' Runs a direction-Stroop screen. On load it builds twelve large arrow labels, each coloured red
''' or blue, all stacked below the form at the same spot, and hides the first one. The Advance timer
''' lifts any label whose predecessor is hidden into view, so answering one label reveals the next.
''' The four button handlers share v, the index of the current label: a correct press hides that
''' label and advances v, every press adds to Ptotal, and when v reaches o the miss count is sent to
''' the end screen. Timer writes the elapsed time into db and onto both screens.
''' </summary>
Public Class directionstroop2
    ''' <summary>
    ''' Counts every button press, right or wrong; the miss count is derived from it at the end.
    ''' </summary>
    Private Ptotal As Integer = 0
    ''' <summary>
    ''' Upper bound of tam, so there are o + 1 labels; v reaching o ends the run after o − 1 correct
    ''' answers.
    ''' </summary>
    Private o As Integer = 11
    Private direction() As String = {"←", "↑", "↓", "→"}
    Private colors() As String = {"赤", "青", "緑", "黄", "黒"}
    Private n1, n2, n3 As Integer
    Private s1 As Integer
    Private tam(o) As Label
    Private p As Panel
    Private kf As Integer = 0
    ''' <summary>
    ''' Index of the label being answered. It starts at 1 because tam(0) is hidden on load and only
    ''' serves as the predecessor of tam(1).
    ''' </summary>
    Private v As Integer = 1
    ''' <summary>
    ''' Top at which Advance shows a label.
    ''' </summary>
    Private v1 As Integer = 90
    Private v2 As Integer = 440
    Private v3 As Integer = 0
    Private v4 As Integer = 380
    ''' <summary>
    ''' Starting Top for every label, at the bottom edge of the 300-pixel form. A label still at
    ''' this Top has not been lifted yet.
    ''' </summary>
    Private vv1 As Integer = 300
    Private h(3) As Integer


    Private Sub directionstroop2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ControlBox = False
        Me.FormBorderStyle = FormBorderStyle.None

        Me.Left = 0
        Me.Top = 0
        Me.Height = 300
        Me.Width = 600

        Me.BackColor = Color.White

        ' Each press adds one to the counter for the label's colour, and a correct press takes it
        ' back off, so these end as wrong-press counts per colour.
        red = 0
        blue = 0

        ' Clears the time and total left in db by an earlier run.
        If db.Ttime <> 0 Or db.Ktime <> 0 Or db.Gtotal Then
            db.Ttime = 0
            db.Ktime = 0
            db.Gtotal = 0
        End If

        Randomize()

        For i = 0 To tam.GetUpperBound(0)
            tam(i) = New Label
            tam(i).AutoSize = True

            ' n2 is only 0 or 1, so every label is red (赤) or blue (青); n3 only sets Tag.
            n1 = Int(Rnd() * 4)
            n2 = Int(Rnd() * 2)
            n3 = Int(Rnd() * 4)

            tam(i).Text = direction(n1)
            tam(i).Name = colors(n2)
            tam(i).Height = 200
            tam(i).Width = 200
            ' All labels share one position and overlap; only Top changes afterwards.
            tam(i).Left = 400
            tam(i).Top = vv1
            ' Ties each label to its index; the button handlers compare this against o + v.
            tam(i).TabIndex = o + i
            tam(i).Tag = direction(n3)
            tam(i).Font = New Font(tam(i).Font.FontFamily, 100, FontStyle.Bold)

            If tam(i).Name = colors(0) Then
                tam(i).ForeColor = Color.Red
            ElseIf tam(i).Name = colors(1) Then
                tam(i).ForeColor = Color.Blue
            ElseIf tam(i).Name = colors(2) Then
                tam(i).ForeColor = Color.Black
            ElseIf tam(i).Name = colors(3) Then
                tam(i).ForeColor = Color.Yellow
            Else
                tam(i).ForeColor = Color.Black
            End If
            Me.Controls.Add(tam(i))
        Next
        ' Hiding tam(0) lets Advance lift tam(1) on its first tick.
        tam(0).Visible = False

    End Sub

    Private Sub gtime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gtime.Click
        directionstroop2_end.Show()
        Me.Close()
    End Sub

    Private Sub Advance_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Advance.Tick
        Dim i As Integer

        ' Labels that have been lifted stay at v1 after they are hidden, so the only label both
        ' visible and at v1 is the first unanswered one.
        For i = 1 To tam.GetUpperBound(0)
            If tam(i - 1).Visible = False Then
                tam(i).Top = v1
            End If
        Next
    End Sub


    ' Starts with the screen, as its Timer does.
    Private clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' The 10 ms ticks come late, so the time is read from clock: Ttime whole seconds and Ktime
        ' hundredths.
        Dim ms As Long = clock.ElapsedMilliseconds
        ' Example: 12345 ms gives Ttime 12 and Ktime (1234 Mod 100) = 34, shown as 12.34秒.
        db.Ttime = ms \ 1000
        db.Ktime = ms \ 10 Mod 100
        directionstroop2_end.gtime.Text = db.Ttime & "." & Format(db.Ktime, "00") & "秒"
        gtime.Text = db.Ttime & "秒"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        'ボタンの判定
        If tam(v).Name = colors(0) Then
            red += 1
        Else
            blue += 1
        End If

        ' Skips a label that Advance has not lifted yet. After the first block advances v, the new
        ' label is still at vv1, so a single press cannot also answer it in the second block.
        If tam(v).Top <> vv1 Then

            ' A red label is answered with the button for its own direction: Button1 takes ← when
            ' red and → when blue.
            If tam(v).Name = colors(0) And tam(v).Text = direction(0) Then

                If tam(v - 1).Visible = False Then
                    If tam(v).Visible Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            red -= 1
                            s1 = 0
                            v += 1
                        End If
                    End If
                End If
            End If
        End If

        If tam(v).Top <> vv1 Then
            If tam(v).Name = colors(1) And tam(v).Text = direction(3) Then

                If tam(v - 1).Visible = False Then
                    If tam(v).Visible Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            blue -= 1
                            s1 = 0
                            v += 1
                        End If
                    End If
                End If
            End If

        End If
        ' Counted whether the press was correct or not.
        Ptotal += 1
        If v = o Then
            ' Because v starts at 1, v = o means o − 1 = 10 correct presses. For example, 13
            ' presses give 13 − 10 = 3 misses.
            Gtotal = Ptotal - (o - 1)
            directionstroop2_end.gmiss.Text = Ptotal - (o - 1)
            directionstroop2_end.Show()
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'ボタンの判定
        If tam(v).Name = colors(0) Then
            red += 1
        Else
            blue += 1
        End If

        If tam(v).Top <> vv1 Then

            ' Button2 takes ↑ when red and ↓ when blue; blue labels always take the opposite
            ' direction.
            If tam(v).Name = colors(0) And tam(v).Text = direction(1) Then

                If tam(v - 1).Visible = False Then
                    If tam(v).Visible Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            red -= 1
                            s1 = 0
                            v += 1
                        End If
                    End If
                End If
            End If
        End If

        If tam(v).Top <> vv1 Then
            If tam(v).Name = colors(1) And tam(v).Text = direction(2) Then

                If tam(v - 1).Visible = False Then
                    If tam(v).Visible Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            blue -= 1
                            s1 = 0
                            v += 1
                        End If
                    End If
                End If
            End If

        End If
        Ptotal += 1
        ' Ends the run on the same condition as Button1, writing the same miss count.
        If v = o Then
            Gtotal = Ptotal - (o - 1)
            directionstroop2_end.gmiss.Text = Ptotal - (o - 1)
            directionstroop2_end.Show()
            Me.Close()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'ボタンの判定
        If tam(v).Name = colors(0) Then
            red += 1
        Else
            blue += 1
        End If

        If tam(v).Top <> vv1 Then

            ' Button3 takes ↓ when red and ↑ when blue.
            If tam(v).Name = colors(0) And tam(v).Text = direction(2) Then

                If tam(v - 1).Visible = False Then
                    If tam(v).Visible Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            red -= 1
                            s1 = 0
                            v += 1
                        End If
                    End If
                End If
            End If
        End If

        If tam(v).Top <> vv1 Then
            If tam(v).Name = colors(1) And tam(v).Text = direction(1) Then

                If tam(v - 1).Visible = False Then
                    If tam(v).Visible Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            blue -= 1
                            s1 = 0
                            v += 1
                        End If
                    End If
                End If
            End If

        End If
        Ptotal += 1
        If v = o Then
            Gtotal = Ptotal - (o - 1)
            directionstroop2_end.gmiss.Text = Ptotal - (o - 1)
            directionstroop2_end.Show()
            Me.Close()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'ボタンの判定
        If tam(v).Name = colors(0) Then
            red += 1
        Else
            blue += 1
        End If

        If tam(v).Top <> vv1 Then

            ' Button4 takes → when red and ← when blue.
            If tam(v).Name = colors(0) And tam(v).Text = direction(3) Then

                If tam(v - 1).Visible = False Then
                    If tam(v).Visible Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            red -= 1
                            s1 = 0
                            v += 1
                        End If
                    End If
                End If
            End If
        End If

        If tam(v).Top <> vv1 Then
            If tam(v).Name = colors(1) And tam(v).Text = direction(0) Then

                If tam(v - 1).Visible = False Then
                    If tam(v).Visible Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            blue -= 1
                            s1 = 0
                            v += 1
                        End If
                    End If
                End If
            End If

        End If
        Ptotal += 1
        ' Ends the run once the tenth correct answer has advanced v to o.
        If v = o Then
            Gtotal = Ptotal - (o - 1)
            directionstroop2_end.gmiss.Text = Ptotal - (o - 1)
            directionstroop2_end.Show()
            Me.Close()
        End If
    End Sub
End Class
