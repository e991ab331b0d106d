''' <summary>
''' Runs a timed arrow drill. On load it builds 32 large arrow labels, each randomly red or blue and
''' parked at Top 300, and the Advance timer raises each label to the display row only once the
''' label before it is hidden. The four buttons each stand for a direction: a red arrow is answered
''' with its own direction and a blue arrow with the opposite one. A right press hides the current
''' label and moves v on. Misses build up in the shared red and blue counters, Timer writes the
''' elapsed time from clock to this form and to directionstroop3_end, and the form hands back to
''' training3 after the last answerable label or a click on gtime.
''' </summary>
Public Class training3_1
    ''' <summary>
    ''' Counts every press, whether it is right or wrong.
    ''' </summary>
    Dim Ptotal As Integer = 0 '押下回数取得
    ''' <summary>
    ''' o is both the top index of tam, so the labels are tam(0) to tam(31), and the base added to
    ''' each TabIndex. When v reaches o the round ends, so only labels 1 to 30 are ever answered.
    ''' </summary>
    Dim o As Integer = 31  '配列の最後の数(タグ用）
    Dim direction() As String = New String() {"←", "↑", "↓", "→"} ' 矢印
    Dim colors() As String = New String() {"赤", "青", "緑", "黄", "黒"} '色
    Dim n1 As Integer '方向のランダム
    Dim n2 As Integer '色のランダム
    Dim n3 As Integer '矢印のランダム
    Dim s1 As Integer '解答済みラベルのインデックス
    Dim tam(o) As Label
    Dim p As Panel
    Dim kf As Integer = 0
    ''' <summary>
    ''' v is the index of the label now waiting for an answer; it starts at 1 because tam(0) is
    ''' hidden on load and never answered.
    ''' </summary>
    Dim v As Integer = 1 '表示位置用
    ''' <summary>
    ''' v1 is the display row. vv1 below is the parking row, and a label whose Top still equals vv1
    ''' has not been brought up yet.
    ''' </summary>
    Dim v1 As Integer = 90
    Dim v2 As Integer = 440
    Dim v3 As Integer = 0
    Dim v4 As Integer = 380
    Dim vv1 As Integer = 300
    Dim h(3) As Integer
    Private Sub training3_1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ControlBox = False
        FormBorderStyle = FormBorderStyle.None
        Left = 0
        Top = 0
        Height = 300
        Width = 600
        BackColor = Color.White

        ' red and blue live outside this class and count misses by arrow colour; they are zeroed
        ' on each load so a new round starts clean.
        red = 0
        blue = 0

        If (Ttime <> 0 Or Ktime <> 0 Or Gtotal) Then
            Ttime = 0
            Ktime = 0
            Gtotal = 0
        End If

        Dim i As Integer

        Randomize() '乱数の初期化

        For i = 0 To tam.GetUpperBound(0)

            tam(i) = New Label()
            tam(i).AutoSize = True
            n1 = Int(Rnd() * direction.Length) '乱数の設定(方向)'
            ' n2 only ever takes 0 or 1, so every label is named 赤 or 青 and gets red or blue text.
            n2 = Int(Rnd() * 2) '乱数の設定(色)'
            n3 = Int(Rnd() * direction.Length) '乱数の設定(矢印)'

            tam(i).Text = direction(n1)
            tam(i).Name = colors(n2)
            tam(i).Height = 200
            tam(i).Width = 200
            tam(i).Left = 400
            tam(i).Top = vv1
            ' The buttons compare this value against o + v before hiding a label; for example,
            ' tam(5) gets 36.
            tam(i).TabIndex = o + i
            tam(i).Tag = direction(n3)
            tam(i).Font = New Font(tam(i).Font.FontFamily, 100, FontStyle.Bold)

            If (tam(i).Name = colors(0)) Then
                tam(i).ForeColor = Color.Red
            ElseIf (tam(i).Name = colors(1)) Then
                tam(i).ForeColor = Color.Blue
            ElseIf (tam(i).Name = colors(2)) Then
                tam(i).ForeColor = Color.Black
            ElseIf (tam(i).Name = colors(3)) Then
                tam(i).ForeColor = Color.Yellow
            Else
                tam(i).ForeColor = Color.Black
            End If

            Controls.Add(tam(i))


        Next
        ' Hiding tam(0) lets tam(1) pass the "previous label hidden" test in Advance_Tick, which
        ' starts the chain.
        tam(0).Visible = False


    End Sub

    ''' <summary>
    ''' Leaves the round at once, without reaching the v = o end check.
    ''' </summary>
    Private Sub gtime_Click(sender As Object, e As EventArgs) Handles gtime.Click
        training3.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Answered labels stay hidden, so raised labels stay at v1, and each new label appears only on
    ''' the first tick after the one before it is answered.
    ''' </summary>
    Private Sub Advance_Tick(sender As Object, e As EventArgs) Handles Advance.Tick
        Dim i As Integer


        '前の文字が消えないと表示されない
        For i = 1 To tam.GetUpperBound(0)
            If (Not tam(i - 1).Visible) Then
                tam(i).Top = v1
            End If
        Next
    End Sub


    ' Starts with the screen, as its Timer does.
    Dim clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        ' The Timer's 10 ms ticks come late, so Ttime and Ktime (hundredths) are read from clock.
        Dim ms As Long = clock.ElapsedMilliseconds
        ' For example, 12345 ms gives Ttime 12 and Ktime 1234 Mod 100 = 34, because \ binds
        ' tighter than Mod.
        Ttime = ms \ 1000
        Ktime = ms \ 10 Mod 100
        ' Ktime is zero-padded, so 3 seconds and 5 hundredths shows as "3.05秒".
        directionstroop3_end.gtime.Text = Ttime & "." & Format(Ktime, "00") & "秒" ' ここに 秒数を代入
        gtime.Text = Ttime & "秒" ' ここに 秒数を代入
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Every press first adds to red or blue by the arrow's colour; a correct answer takes that
        ' count back off.
        If (tam(v).Name = colors(0)) Then
            red = red + 1
        Else
            blue = blue + 1
        End If
        ' A press before the label has risen, while its Top is still vv1, still counts as a miss
        ' above but can never be correct.
        If ((tam(v).Top <> vv1)) Then
            ' Button1 stands for ←: a red ← is correct, and in the next block a blue → is correct,
            ' since blue arrows take the opposite direction.
            If ((tam(v).Name = colors(0) And tam(v).Text = direction(0))) Then
                If (tam(v - 1).Visible = False) Then
                    If (tam(v).Visible) Then
                        If (tam(v).TabIndex = o + v) Then
                            tam(v).Visible = False
                            red = red - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If
        ' After a correct answer in the block above, v points at the next label, whose Top is
        ' still vv1, so this block cannot fire too; one press clears at most one label.
        If ((tam(v).Top <> vv1)) Then
            If ((tam(v).Name = colors(1) And tam(v).Text = direction(3))) Then
                If (tam(v - 1).Visible = False) Then
                    If (tam(v).Visible) Then
                        If (tam(v).TabIndex = o + v) Then
                            tam(v).Visible = False
                            blue = blue - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If

        Ptotal = Ptotal + 1
        ' v reaching o means labels 1 to 30 are done, so control passes back to training3.
        If (v = o) Then
            training3.Show()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as Button1, but for ↑: a red ↑ or a blue ↓ is correct.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If (tam(v).Name = colors(0)) Then
            red = red + 1
        Else
            blue = blue + 1
        End If
        If ((tam(v).Top <> vv1)) Then
            If ((tam(v).Name = colors(0) And tam(v).Text = direction(1))) Then
                If (tam(v - 1).Visible = False) Then
                    If (tam(v).Visible) Then
                        If (tam(v).TabIndex = o + v) Then
                            tam(v).Visible = False
                            red = red - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If
        If ((tam(v).Top <> vv1)) Then
            If ((tam(v).Name = colors(1) And tam(v).Text = direction(2))) Then
                If (tam(v - 1).Visible = False) Then
                    If (tam(v).Visible) Then
                        If (tam(v).TabIndex = o + v) Then
                            tam(v).Visible = False
                            blue = blue - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If


        Ptotal = Ptotal + 1
        If (v = o) Then
            training3.Show()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as Button1, but for ↓: a red ↓ or a blue ↑ is correct.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If (tam(v).Name = colors(0)) Then
            red = red + 1
        Else
            blue = blue + 1
        End If
        If ((tam(v).Top <> vv1)) Then
            If ((tam(v).Name = colors(0) And tam(v).Text = direction(2))) Then
                If (tam(v - 1).Visible = False) Then
                    If (tam(v).Visible) Then
                        If (tam(v).TabIndex = o + v) Then
                            tam(v).Visible = False
                            red = red - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If
        If ((tam(v).Top <> vv1)) Then
            If ((tam(v).Name = colors(1) And tam(v).Text = direction(1))) Then
                If (tam(v - 1).Visible = False) Then
                    If (tam(v).Visible) Then
                        If (tam(v).TabIndex = o + v) Then
                            tam(v).Visible = False
                            blue = blue - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If

        Ptotal = Ptotal + 1
        If (v = o) Then
            training3.Show()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as Button1, but for →: a red → or a blue ← is correct.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If (tam(v).Name = colors(0)) Then
            red = red + 1
        Else
            blue = blue + 1
        End If
        If ((tam(v).Top <> vv1)) Then
            If ((tam(v).Name = colors(0) And tam(v).Text = direction(3))) Then
                If (tam(v - 1).Visible = False) Then
                    If (tam(v).Visible) Then
                        If (tam(v).TabIndex = o + v) Then
                            tam(v).Visible = False
                            red = red - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If

        ' As in Button1, this second block sees the next label only after the first block has
        ' advanced v, and that label is still parked, so it cannot match on the same press.
        If ((tam(v).Top <> vv1)) Then
            If ((tam(v).Name = colors(1) And tam(v).Text = direction(0))) Then
                If (tam(v - 1).Visible = False) Then
                    If (tam(v).Visible) Then
                        If (tam(v).TabIndex = o + v) Then
                            tam(v).Visible = False
                            blue = blue - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If

        ' Ptotal rises on every press, even one that ends the round.
        Ptotal = Ptotal + 1
        If (v = o) Then
            training3.Show()
            Me.Close()
        End If
    End Sub
End Class
