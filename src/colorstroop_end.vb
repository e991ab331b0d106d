' Records a finished colour Stroop run and then offers two ways to navigate on. On load it styles
' the form and counts the existing rows in the colorstroopdata table of the Access database. It
' then inserts one new row built from the time and score held in the shared db module. The two
' large labels act as buttons that open either the title form or the mode-select form and then
' close this one.
Imports System.Data.OleDb

Public Class colorstroop_end

    Private cn As OleDbConnection        ' DB接続用 
    Private da As OleDbDataAdapter         ' データセット作成用

    ' "DB接続文字列 " *****
    Private cnStr As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & db.FolderName & "\srDB.accdb"
    Private cstID As String


    ''' <summary>
    ''' The connection string is built when the form instance is created, so db.FolderName must
    ''' already be set by then.
    ''' </summary>
    Private Sub colorstroop_end_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim sysDate As DateTime = DateTime.Now

        Label1.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Bold)
        Label3.Font = New Font(Label3.Font.FontFamily, 40, FontStyle.Bold)

        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.ControlBox = False

        Me.Left = 0
        Me.Top = 0
        Me.BackColor = Color.White

        Dim dSet As DataSet, count As Integer
        Dim strTask As String, newrecordID As Integer
        cstID = "cstID"

        ' This hidden label builds the stored time from two integers joined by a dot: Ttime 12 and
        ' Ktime 5 give "12.05".
        Label99.Text = db.Ttime & "." & Format(db.Ktime, "00")

        'データセットを作成
        dSet = New DataSet("tblUsers")
        'テーブルを作成する
        'ストロープテーブルをSELECT
        strTask = "SELECT * FROM colorstroopdata"

        'コネクションオブジェクトを生成する
        cn = New OleDbConnection
        cn.ConnectionString = cnStr

        ' アダプタにより、テーブルデータを読み込む
        da = New OleDbDataAdapter(strTask, cn)
        da.Fill(dSet, "tblUsers")

        ' The new key is the row count plus one, so with 4 stored rows it becomes "cstID5"; the
        ' whole table is filled only to get this count.
        count = dSet.Tables("tblUsers").Rows.Count()
        'DBの最終列を取得
        newrecordID = count + 1

        Dim cmd As OleDbCommand
        'オブジェクトを作成する
        cmd = New OleDbCommand
        cn = New OleDbConnection(cnStr)
        'データベースを開く
        cn.Open()
        cmd.Connection = cn

        'データの追加
        'ストロープテーブルに新たにレコードを追加
        cmd.CommandText = "INSERT INTO colorstroopdata VALUES(?,?,?,?,?)"
        ' OleDb binds each ? by position, not by name, so these five parameters must stay in the
        ' table's column order.
        cmd.Parameters.AddWithValue("@p1", cstID & newrecordID)
        ' A UID of Nothing is stored as an empty string.
        cmd.Parameters.AddWithValue("@p2", If(db.UID, String.Empty))
        cmd.Parameters.AddWithValue("@p3", Label99.Text)
        cmd.Parameters.AddWithValue("@p4", CStr(db.Gtotal))
        ' The timestamp was taken at the start of Load, and CStr formats it with the current
        ' culture.
        cmd.Parameters.AddWithValue("@p5", CStr(sysDate))

        '実行
        Try
            ' Finally closes the connection even when the insert throws, and the exception still
            ' propagates out of Load.
            cmd.ExecuteNonQuery()
        Finally
            cn.Close()
        End Try

    End Sub


    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click
        title.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hovering switches the label to italic and leaving restores bold, so it reads as a button.
    ''' </summary>
    Private Sub Label1_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Label1.MouseEnter
        Label1.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Italic)

    End Sub

    Private Sub Label1_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Label1.MouseLeave
        Label1.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Bold)

    End Sub


    Private Sub Label3_Click(sender As System.Object, e As System.EventArgs) Handles Label3.Click
        modeselect.Show()
        Me.Close()
    End Sub

    Private Sub Label3_MouseEnter(sender As System.Object, e As System.EventArgs) Handles Label3.MouseEnter
        Label3.Font = New Font(Label3.Font.FontFamily, 40, FontStyle.Italic)

    End Sub

    Private Sub Label3_MouseLeave(sender As System.Object, e As System.EventArgs) Handles Label3.MouseLeave
        Label3.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Bold)

    End Sub
End Class
