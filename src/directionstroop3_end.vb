' When the form loads, it records one finished run of the direction Stroop test in the Access
' table directionstroopdata3, then acts as a menu back to the title or mode-select screens. The
' values come from shared fields on db: the user ID, the time, Gtotal, red and blue. A new record
' ID is made by counting the table's existing rows first, so the read must happen before the
' insert.
Imports System.Data.OleDb 'DB使用宣言
Public Class directionstroop3_end
    'ローカルの変数定義
    Private cn As OleDbConnection  'DB接続文定義
    Private da As OleDbDataAdapter 'データ操作の定義
    ''' <summary>
    ''' The Access ACE provider opens srDB.accdb inside db.FolderName.
    ''' </summary>
    Private cnStr As String = "Provider=Microsoft.ACE.OLEDB.12.0;" & _
    "Data Source=" & db.FolderName & "\srDB.accdb" 'DB接続文
    Private cstID As String

    Private Sub directionstroop3_end_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim d1 As DateTime = DateTime.Now
        'フォントの定義
        Label1.Font = New System.Drawing.Font(Label1.Font.FontFamily, 40, FontStyle.Bold)
        Label3.Font = New System.Drawing.Font(Label3.Font.FontFamily, 40, FontStyle.Bold)
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Me.ControlBox = False
        Me.Left = 0
        Me.Top = 0
        Me.BackColor = Color.White
        ' This prefix is joined with the next row number to form the record ID.
        cstID = "cst3ID"
        ' Hidden label holds the time to save, e.g. Ttime 12 and Ktime 5 give "12.05".
        Label99.Text = db.Ttime & "." & Format(db.Ktime, "00")

        Dim ds As New DataSet("tblUsers")
        Dim sSql As String = "SELECT * FROM directionstroopdata3"
        ''recordID(userID)読み込み機能
        cn = New OleDbConnection
        cn.ConnectionString = cnStr
        da = New OleDbDataAdapter(sSql, cn)
        ' Fill opens and closes the connection by itself, and the whole table is loaded only to
        ' get its row count.
        da.Fill(ds, "tblUsers")

        Dim count As Integer = ds.Tables("tblUsers").Rows.Count

        ' For example, 4 existing rows give the ID "cst3ID5".
        Dim newrecordID As Integer = count + 1

        ''DB書き込み機能
        Dim com As New OleDbCommand
        cn = New OleDbConnection(cnStr)
        cn.Open()


        com.Connection = cn
        ' With no column list, the positional ? values fill the table's columns in order, so the
        ' AddWithValue calls below must match the column order exactly.
        com.CommandText = "INSERT INTO " & "directionstroopdata3" & " VALUES(?, ?, ?, ?, ?, ?, ?)"
        com.Parameters.AddWithValue("?", cstID & newrecordID)
        com.Parameters.AddWithValue("?", db.UID)
        com.Parameters.AddWithValue("?", Label99.Text)
        com.Parameters.AddWithValue("?", CStr(db.Gtotal))
        com.Parameters.AddWithValue("?", CStr(d1))
        com.Parameters.AddWithValue("?", CStr(db.red))
        com.Parameters.AddWithValue("?", CStr(db.blue))
        ' Finally closes the connection even when the insert throws, and the exception still
        ' leaves Load.
        Try
            com.ExecuteNonQuery()
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Label1 works as a button that returns to the title form and closes this one.
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        title.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Italic on hover and bold on leave give click feedback.
    ''' </summary>
    Private Sub Label1_MouseEnter(sender As Object, e As EventArgs) Handles Label1.MouseEnter
        Label1.Font = New System.Drawing.Font(Label1.Font.FontFamily, 40, FontStyle.Italic)
    End Sub
    Private Sub Label1_MouseLeave(sender As Object, e As EventArgs) Handles Label1.MouseLeave
        Label1.Font = New System.Drawing.Font(Label1.Font.FontFamily, 40, FontStyle.Bold)
    End Sub
    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        modeselect.Show()
        Me.Close()
    End Sub
    Private Sub Label3_MouseEnter(sender As Object, e As EventArgs) Handles Label3.MouseEnter
        Label3.Font = New System.Drawing.Font(Label3.Font.FontFamily, 40, FontStyle.Italic)
    End Sub

    Private Sub Label3_MouseLeave(sender As Object, e As EventArgs) Handles Label3.MouseLeave
        Label3.Font = New System.Drawing.Font(Label1.Font.FontFamily, 40, FontStyle.Bold)
    End Sub
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    Private Sub gtime_Click(sender As Object, e As EventArgs) Handles gtime.Click

    End Sub
End Class
