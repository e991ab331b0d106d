' When the form loads, it styles itself and builds a time label from two time parts. It then
' counts the rows already in directionstroopdata1 and inserts one new row: an ID built from a
' fixed prefix and that count, the user ID, the time label, the total, the load timestamp and two
' counters read from db. Label1 and Label3 act as buttons that open the title or modeselect form
' and close this one, with their fonts turning italic on hover.
Imports System.Data.OleDb

Public Class directionstroop1_end

    Dim cn As OleDbConnection
    Dim da As OleDbDataAdapter

    ''' <summary>
    ''' Built when the form is created, so db.FolderName must already hold the database folder by
    ''' then.
    ''' </summary>
    Dim cnStr As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & db.FolderName & "\srDB.accdb"

    Dim cstID As String
    Private Sub directionstroop1_end_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim ti As DateTime = DateTime.Now

        Label1.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Bold)
        Label3.Font = New Font(Label3.Font.FontFamily, 40, FontStyle.Bold)

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Me.ControlBox = False

        Me.Left = 0
        Me.Top = 0

        Me.BackColor = Color.White


        cstID = "cst1ID"

        'テスト1ラベル
        Label99.Text = db.Ttime & "." & Format(db.Ktime, "00")

        Dim ds As DataSet = New DataSet("tblUsers")
        Dim sel As String

        sel = "SELECT * FROM directionstroopdata1"

        cn = New OleDbConnection


        cn.ConnectionString = cnStr

        da = New OleDbDataAdapter(sel, cn)

        ' Fill opens and closes the closed connection by itself; the dataset is used only for its
        ' row count.
        da.Fill(ds, "tblUsers")

        Dim count As Integer = ds.Tables("tblUsers").Rows.Count


        ' Row-count based ID, so three existing rows give the ID "cst1ID4".
        Dim newrecordID = count + 1

        Dim cm As OleDbCommand = New OleDbCommand

        cn = New OleDbConnection(cnStr)
        cn.Open()

        cm.Connection = cn

        ' OLE DB binds ? placeholders by position, so the order of the AddWithValue calls must
        ' match the table's column order; the @p names are not used for matching.
        cm.CommandText = "INSERT INTO directionstroopdata1 VALUES(?, ?, ?, ?, ?, ?, ?)"
        cm.Parameters.AddWithValue("@p1", cstID & newrecordID)
        cm.Parameters.AddWithValue("@p2", db.UID)
        ' Holds the two time parts joined by a dot, so 12 and 5 give "12.05".
        cm.Parameters.AddWithValue("@p3", Label99.Text)
        cm.Parameters.AddWithValue("@p4", CStr(db.Gtotal))
        ' CStr formats the timestamp with the current culture's date and time pattern.
        cm.Parameters.AddWithValue("@p5", CStr(ti))
        cm.Parameters.AddWithValue("@p6", CStr(db.red))
        cm.Parameters.AddWithValue("@p7", CStr(db.blue))

        ' Finally closes the connection even when the insert throws, and the exception still
        ' leaves Load.
        Try
            cm.ExecuteNonQuery()
        Finally
            cn.Close()
        End Try

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

        title.Show()
        Me.Close()
    End Sub

    Private Sub Label1_MouseEnter(sender As Object, e As EventArgs) Handles Label1.MouseEnter

        Label1.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Italic)
    End Sub

    Private Sub Label1_MouseLeave(sender As Object, e As EventArgs) Handles Label1.MouseLeave

        Label1.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Bold)
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

        modeselect.Show()
        Me.Close()
    End Sub

    Private Sub Label3_MouseEnter(sender As Object, e As EventArgs) Handles Label3.MouseEnter

        Label3.Font = New Font(Label3.Font.FontFamily, 40, FontStyle.Italic)
    End Sub

    Private Sub Label3_MouseLeave(sender As Object, e As EventArgs) Handles Label3.MouseLeave

        Label3.Font = New Font(Label1.Font.FontFamily, 40, FontStyle.Bold)
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    Private Sub gtime_Click(sender As Object, e As EventArgs) Handles gtime.Click

    End Sub

End Class
