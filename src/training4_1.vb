''' <summary>
''' Runs a timed arrow drill on a borderless 600×600 form. Load stacks 32 large arrow labels over a
''' grey square in the centre, and each label gets a random arrow, one of the first three colour
''' names and a random movement direction in Tag. Advance_Tick moves the label after the last hidden
''' one away from the centre along its Tag. The four button handlers then judge that label, tam(v),
''' by its name: colors(0) follows the arrow shown, colors(1) the opposite arrow and colors(2) the
''' movement. A right answer hides it and advances v, the shared red and blue tallies keep wrong
''' answers, and Ptotal counts every press. When v reaches o, training4 is shown and this form
''' closes, while Timer_Tick writes the elapsed time from clock here and on directionstroop3_end.
''' </summary>
Public Class training4_1
    '総問題数
    Dim Ptotal As Integer = 0
    '問題数
    Dim o As Integer = 31
    '向き
    Dim direction() As String = {"←", "↑", "↓", "→"}
    '色の名前
    Dim colors() As String = {"赤", "青", "緑", "黄", "黒"}
    ''' <summary>
    ''' n1, n2 and n3 hold the random indices drawn for each label in Load: n1 picks the arrow
    ''' shown, n2 the colour name and n3 the movement direction kept in Tag.
    ''' </summary>
    Dim n1, n2, n3, s1 As Integer
    'タグ
    Dim tam(o) As Label
    'スクリーン
    Dim p As Panel
    Dim kf As Integer = 0
    '正解判定
    Dim v As Integer = 1
    '移動位置
    Dim v1 As Integer = 90
    ''' <summary>
    ''' v1 to v4 are the positions Advance_Tick uses: Top 90 for ↑, Top 440 for ↓, Left 0 for ← and
    ''' Left 380 for any other Tag.
    ''' </summary>
    Dim v2 As Integer = 440
    Dim v3 As Integer = 0
    Dim v4 As Integer = 380
    ''' <summary>
    ''' vv1 is the centre Top for the panel and every new label, and the answer handlers treat Top =
    ''' vv1 as not yet moved and will not judge such a label.
    ''' </summary>
    Dim vv1 As Integer = 225
    '各回答の数を入れておく変数
    Dim h(3) As Integer

    Private Sub training4_1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ControlBox = False
        Me.FormBorderStyle = FormBorderStyle.None
        Me.Left = 0
        Me.Top = 0
        Me.Height = 600
        Me.Width = 600
        Me.BackColor = Color.White
        ' red and blue are declared outside this class, and they start from zero each time this
        ' form loads.
        red = 0
        blue = 0
        '時間の初期化
        If (Ttime <> 0 Or Ktime <> 0) Or Gtotal Then
            ' Gtotal is tested as a Boolean in the condition, so any non-zero value in it also
            ' triggers this reset of all three values.
            Ttime = 0
            Ktime = 0
            Gtotal = 0
        End If
        'スクリーン
        p = New Panel()
        p.BackColor = Color.Gray
        p.Height = 200
        p.Width = 200
        p.Left = 175
        p.Top = vv1
        Me.Controls.Add(p)
        Randomize()
        ' tam has o + 1 = 32 slots, 0 to 31, all placed at the same centre spot. tam(0) is a
        ' hidden starter and the round closes as v reaches 31, so the questions are tam(1) to
        ' tam(30).
        For i = 0 To UBound(tam)
            tam(i) = New Label()
            tam(i).AutoSize = True
            n1 = Int(Rnd() * 4)
            ' Int(Rnd() * 3) gives 0, 1 or 2, so only the first three colour names are chosen.
            n2 = Int(Rnd() * 3)
            n3 = Int(Rnd() * 4)
            tam(i).Text = direction(n1)
            tam(i).Name = colors(n2)
            tam(i).Height = 200
            tam(i).Width = 200
            tam(i).Left = 185
            tam(i).Top = vv1
            ' TabIndex o + i records each label's slot, and the answer handlers compare it with o
            ' + v.
            tam(i).TabIndex = o + i
            ' Tag is drawn apart from the arrow text, so a label can show one direction and move
            ' another.
            tam(i).Tag = direction(n3)
            tam(i).Font = New Font(tam(i).Font.FontFamily, 100, FontStyle.Bold)
            If tam(i).Name = colors(0) Then
                tam(i).ForeColor = Color.Red
            ElseIf tam(i).Name = colors(1) Then
                tam(i).ForeColor = Color.Blue
            ElseIf tam(i).Name = colors(2) Then
                ' The label named colors(2) is drawn in black, so the handlers rely on its Name,
                ' not its colour on screen.
                tam(i).ForeColor = Color.Black
            ElseIf tam(i).Name = colors(3) Then
                tam(i).ForeColor = Color.Yellow
            Else
                tam(i).ForeColor = Color.Black
            End If
            Me.Controls.Add(tam(i))
        Next
        ' Hiding tam(0) lets the first Advance_Tick move tam(1), since a label moves only once its
        ' predecessor is hidden.
        tam(0).Visible = False
    End Sub
    '時間終了⇒結果発表
    Private Sub gtime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gtime.Click
        ' Clicking gtime ends the round at once, with red, blue and Ptotal left as they stand.
        training4.Show()
        Me.Close()
    End Sub

    Private Sub Advance_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Advance.Tick
        ' Each tick repeats the move for every label whose predecessor is hidden. Answered labels
        ' are hidden themselves, so only the current one is seen away from the centre. For
        ' example, after tam(1) is answered, a tam(2) with Tag ↓ gets Top 440 on the next tick.
        For i = 1 To UBound(tam)
            If tam(i - 1).Visible = False Then
                Select Case tam(i).Tag
                    Case "↑"
                        tam(i).Top = v1
                    Case "↓"
                        tam(i).Top = v2
                    Case "←"
                        tam(i).Left = v3
                        ' Sideways moves also set Top to 255, which differs from vv1, so the
                        ' handlers accept the moved label.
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

    ''' <summary>
    ''' The timer ticks every 10 ms or later, and reads Ktime, hundredths up to 99, from clock. For
    ''' example, 12 s and 5 hundredths give "12.05秒".
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        Dim ms As Long = clock.ElapsedMilliseconds
        Ttime = ms \ 1000
        ' \ binds tighter than Mod, so this is (ms \ 10) Mod 100. For example, 83479 ms gives
        ' Ttime 83 and Ktime 47.
        Ktime = ms \ 10 Mod 100
        ' Ttime is not split into minutes, so 83479 ms reads "83.47秒" on the other form and "83秒"
        ' on this form's gtime.
        directionstroop3_end.gtime.Text = Ttime & "." & Format(Ktime, "00") & "秒"
        gtime.Text = Ttime & "秒"
    End Sub

    ''' <summary>
    ''' Button1 answers ←. A colors(0) label showing ←, a colors(1) label showing → or a colors(2)
    ''' label with Tag ← is right.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This is counted before the checks. Checks ① to ③ take it back when the answer is right.
        If tam(v).Name = colors(0) Then
            red += 1
        Else
            blue += 1
        End If
        '①
        If tam(v).Top <> vv1 Then
            ' Top <> vv1 requires the label to have been moved by Advance_Tick first.
            If tam(v).Name = colors(0) And tam(v).Text = direction(0) Then
                If Not tam(v - 1).Visible Then
                    If tam(v).Visible Then
                        ' TabIndex was set to o + i in Load, so this matches the label built for
                        ' slot v.
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            ' Takes back the count made above, so red and blue end up counting
                            ' only wrong answers.
                            red -= 1
                            s1 = 0
                            v += 1
                        End If
                    End If
                End If
            End If
        End If
        '②
        If tam(v).Top <> vv1 Then
            ' After a right ① has raised v, this reads the next label, which still sits at vv1
            ' until the timer moves it, so one click cannot answer two labels.
            If tam(v).Name = colors(1) And tam(v).Text = direction(3) Then
                If Not tam(v - 1).Visible Then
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
        '③
        If tam(v).Top <> vv1 Then
            If tam(v).Name = colors(2) And tam(v).Tag = direction(0) Then
                If Not tam(v - 1).Visible Then
                    If tam(v).Visible Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            ' colors(2) labels were counted in blue by the Else branch above, so
                            ' the count is taken back from blue.
                            blue -= 1
                            s1 = 0
                            v += 1
                        End If
                    End If
                End If
            End If
        End If


        ' Ptotal counts every press, right or wrong. For example, 30 right answers take v from 1
        ' to o = 31 and end the round.
        Ptotal += 1
        If v = o Then
            training4.Show()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Button2 answers ↑. A colors(0) label showing ↑, a colors(1) label showing ↓ or a colors(2)
    ''' label with Tag ↑ is right.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If tam(v).Name = colors(0) Then
            red += 1
        Else
            blue += 1
        End If
        '①
        If tam(v).Top <> vv1 Then
            If tam(v).Name = colors(0) And tam(v).Text = direction(1) Then
                If Not tam(v - 1).Visible Then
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
        '②
        If tam(v).Top <> vv1 Then
            If tam(v).Name = colors(1) And tam(v).Text = direction(2) Then
                If Not tam(v - 1).Visible Then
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
        '③
        If tam(v).Top <> vv1 Then
            If tam(v).Name = colors(2) And tam(v).Tag = direction(1) Then
                If Not tam(v - 1).Visible Then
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
            training4.Show()
            Me.Close()
        End If
    End Sub

    
    ''' <summary>
    ''' Button3 answers ↓. A colors(0) label showing ↓, a colors(1) label showing ↑ or a colors(2)
    ''' label with Tag ↓ is right.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If tam(v).Name = colors(0) Then
            red += 1
        Else
            blue += 1
        End If
        '①
        If tam(v).Top <> vv1 Then
            If tam(v).Name = colors(0) And tam(v).Text = direction(2) Then
                If Not tam(v - 1).Visible Then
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
        '②
        If tam(v).Top <> vv1 Then
            If tam(v).Name = colors(1) And tam(v).Text = direction(1) Then
                If Not tam(v - 1).Visible Then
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
        '③
        If tam(v).Top <> vv1 Then
            If tam(v).Name = colors(2) And tam(v).Tag = direction(2) Then
                If Not tam(v - 1).Visible Then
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
            training4.Show()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Button4 answers →. A colors(0) label showing →, a colors(1) label showing ← or a colors(2)
    ''' label with Tag → is right.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If tam(v).Name = colors(0) Then
            red += 1
        Else
            blue += 1
        End If
        '①
        If tam(v).Top <> vv1 Then
            If tam(v).Name = colors(0) And tam(v).Text = direction(3) Then
                If Not tam(v - 1).Visible Then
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
        '②
        If tam(v).Top <> vv1 Then
            If tam(v).Name = colors(1) And tam(v).Text = direction(0) Then
                If Not tam(v - 1).Visible Then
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
        '③
        If tam(v).Top <> vv1 Then
            ' This rule reads Tag, the movement, not Text. For example, a colors(2) label showing
            ' ← with Tag → is answered right here.
            If tam(v).Name = colors(2) And tam(v).Tag = direction(3) Then
                If Not tam(v - 1).Visible Then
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
            training4.Show()
            Me.Close()
        End If
    End Sub
End Class
