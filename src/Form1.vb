Imports System.IO
Imports MySql.Data.MySqlClient

Public Class Form1
    ''' <summary>
    ''' The server address comes from the application settings when the form instance is created;
    ''' connStr is built from it at that moment, so changing the setting later does not change
    ''' either connection string.
    ''' </summary>
    Public sqlszerverip As String = My.Settings.sqlszerverip
    Public connStr As String = "Server=" + sqlszerverip + ";User Id=<DB_USER>;Password=<DB_PASSWORD>;Database=leltar"
    ''' <summary>
    ''' gepkereses opens a fresh connection from connStr2 on each search, so changing this field
    ''' redirects the lookup and nothing else shown here.
    ''' </summary>
    Public connStr2 As String = connStr
    Public connection_leltar As New MySqlConnection(connStr)

    ' A lekérdezett gép leltár adatai, a lekerdezes és a vncsun olvassa őket.
    Public ip As String = ""
    ''' <summary>
    ''' These keep the values of the last successful lookup: a search with no match, or one that
    ''' fails before reading, leaves all of them as they were.
    ''' </summary>
    Public mac As String = ""
    Public telephely As String = ""
    Public epulet As String = ""
    Public emelet As String = ""
    Public geptipus As String = ""
    Public osztaly As String = ""
    Public helyseg As String = ""
    Public pcinf As String = ""
    Public monitortip As String = ""
    Public monitor As String = ""
    Public printer As String = ""
    Public printertip As String = ""

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Only Enter starts a search, the same one Button1 runs; every other key is left to the
        ' text box.
        If e.KeyCode = Keys.Enter Then
            gepkereses()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        gepkereses()
    End Sub

    ''' <summary>
    ''' Looks up the PC number among the rows not deleted and shows its row in lekerdezes.
    ''' </summary>
    Sub gepkereses()
        ' This stays False unless a row is read, and the branch after the Try uses it to choose
        ' between showing lekerdezes and the "Nincs találat" message.
        Dim talalat As Boolean = False
        Try
            Dim conn As New MySqlConnection(connStr2)
            ' The serial is passed as a parameter, not pasted into the SQL. Rows whose torolt is
            ' 'x' are skipped, and in SQL a NULL torolt also fails the <> test, so those rows
            ' never match either.
            Dim myCommand As New MySqlCommand("SELECT * FROM list WHERE gepinfserial = @pcinf AND torolt <> 'x'", conn)
            ' Trimming lets " pc9001 " find the row pc9001.
            myCommand.Parameters.AddWithValue("@pcinf", TextBox1.Text.Trim())
            conn.Open()
            Dim myReader As MySqlDataReader = myCommand.ExecuteReader()
            ' Only the first row is read. With no ORDER BY, if two undeleted rows share a serial,
            ' which one wins is up to the server.
            If myReader.Read() Then
                talalat = True
                ' GetString throws on a NULL column. The Catch then shows the error and returns,
                ' and the fields assigned before that column already hold the new row's values.
                ip = myReader.GetString("ip")
                mac = myReader.GetString("mac")
                telephely = myReader.GetString("telephely")
                epulet = myReader.GetString("epulet")
                emelet = myReader.GetString("emelet")
                geptipus = myReader.GetString("geptipus")
                osztaly = myReader.GetString("osztaly")
                helyseg = myReader.GetString("helyseg")
                ' pcinf takes the serial as stored in the row, not the text typed into TextBox1.
                pcinf = myReader.GetString("gepinfserial")
                monitortip = myReader.GetString("monitortipus")
                monitor = myReader.GetString("monitorinfserial")
                printer = myReader.GetString("nyomtato")
                printertip = myReader.GetString("nyomtatoinfserial")
            End If
            myReader.Close()
            conn.Close()
        Catch ex As Exception
            ' Any failure in connecting, querying or reading ends the method with only this
            ' message; neither lekerdezes nor "Nincs találat" appears.
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If talalat Then
            ' Close disposes an open default instance, so the Show that follows creates a new
            ' lekerdezes rather than bringing back the window with the previous machine.
            lekerdezes.Close()
            lekerdezes.Show()
        Else
            MsgBox("Nincs találat")
        End If
    End Sub

    ''' <summary>
    ''' The licence's date check: a clock set back before the day Melnezo.chr was written is
    ''' refused, and the program exits.
    ''' </summary>
    Public Sub datumellenorzes()
        ' Only dates are compared. A clock on the same day as the file's write time passes; any
        ' earlier day fails. If the write time is set to tomorrow, today is earlier and the
        ' program exits.
        If Today < File.GetLastWriteTime("c:\Program Files\MelnezoSM\Sec\Melnezo.chr").Date Then
            MsgBox("Hibás a dátum, a gép órája vissza lett állítva!", vbCritical)
            ' Application.Exit closes every form, but this method still returns to its caller.
            Application.Exit()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ZendaTiaVNC.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Sunkilovo.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ujdonsagok.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        inditokepernyo.Show()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Closing Form1 raises FormClosed, which ends the whole program, not just this window.
        Me.Close()
    End Sub

    ' A login csak elrejti magát, ezért a Form1 bezárása zárja a programot.
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Every window opened from here is closed too, for example the ZendaTiaVNC window opened
        ' by Button2.
        Application.Exit()
    End Sub
End Class
