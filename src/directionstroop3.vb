''' <summary>
''' Runs a timed direction-Stroop trial on a borderless 600×600 form. Load builds twelve stacked
''' arrow labels, each with a random shown arrow, color name and movement direction. Advance_Tick
''' slides out the label that follows the last hidden one, and the four button handlers judge the
''' press against the label at index v. A red label is answered by its shown arrow, a blue one by
''' the opposite arrow, and a 緑-named one (painted black) by the way it moved. Correct presses hide
''' the label and advance v; when v reaches o, the miss count goes to directionstroop3_end and this
''' form closes, while Timer_Tick keeps writing the elapsed time to both forms.
''' </summary>
Public Class directionstroop3
    ''' <summary>
    ''' Counts every button press, right or wrong, so the misses can be derived once the trial ends.
    ''' </summary>
    Dim Ptotal As Integer = 0
    ''' <summary>
    ''' Upper bound of tam, so labels 0 to 11 exist. The trial ends when v reaches this value, and
    ''' each TabIndex is offset by it.
    ''' </summary>
    Dim o As Integer = 11
    Dim direction() As String = New String() {"←", "↑", "↓", "→"}
    ''' <summary>
    ''' Load only draws the first three names (n2 is 0 to 2). Each label's Name holds one of them as
    ''' the key the handlers test.
    ''' </summary>
    Dim colorNames() As String = New String() {"赤", "青", "緑", "黄", "黒"}
    Dim n1 As Integer
    Dim n2 As Integer
    Dim n3 As Integer
    Dim s1 As Integer
    ''' <summary>
    ''' tam(0) is hidden at start and only serves as the hidden predecessor of tam(1). Labels 1 to
    ''' 10 are the ones scored.
    ''' </summary>
    Dim tam(o) As Label
    Dim p As Panel
    Dim kf As Integer = 0
    ''' <summary>
    ''' Index of the label being judged. It starts at 1 because tam(0) is never shown.
    ''' </summary>
    Dim v As Integer = 1
    ''' <summary>
    ''' v1 and v2 are the Top values for an up or down move, and v3 and v4 are the Left values for a
    ''' left or right move, all used by Advance_Tick.
    ''' </summary>
    Dim v1 As Integer = 90
    Dim v2 As Integer = 440
    Dim v3 As Integer = 0
    Dim v4 As Integer = 380
    ''' <summary>
    ''' Top of the panel and of every label at rest. A label whose Top still equals this has not
    ''' been moved out yet, which the handlers test before judging it.
    ''' </summary>
    Dim vv1 As Integer = 225
    Dim h(3) As Integer
    Private Sub directionstroop3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ControlBox = False
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.Left = 0
        Me.Top = 0
        Me.Height = 600
        Me.Width = 600
        Me.BackColor = Color.White
        ' red and blue live outside this class. The handlers leave them holding the wrong presses
        ' on 赤 labels and on the other labels.
        red = 0
        blue = 0

        ' Gtotal is read as a Boolean here, so any nonzero value triggers the reset. In every case
        ' all three start the trial at zero.
        If (Ttime <> 0 Or Ktime <> 0) Or Gtotal Then
            Ttime = 0
            Ktime = 0
            Gtotal = 0
        End If

        ' A 200×200 square centered across the 600-pixel width (175 + 200 + 175) at the labels'
        ' resting height.
        p = New Panel()
        p.BackColor = Color.Gray
        p.Height = 200
        p.Width = 200
        p.Left = 175
        p.Top = vv1
        Me.Controls.Add(p)

        ' Seeds Rnd from the system timer so each run draws a different sequence.
        Randomize()

        Dim i As Integer
        For i = 0 To tam.GetUpperBound(0)
            tam(i) = New Label()

            tam(i).AutoSize = True
            ' n1 and n3 are 0 to 3 and are drawn independently, so a label's shown arrow (Text)
            ' and its motion (Tag) often differ.
            n1 = Int(Rnd() * 4)
            n2 = Int(Rnd() * 3)
            n3 = Int(Rnd() * 4)

            tam(i).Text = direction(n1)
            tam(i).Name = colorNames(n2)
            tam(i).Height = 200
            tam(i).Width = 200
            tam(i).Left = 185
            tam(i).Top = vv1
            ' Gives tam(i) the value o + i, e.g. 14 for tam(3). The handlers compare it with o +
            ' v.
            tam(i).TabIndex = o + i
            ' The direction of travel, read by Advance_Tick to place the label and by the 緑 rule
            ' in the handlers.
            tam(i).Tag = direction(n3)
            tam(i).Font = New Font(tam(i).Font.FontFamily, 100, FontStyle.Bold)

            ' Only 赤, 青 and 緑 reach this chain; 緑 is painted Black.
            If tam(i).Name = colorNames(0) Then
                tam(i).ForeColor = Color.Red
            Else
                If tam(i).Name = colorNames(1) Then
                    tam(i).ForeColor = Color.Blue
                Else
                    If tam(i).Name = colorNames(2) Then
                        tam(i).ForeColor = Color.Black
                    Else
                        If tam(i).Name = colorNames(3) Then
                            tam(i).ForeColor = Color.Yellow
                        Else
                            tam(i).ForeColor = Color.Black
                        End If
                    End If
                End If
            End If
            Me.Controls.Add(tam(i))
        Next i
        ' Hiding tam(0) lets Advance_Tick move tam(1) on its first tick, and lets the handlers'
        ' predecessor check pass while v is 1.
        tam(0).Visible = False
    End Sub

    Private Sub gtime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gtime.Click
        ' Ends the trial at once without setting Gtotal or the miss text.
        directionstroop3_end.Show()
        Me.Close()
    End Sub

    Private Sub Advance_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Advance.Tick
        Dim i As Integer
        ' Starts at 1 because tam(0) has no predecessor. Each tick re-places every label whose
        ' predecessor is hidden. For already hidden ones this just repeats the same fixed
        ' position, so only tam(v) visibly moves.
        For i = 1 To tam.GetUpperBound(0)
            If tam(i - 1).Visible = False Then
                ' ↑ moves the label to Top 90 and ↓ to Top 440. ← moves it to Left 0 and → to Left
                ' 380, both lowered to Top 255. Every result differs from vv1, which marks the
                ' label as ready to judge.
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
        Next i
    End Sub

    ' Starts with the screen, as its Timer does.
    Dim clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()

    ''' <summary>
    ''' Runs every 10 ms or later, and reads the time from clock: after 2.5 seconds Ttime is 2 and
    ''' Ktime is 50.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' Example: 61234 ms gives Ttime 61 and Ktime 23 (6123 Mod 100). This shows as 61.23秒 on
        ' the end form and 61秒 here. \ binds tighter than Mod, so Ktime stays within 0 to 99.
        Dim ms As Long = clock.ElapsedMilliseconds
        Ttime = ms \ 1000
        Ktime = ms \ 10 Mod 100
        ' Format pads to two digits, e.g. 7 becomes "07". The end form's text is kept current so
        ' it is ready whenever that form opens.
        directionstroop3_end.gtime.Text = Ttime & "." & Format(Ktime, "00") & "秒"
        gtime.Text = Ttime & "秒"
    End Sub

    ''' <summary>
    ''' Handles a ← press: a red label whose shown arrow is ←, a blue one whose shown arrow is →, or
    ''' a 緑 one that moved ←.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '赤・青判定
        If tam(v).Name = colorNames(0) Then
            ' Every press is first counted as a miss in red (for 赤) or blue (for 青 and 緑). A
            ' matching block below subtracts it back, so a correct press leaves both counters
            ' unchanged.
            red = red + 1
        Else
            blue = blue + 1
        End If
        ' The label must already be moved out; pressing before the tick scores a miss. This test
        ' also stops one press from clearing two labels: after v advances, the new tam(v) still
        ' sits at vv1, so the later blocks skip it.
        If tam(v).Top <> vv1 Then
            If tam(v).Name = colorNames(0) And tam(v).Text = direction(0) Then
                ' These three checks hold for the label in play: its predecessor is hidden, it is
                ' visible, and its TabIndex was set to o + v in Load.
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            red = red - 1
                            s1 = 0
                            ' Moves on to the next label, which Advance_Tick slides out on its
                            ' next tick.
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If

        If tam(v).Top <> vv1 Then
            ' 青 is answered by the arrow opposite to its shown one, so a shown → is answered with
            ' this ← press.
            If tam(v).Name = colorNames(1) And tam(v).Text = direction(3) Then
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            blue = blue - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If

        If tam(v).Top <> vv1 Then
            ' 緑 is judged by Tag, the way it moved, not by Text. Its hit subtracts from blue
            ' because the opening tally added to blue.
            If tam(v).Name = colorNames(2) And tam(v).Tag = direction(0) Then
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            blue = blue - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If

        ' Counts every press. After the 10th correct answer v equals o (11), so misses are Ptotal
        ' - 10; for example, 13 presses give Gtotal 3.
        Ptotal = Ptotal + 1
        If v = o Then
            Gtotal = Ptotal - o + 1
            directionstroop3_end.gmiss.Text = Ptotal - o + 1
            ' The end form's miss text is set before it is shown, then this form closes.
            directionstroop3_end.Show()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Handles an ↑ press: a red label showing ↑, a blue one showing ↓, or a 緑 one that moved ↑.
    ''' Otherwise it follows Button1_Click step for step.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '赤・青判定
        If tam(v).Name = colorNames(0) Then
            red = red + 1
        Else
            blue = blue + 1
        End If
        If tam(v).Top <> vv1 Then
            If tam(v).Name = colorNames(0) And tam(v).Text = direction(1) Then
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            red = red - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If

        If tam(v).Top <> vv1 Then
            If tam(v).Name = colorNames(1) And tam(v).Text = direction(2) Then
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            blue = blue - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If

        If tam(v).Top <> vv1 Then
            If tam(v).Name = colorNames(2) And tam(v).Tag = direction(1) Then
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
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
        If v = o Then
            Gtotal = Ptotal - o + 1
            directionstroop3_end.gmiss.Text = Ptotal - o + 1
            directionstroop3_end.Show()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Handles a ↓ press: a red label showing ↓, a blue one showing ↑, or a 緑 one that moved ↓.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '赤・青判定
        If tam(v).Name = colorNames(0) Then
            red = red + 1
        Else
            blue = blue + 1
        End If
        If tam(v).Top <> vv1 Then
            If tam(v).Name = colorNames(0) And tam(v).Text = direction(2) Then
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            red = red - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If

        If tam(v).Top <> vv1 Then
            If tam(v).Name = colorNames(1) And tam(v).Text = direction(1) Then
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            blue = blue - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If

        If tam(v).Top <> vv1 Then
            ' The 緑 test reads Tag, so a 緑 label showing ↑ but moving ↓ is answered here.
            If tam(v).Name = colorNames(2) And tam(v).Tag = direction(2) Then
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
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
        If v = o Then
            Gtotal = Ptotal - o + 1
            directionstroop3_end.gmiss.Text = Ptotal - o + 1
            directionstroop3_end.Show()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Handles a → press: a red label showing →, a blue one showing ←, or a 緑 one that moved →.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '赤・青判定
        If tam(v).Name = colorNames(0) Then
            red = red + 1
        Else
            blue = blue + 1
        End If
        If tam(v).Top <> vv1 Then
            If tam(v).Name = colorNames(0) And tam(v).Text = direction(3) Then
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            red = red - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If

        If tam(v).Top <> vv1 Then
            If tam(v).Name = colorNames(1) And tam(v).Text = direction(0) Then
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
                            tam(v).Visible = False
                            blue = blue - 1
                            s1 = 0
                            v = v + 1
                        End If
                    End If
                End If
            End If
        End If

        If tam(v).Top <> vv1 Then
            If tam(v).Name = colorNames(2) And tam(v).Tag = direction(3) Then
                If tam(v - 1).Visible = False Then
                    If tam(v).Visible = True Then
                        If tam(v).TabIndex = o + v Then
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
        ' tam(11) would be moved out once tam(10) hides, but the form closes in this same press,
        ' so tam(11) is never judged.
        If v = o Then
            Gtotal = Ptotal - o + 1
            directionstroop3_end.gmiss.Text = Ptotal - o + 1
            directionstroop3_end.Show()
            Me.Close()
        End If
    End Sub
End Class
