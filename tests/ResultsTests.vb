Imports Mono.Data.Sqlite

Public Class ResultsTests
    Inherits Screens

    ''' <summary>
    ''' The rows of one table in the srDB.accdb that the results screens write to.
    ''' </summary>
    Friend Shared Function Rows(table As String) As DataRowCollection
        Dim data As New DataTable
        Using c As New SqliteConnection("Data Source=" & IO.Path.Combine(db.FolderName, "srDB.accdb")), command As New SqliteCommand("SELECT * FROM " & table, c)
            c.Open()
            Call New SqliteDataAdapter(command).Fill(data)
        End Using
        Return data.Rows
    End Function

    Private Declare Function readlink Lib "libc" (path As String, target As Byte(), size As Long) As Long

    ' How many of the files that this process holds open are srDB.accdb.
    Private Shared Function OpenDataFiles() As Integer
        Dim target(4095) As Byte
        ' Each entry under /proc/self/fd links to the file that descriptor holds. readlink writes
        ' the target without a terminator and returns its byte count, so only those bytes of the
        ' shared buffer are read. A -1 return becomes an empty name that matches nothing.
        Return IO.Directory.GetFiles("/proc/self/fd").Count(Function(fd) Text.Encoding.UTF8.GetString(target, 0, Math.Max(0, readlink(fd, target, target.Length))).EndsWith("srDB.accdb"))
    End Function

    <Theory>
    <InlineData("colorstroop_end", "colorstroopdata", "cstID")>
    <InlineData("directionstroop1_end", "directionstroopdata1", "cst1ID")>
    <InlineData("directionstroop2_end", "directionstroopdata2", "cst2ID")>
    <InlineData("directionstroop3_end", "directionstroopdata3", "cst3ID")>
    Public Sub ResultsScreenSavesTheRun(screen As String, table As String, prefix As String)
        Dim saved = Rows(table).Count
        ' With these values the new row should read 12.05 for the time and 3 for the total. Its ID
        ' is the prefix plus the new row count, such as cstID1 when the table starts empty.
        db.Ttime = 12 : db.Ktime = 5 : db.Gtotal = 3 : db.red = 2 : db.blue = 1 : db.UID = "tester"
        Dim started = Date.Now.AddSeconds(-1)

        Show(screen)

        Dim after = Rows(table)
        Assert.Equal(saved + 1, after.Count)
        Dim row = after(saved)
        Assert.Equal({prefix & (saved + 1), "tester", "12.05", "3"}, row.ItemArray.Take(4))
        Assert.InRange(CDate(row(4)), started, Date.Now)
        If row.ItemArray.Length > 5 Then Assert.Equal({"2", "1"}, row.ItemArray.Skip(5))
        ' No open descriptor on the file shows that the screen closed its connection.
        Assert.Equal(0, OpenDataFiles())
    End Sub
End Class
