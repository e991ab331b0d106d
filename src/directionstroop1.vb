''' <summary>
''' Runs a direction Stroop task on a fixed 600-pixel form. Load stacks twelve large black arrow
''' labels at the centre, each showing a random arrow as text and carrying a separately random arrow
''' as Tag. The Advance timer slides the next unanswered label toward the edge named by its Tag, and
''' each of the four buttons accepts one Tag direction. A correct press hides that label and
''' advances the index v, while every press, right or wrong, adds to Ptotal. When v reaches o, the
''' miss count goes to directionstroop1_end, which this form shows before closing itself.
''' </summary>
Public Class directionstroop1
    Private Sub directionstroop1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ControlBox = False
        Me.FormBorderStyle = FormBorderStyle.None
        Me.Left = 0
        Me.Top = 0
        Me.Height = 600
        Me.Width = 600
        Me.BackColor = Color.White '背景は白

        red = 0
        blue = 0

        ' Clears the timing and miss totals so that a new run starts from zero.
        If Ttime <> 0 Or Ktime <> 0 Or Gtotal <> 0 Then
            Ttime = 0
            Ktime = 0
            Gtotal = 0
        End If


        'パネルを作る
        p = New Panel
        p.BackColor = Color.Gray
        p.Height = 200
        p.Width = 200
        p.Left = 175
        p.Top = vv1
        Me.Controls.Add(p)

        Randomize() 'ランダム化

        'tam配列を処理してるぜ！
        For i As Integer = 0 To tam.GetUpperBound(0)
            tam(i) = New Label
            tam(i).AutoSize = True
            ' n1 picks the arrow that is shown and n3 separately picks the required direction, so
            ' the text matches the answer in about one case in four.
            n1 = Int(Rnd() * 4)
            n2 = Int(Rnd() * 2)
            n3 = Int(Rnd() * 4)

            ' Name is always colors(4), which matches none of colors(0) to colors(3) below, so
            ' every label falls to the Else branch and is drawn black.
            tam(i).Name = colors(4)
            tam(i).Text = direction(n1) '問題文を格納
            tam(i).Height = 200
            tam(i).Width = 200
            tam(i).Left = 185 '画面の中心
            tam(i).Top = vv1
            ' TabIndex o + i (11 to 22) is the value the button handlers compare against o + v.
            tam(i).TabIndex = o + i
            tam(i).Tag = direction(n3)
            tam(i).Font = New Font(tam(i).Font.FontFamily, 100, FontStyle.Bold) 'フォントサイズを変更
            If tam(i).Name = colors(0) Then
                tam(i).ForeColor = Color.Red
            ElseIf tam(i).Name = colors(1) Then
                tam(i).ForeColor = Color.Blue
            ElseIf tam(i).Name = colors(2) Then
                tam(i).ForeColor = Color.Green
            ElseIf tam(i).Name = colors(3) Then
                tam(i).ForeColor = Color.Yellow
            Else
                tam(i).ForeColor = Color.Black
            End If
            Me.Controls.Add(tam(i))

        Next

        ' tam(0) is hidden at once and never answered, so it acts as the hidden predecessor of
        ' tam(1), and the questions start at v = 1.
        tam(0).Visible = False '1番上の問題を消す
    End Sub

    Private s1 As Integer
    Private o As Integer = 11
    ''' <summary>
    ''' With o = 11 the array holds indices 0 to 11, and answering stops when v reaches 11, so
    ''' labels 1 to 10 are the ones answered.
    ''' </summary>
    Dim tam(o) As Label '12回出題
    Dim p As Panel
    Private Ptotal As Integer = 0

    Private kf As Integer = 0
    ''' <summary>
    ''' v is the index of the label currently awaiting an answer.
    ''' </summary>
    Private v As Integer = 1
    ''' <summary>
    ''' v1 and v2 are the Top targets for up and down, v3 and v4 the Left targets for left and
    ''' right, and vv1 is the centre Top that every label starts at.
    ''' </summary>
    Private v1 As Integer = 90
    Private v2 As Integer = 440
    Private v3 As Integer = 0
    Private v4 As Integer = 380
    Private vv1 As Integer = 225
    Private direction() As String = {"←", "↑", "↓", "→"}
    Private colors() As String = {"赤", "青", "緑", "黄", "黒"}
    Private n1 As Integer
    Private n2 As Integer
    Private n3 As Integer
    Private h(3) As Integer

    ''' <summary>
    ''' Clicking the time label ends the run early and opens the result form without setting gmiss.
    ''' </summary>
    Private Sub gtime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gtime.Click
        directionstroop1_end.Show()
        Me.Close()
    End Sub

    Private Sub Advance_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Advance.Tick

        Dim i As Integer

        ' A label moves once its predecessor is hidden, and answered labels are already hidden, so
        ' the only visible label that moves is tam(v).
        For i = 1 To tam.GetUpperBound(0)

            If tam(i - 1).Visible = False Then
                Select Case tam(i).Tag
                    Case "↑"
                        tam(i).Top = v1
                    Case "↓"
                        tam(i).Top = v2
                    Case "←"
                        tam(i).Left = v3
                        ' Left and right moves also shift Top by 30 so that Top differs from vv1,
                        ' which is how the button handlers tell that the label has left the
                        ' centre.
                        tam(i).Top = vv1 + 30
                    Case Else
                        tam(i).Left = v4
                        tam(i).Top = vv1 + 30
                End Select
            End If
        Next
    End Sub

    ' Starts with the screen, as its Timer does.
    Private clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick

        ' The 10 ms ticks come late, so the time is read from clock: Ttime whole seconds and Ktime
        ' hundredths.
        Dim ms As Long = clock.ElapsedMilliseconds
        Ttime = ms \ 1000
        ' For example, 12345 ms gives Ttime 12 and Ktime 34, shown as "12.34秒" on the result form
        ' and "12秒" here.
        Ktime = ms \ 10 Mod 100

        directionstroop1_end.gtime.Text = Ttime & "." & Format(Ktime, "00") & "秒"
        gtime.Text = Ttime & "秒"

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        ' A press is accepted only after Advance has moved tam(v) off the centre row, the button's
        ' direction equals its Tag, and the previous label is hidden.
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

        ' Ptotal counts every press, including early or wrong ones.
        Ptotal += 1 '問題を解いたら+1
        If v = o Then
            ' v reaches 11 after exactly 10 correct presses, so Ptotal - o + 1 is the number of
            ' misses; for example, 13 presses give 3.
            Gtotal = Ptotal - o + 1
            '全問終わったら別フォームの呼び出し
            directionstroop1_end.gmiss.Text = Ptotal - o + 1
            directionstroop1_end.Show()
            Me.Close()
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        If tam(v).Top <> vv1 Then


            ' Same acceptance as Button1, for direction(1), the up arrow.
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

        Ptotal += 1 '問題を解いたら+1
        If v = o Then
            Gtotal = Ptotal - o + 1
            '全問終わったら別フォームの呼び出し
            directionstroop1_end.gmiss.Text = Ptotal - o + 1
            directionstroop1_end.Show()
            Me.Close()
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        If tam(v).Top <> vv1 Then


            ' Same acceptance, for direction(2), the down arrow.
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

        Ptotal += 1 '問題を解いたら+1
        If v = o Then
            Gtotal = Ptotal - o + 1
            '全問終わったら別フォームの呼び出し
            directionstroop1_end.gmiss.Text = Ptotal - o + 1
            directionstroop1_end.Show()
            Me.Close()
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click


        If tam(v).Top <> vv1 Then


            ' Same acceptance, for direction(3), the right arrow.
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

        Ptotal += 1 '問題を解いたら+1
        ' Same end-of-run check as the other buttons: the miss count is passed on only once the
        ' tenth answer has been accepted.
        If v = o Then
            Gtotal = Ptotal - o + 1
            '全問終わったら別フォームの呼び出し
            directionstroop1_end.gmiss.Text = Ptotal - o + 1
            directionstroop1_end.Show()
            Me.Close()
        End If

    End Sub
End Class
