Imports System.Data.OleDb
Public Class directionstroop2_end
    Dim cn As OleDbConnection
    Dim da As OleDbDataAdapter
    ''' <summary>
    ''' The database file srDB.accdb is expected inside the folder held by FolderName, and this
    ''' string is built when the form instance is created.
    ''' </summary>
    Dim cnStr As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & FolderName & "\srDB.accdb"
    Dim cstID As String
    Private Sub directionstroop2_end_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim count As Integer
        Dim newrecordID As Integer
        Dim nowTime As DateTime = DateTime.Now    '時間を状態する
        Label1.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Bold)
        Label3.Font = New Font(Label3.Font.FontFamily, 40, FontStyle.Bold)
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle     'フォームサイズ変更不可
        Me.ControlBox = False    'フォーム右上のコントロールボックスを非表示
        Me.Left = 0
        Me.Top = 0
        Me.BackColor = Color.White
        cstID = "cst2ID"
        ' Shows Ttime, a dot, then Ktime padded to two digits, so Ttime 12 and Ktime 5 display as
        ' "12.05"; this text is also the third value saved below.
        Me.Label99.Text = Ttime & "." & Format(Ktime, "00")
        Dim ds As New DataSet("tblUsers")
        Dim sql As String = "SELECT * FROM directionstroopdata2"
        cn = New OleDbConnection()
        cn.ConnectionString = cnStr
        da = New OleDbDataAdapter(sql, cn)
        ' Fill opens and closes the connection itself, so the row count is read without an
        ' explicit Open.
        da.Fill(ds, "tblUsers")
        count = ds.Tables("tblUsers").Rows.Count
        ' The new key is "cst2ID" plus the existing row count plus one; with 5 rows the inserted
        ' ID is "cst2ID6".
        newrecordID = count + 1
        Dim oc As New OleDbCommand
        cn = New OleDbConnection(cnStr)
        cn.Open()
        oc.Connection = cn
        ' OLE DB binds the ? placeholders by position and ignores the @p names, so the seven
        ' values must be added in the table's column order.
        oc.CommandText = "INSERT INTO directionstroopdata2 VALUES(?,?,?,?,?,?,?)"
        oc.Parameters.AddWithValue("@p1", cstID & newrecordID)
        oc.Parameters.AddWithValue("@p2", UID)
        oc.Parameters.AddWithValue("@p3", Label99.Text)
        oc.Parameters.AddWithValue("@p4", CStr(Gtotal))
        ' CStr converts the time with the current culture, so the stored text format follows the
        ' machine's settings.
        oc.Parameters.AddWithValue("@p5", CStr(nowTime))
        oc.Parameters.AddWithValue("@p6", CStr(red))
        oc.Parameters.AddWithValue("@p7", CStr(blue))
        ' Finally closes the connection even when the insert throws, though the exception still
        ' leaves Load.
        Try
            oc.ExecuteNonQuery()
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the title form and closes this one.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        title.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Hovering makes the label italic, and leaving restores bold at the same size 40 set in Load.
    ''' </summary>
    Private Sub Label1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseEnter
        Label1.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Italic)
    End Sub
    Private Sub Label1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseLeave
        Label1.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Bold)
    End Sub
    Private Sub Label3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.Click
        modeselect.Show()
        Me.Close()
    End Sub
    Private Sub Label3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.MouseEnter
        Label3.Font = New Font(Label3.Font.FontFamily, 40, FontStyle.Italic)
    End Sub
    Private Sub Label3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.MouseLeave
        Label3.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Bold)
    End Sub
    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub gtime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gtime.Click

    End Sub
End Class
