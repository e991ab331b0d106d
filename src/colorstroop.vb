''' <summary>
''' Runs a color-word test: on load it builds a set of labels, each showing a color word in a
''' randomly chosen ink, and places them at the form's lower edge. The Advance timer moves the next
''' label up into view once the one before it is hidden, while Timer writes the elapsed time to db
''' and to colorstroop_end. Each of the four buttons stands for one ink color. A click that matches
''' the current label's ink hides that label and moves v on, and every click adds to Ptotal. After
''' ten correct clicks the handler stores the miss count, shows colorstroop_end and closes this
''' form.
''' </summary>
Public Class colorstroop

    ''' <summary>
    ''' Counts every button click, right or wrong.
    ''' </summary>
    Dim Ptotal As Integer = 0
    ''' <summary>
    ''' Sizes tam to indices 0 to 11, and is also the value of v that ends the round.
    ''' </summary>
    Dim o As Integer = 11
    Dim n1 As Integer
    Dim n2 As Integer
    Dim s1 As Integer

    Dim tam(o) As Label
    Dim kf As Integer = 0
    ''' <summary>
    ''' Index of the label that must be answered next; it starts at 1 because tam(0) is hidden at
    ''' load.
    ''' </summary>
    Dim v As Integer = 1

    ''' <summary>
    ''' The Top that a label gets when it moves into view.
    ''' </summary>
    Dim v1 As Integer = 165
    Dim v2 As Integer = 100

    Dim h(3) As Integer
    Dim colorNames As String() = New String() {"赤", "青", "緑", "黄", "黒"}

    Private Sub colorstroop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ControlBox = False
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Left = 0
        Top = 0
        Height = 300
        Width = 600
        BackColor = Color.White

        ' Zeroes the values this form later writes, so a new run starts from zero.
        If db.Ttime <> 0 Or db.Ktime <> 0 Or db.Gtotal <> 0 Then
            db.Ttime = 0
            db.Ktime = 0
            db.Gtotal = 0
        End If

        Dim i As Integer

        ' Seeds Rnd from the system timer so each run gets a different sequence.
        Randomize()
        For i = 0 To tam.GetUpperBound(0)
            tam(i) = New Label
            tam(i).AutoSize = True

            ' n1 picks the word shown and n2 picks the ink; they are drawn separately, so the word
            ' and the ink may or may not agree.
            n1 = Int(Rnd() * 4)
            n2 = Int(Rnd() * 4)
            tam(i).Name = colorNames(n2)
            tam(i).Text = colorNames(n1)

            tam(i).Height = 200
            tam(i).Width = 200
            tam(i).Left = 400
            ' Top 300 equals the form's Height, so each label starts just below the visible area.
            tam(i).Top = 300
            ' Records the label's place in the sequence; the button handlers accept only the label
            ' whose TabIndex equals o + v.
            tam(i).TabIndex = o + i
            tam(i).Tag = n2
            tam(i).Font = New Font(tam(i).Font.FontFamily, 100, FontStyle.Bold)
            If tam(i).Name = colorNames(0) Then
                tam(i).ForeColor = Color.OrangeRed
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

        ' Hiding tam(0) lets Advance_Tick bring tam(1) into view first.
        tam(0).Visible = False

    End Sub

    Private Sub gtime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gtime.Click


        colorstroop_end.Show()
        Me.Close()

    End Sub


    Private Sub Advance_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Advance.Tick
        Dim i As Integer

        ' Moves each label whose predecessor is hidden to v1, so hiding one label lets the next
        ' one rise on the following tick.
        For i = 1 To tam.GetUpperBound(0)
            If tam(i - 1).Visible = False Then
                tam(i).Top = v1
            End If
        Next

    End Sub

    ' Starts with the screen, as its Timer does.
    Dim clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()

    ''' <summary>
    ''' Reads the time from clock, as the Timer's 10 ms ticks come late: 2.5 seconds give Ttime 2
    ''' and Ktime 50, shown as "2.50秒".
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        'タイマー時間を秒表示
        Dim ms As Long = clock.ElapsedMilliseconds
        db.Ttime = ms \ 1000
        db.Ktime = ms \ 10 Mod 100

        colorstroop_end.gtime.Text = db.Ttime & "." & Format(db.Ktime, "00") & "秒"
        ' Shows whole seconds only, while the end form gets hundredths.
        gtime.Text = db.Ttime & "秒"

        ' Cycles kf through 0 to 99.
        kf = kf + 1
        If kf = 100 Then
            kf = 0
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Button1 stands for colorNames(0), which is drawn in OrangeRed.
        If tam(v).Name = colorNames(0) Then
            ' The further checks ensure that only the label now in view, at position v, is
            ' removed.
            If tam(v - 1).Visible = False Then
                If tam(v).Visible = True Then
                    If tam(v).TabIndex = o + v Then
                        tam(v).Visible = False
                        s1 = 0
                        v = v + 1
                    End If
                End If
            End If
        End If

        ' Counts the click even if it did not match.
        Ptotal += 1

        If v = o Then
            ' Reaching o takes ten correct clicks, so Ptotal - o + 1 is the number of wrong ones.
            ' For example, 13 clicks give 13 - 11 + 1 = 2 misses.
            db.Gtotal = Ptotal - o + 1
            colorstroop_end.gmiss.Text = Ptotal - o + 1
            colorstroop_end.Show()
            Me.Close()
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Button2.Click
        ' Does the same as Button1_Click, but for colorNames(1), which is drawn in Blue.
        If tam(v).Name = colorNames(1) Then
            If tam(v - 1).Visible = False Then
                If tam(v).Visible = True Then
                    If tam(v).TabIndex = o + v Then
                        tam(v).Visible = False
                        s1 = 0

                        v = v + 1
                    End If
                End If
            End If
        End If

        Ptotal += 1

        If v = o Then
            db.Gtotal = Ptotal - o + 1
            colorstroop_end.gmiss.Text = Ptotal - o + 1
            colorstroop_end.Show()
            Me.Close()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Button3.Click
        ' Does the same as Button1_Click, but for colorNames(2), which is drawn in Green.
        If tam(v).Name = colorNames(2) Then
            If tam(v - 1).Visible = False Then
                If tam(v).Visible = True Then
                    If tam(v).TabIndex = o + v Then
                        tam(v).Visible = False
                        s1 = 0

                        v = v + 1
                    End If
                End If
            End If
        End If

        Ptotal += 1

        If v = o Then
            db.Gtotal = Ptotal - o + 1
            colorstroop_end.gmiss.Text = Ptotal - o + 1
            colorstroop_end.Show()
            Me.Close()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Button4.Click
        ' Does the same as Button1_Click, but for colorNames(3), which is drawn in Yellow.
        If tam(v).Name = colorNames(3) Then
            If tam(v - 1).Visible = False Then
                If tam(v).Visible = True Then
                    If tam(v).TabIndex = o + v Then
                        tam(v).Visible = False
                        s1 = 0
                        v = v + 1
                    End If
                End If
            End If
        End If

        Ptotal += 1

        If v = o Then
            db.Gtotal = Ptotal - o + 1
            colorstroop_end.gmiss.Text = Ptotal - o + 1
            colorstroop_end.Show()
            Me.Close()
        End If
    End Sub
End Class
