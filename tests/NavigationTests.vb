''' <summary>
''' Opens a screen by name, clicks one of its labels by text, and checks which screen is open
''' afterwards. Each theory row names the starting screen, the label to click and the screen it must
''' open.
''' </summary>
Public Class NavigationTests
    Inherits Screens

    <Fact>
    Public Sub TitleSetsFolderAndUserAndEndClosesIt()
        Dim f = Show("title")
        ' title's Load replaces the folder that the Screens constructor set, so StartupPath is
        ' expected here.
        Assert.Equal(Application.StartupPath, db.FolderName)
        Assert.Equal(Environment.UserName, db.UID)

        ClickLabel(f, "終了")
        Assert.True(f.IsDisposed)
        Assert.Empty(Application.OpenForms)
    End Sub

    <Theory>
    <InlineData("title", "スタート", "modeselect")>
    <InlineData("modeselect", "カラーストループ", "colorstroop")>
    <InlineData("modeselect", "方向ストループ1", "training2")>
    <InlineData("modeselect", "方向ストループ2", "training3")>
    <InlineData("modeselect", "方向ストループ3", "training4")>
    <InlineData("modeselect", "タイトルへ", "title")>
    <InlineData("training2", "練習", "training2_1")>
    <InlineData("training2", "始める", "directionstroop1")>
    <InlineData("training2", "戻る", "modeselect")>
    <InlineData("training3", "練習", "training3_1")>
    <InlineData("training3", "始める", "directionstroop2")>
    <InlineData("training3", "戻る", "modeselect")>
    <InlineData("training4", "練習", "training4_1")>
    <InlineData("training4", "始める", "directionstroop3")>
    <InlineData("training4", "戻る", "modeselect")>
    Public Sub LabelOpensItsScreenAndClosesThisOne(screen As String, label As String, target As String)
        Dim f = Show(screen)
        ClickLabel(f, label)
        Assert.NotNull(Opened(target))
        ' A form shown with Show is disposed when it closes, so this proves the label closed its
        ' own screen.
        Assert.True(f.IsDisposed)
    End Sub
End Class
