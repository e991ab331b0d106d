Imports System.Reflection

Public Class PlayTests
    Inherits Screens

    Private Shared ReadOnly Opposite As New Dictionary(Of String, String) From {{"←", "→"}, {"→", "←"}, {"↑", "↓"}, {"↓", "↑"}}

    ' The big labels of a test or practice, tam(0) first.
    Private Shared Function Arrows(f As Form) As List(Of Label)
        Return f.Controls.OfType(Of Label)().Where(Function(l) l.Font.Size = 100).ToList()
    End Function

    ' Lets the timers run until the word or arrow in play has left its start row (225 or 300).
    Private Shared Function InPlay(f As Form) As Label
        For i = 1 To 1000
            Application.DoEvents()
            Dim l = Arrows(f).First(Function(a) a.Visible)
            If l.Top <> 225 AndAlso l.Top <> 300 Then Return l
            Threading.Thread.Sleep(5)
        Next
        Throw New TimeoutException(f.Name & ": nothing came into play")
    End Function

    Private Shared Function MovedTo(l As Label) As String
        If l.Top = 90 Then Return "↑"
        If l.Top = 440 Then Return "↓"
        Return If(l.Left = 0, "←", "→")
    End Function

    ' What a player presses: the ink of the word; for a 赤 arrow the way it points, for a 青 one
    ' the opposite, for any other (drawn black) the way it moved.
    Private Shared Function Answer(f As Form, l As Label) As String
        If f.Name = "colorstroop" Then Return {"赤", "青", "緑", "黄"}(Array.IndexOf({Color.OrangeRed, Color.Blue, Color.Green, Color.Yellow}, l.ForeColor))
        If l.ForeColor = Color.Red Then Return l.Text
        If l.ForeColor = Color.Blue Then Return Opposite(l.Text)
        Return MovedTo(l)
    End Function

    Private Shared Sub Press(f As Form, text As String)
        f.Controls.OfType(Of Button)().Single(Function(b) b.Text = text).PerformClick()
    End Sub

    ' Plays to the end by the screen's rule, with one wrong press on the first word or arrow.
    Private Shared Function Play(f As Form) As Label
        Dim first = InPlay(f)
        Press(f, f.Controls.OfType(Of Button)().First(Function(b) b.Text <> Answer(f, first)).Text)
        Do Until f.IsDisposed
            Press(f, Answer(f, InPlay(f)))
        Loop
        Return first
    End Function

    <Theory>
    <InlineData("colorstroop", "colorstroop_end", "colorstroopdata")>
    <InlineData("directionstroop1", "directionstroop1_end", "directionstroopdata1")>
    <InlineData("directionstroop2", "directionstroop2_end", "directionstroopdata2")>
    <InlineData("directionstroop3", "directionstroop3_end", "directionstroopdata3")>
    Public Sub TestPlayedWithOneWrongPressEndsOnItsResults(screen As String, results As String, table As String)
        Dim first = Play(Show(screen))

        Assert.Equal("1", Opened(results).Controls("gmiss").Text)
        Dim row = ResultsTests.Rows(table).Cast(Of DataRow)().Last()
        Assert.Equal("1", row(3))
        If row.ItemArray.Length > 5 Then
            ' The wrong press is tallied in red for a 赤 arrow, else in blue; direction Stroop 1
            ' keeps no tallies.
            Dim inRed = first.ForeColor = Color.Red, tallied = screen <> "directionstroop1"
            Assert.Equal({If(inRed, "1", "0"), If(tallied And Not inRed, "1", "0")}, row.ItemArray.Skip(5))
        End If
    End Sub

    <Theory>
    <InlineData("training2_1", "training2")>
    <InlineData("training3_1", "training3")>
    <InlineData("training4_1", "training4")>
    Public Sub PracticeOf30ArrowsReturnsToItsIntro(practice As String, intro As String)
        Play(Show(practice))
        Assert.NotNull(Opened(intro))
    End Sub

    ' Every arrow is set so that ↑ answers it and ←, ↓ and → do not, and so that the press that
    ' clears one arrow would also answer the next, had that one moved.
    <Theory>
    <InlineData("directionstroop1", "黒↓↑", 0, 0)>
    <InlineData("directionstroop2", "赤↑←,青↓←", 4, 3)>
    <InlineData("directionstroop3", "赤↑←,青↓←,緑←↑", 4, 6)>
    <InlineData("training3_1", "赤↑←,青↓←", 4, 3)>
    <InlineData("training4_1", "赤↑←,青↓←,緑←↑", 4, 6)>
    Public Sub ArrowIsAnsweredOnlyByItsColoursRuleOnceMoved(screen As String, rig As String, red As Integer, blue As Integer)
        Dim f = Show(screen)
        Dim all = Arrows(f)
        Dim drawn = rig.Split(","c)
        For k = 1 To drawn.Length
            all(k).Name = drawn(k - 1)(0)
            all(k).Text = drawn(k - 1)(1)
            all(k).Tag = CStr(drawn(k - 1)(2))
        Next

        Press(f, "↑")
        Assert.True(all(1).Visible)
        For k = 1 To drawn.Length
            Assert.Same(all(k), InPlay(f))
            For Each wrong In {"←", "↓", "→"}
                Press(f, wrong)
            Next
            Assert.True(all(k).Visible)
            Press(f, "↑")
            Assert.False(all(k).Visible)
            Assert.True(all(k + 1).Visible)
        Next
        Assert.Equal({red, blue}, {db.red, db.blue})
    End Sub

    ' Lets a screen's Timer run until its time is past a second and within a tenth of a whole
    ' one, and checks that time against the real time since the screen was opened.
    Private Shared Function RunPastASecond(screen As String) As Form
        Dim watch = Diagnostics.Stopwatch.StartNew()
        Dim f = Show(screen)
        Do Until db.Ttime >= 1 AndAlso db.Ktime < 10
            Application.DoEvents()
            Threading.Thread.Sleep(1)
            If watch.ElapsedMilliseconds > 5000 Then Throw New TimeoutException(screen & ": the time stood still")
        Loop
        Assert.InRange(db.Ttime + db.Ktime / 100, watch.Elapsed.TotalSeconds - 0.3, watch.Elapsed.TotalSeconds)
        Return f
    End Function

    <Theory>
    <InlineData("colorstroop", "colorstroop_end")>
    <InlineData("directionstroop1", "directionstroop1_end")>
    <InlineData("directionstroop2", "directionstroop2_end")>
    <InlineData("directionstroop3", "directionstroop3_end")>
    Public Sub TimeShowsHundredthsAndAClickOnItEndsTheTest(screen As String, results As String)
        Dim f = RunPastASecond(screen)
        Dim shown = db.Ttime & ".0" & db.Ktime & "秒"

        Click(f.Controls("gtime"))

        Assert.Equal(shown, Opened(results).Controls("gtime").Text)
        Assert.True(f.IsDisposed)
    End Sub

    ' A practice writes its time, too, to the label of a test's results screen, which it does not open.
    <Theory>
    <InlineData("training2_1", "training2", "directionstroop1_end")>
    <InlineData("training3_1", "training3", "directionstroop3_end")>
    <InlineData("training4_1", "training4", "directionstroop3_end")>
    Public Sub ClickOnTheTimeEndsAPracticeOnItsIntro(practice As String, intro As String, results As String)
        Dim f = RunPastASecond(practice)
        Dim forms = GetType(title).Assembly.GetType("脳トレーニングアプリケーション.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim resultsForm As Form = CallByName(forms, results, CallType.Get)
        Assert.Equal(db.Ttime & ".0" & db.Ktime & "秒", resultsForm.Controls("gtime").Text)

        Click(f.Controls("gtime"))
        Assert.NotNull(Opened(intro))
        Assert.True(f.IsDisposed)
    End Sub
End Class
