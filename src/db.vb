''' <summary>
''' Holds values shared across forms: the database folder, the current user, question colours, and
''' the time and score totals that the results screen saves.
''' </summary>
Module db
    ' 現在のフォームの絶対パス
    Public FolderName As String

    ' 現在のユーザ名
    Public Nc As String

    'ログインされているユーザーの名前を指定
    Public Uname As String

    Public UID As String

    ' グローバル変数として問題での色指定
    Public red As Integer
    Public blue As Integer


    ' グローバル変数として時間を記録
    ' ・前からの繋がりを考えて

    Public Ktime As Integer = 0
    Public Ttime As Integer = 0
    Public Gtotal As Integer = 0

End Module
