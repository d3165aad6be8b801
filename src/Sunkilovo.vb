' Lists the thin-client sessions logged in on a remote server and lets the operator act on them.
' betolto runs a listing script over rsh and waits for it. It then reads the tab-separated list
' from the server's share, looks up each session's MAC in MySQL, fills DataGridView1, and lets
' kereses select the first cell that matches TextBox1. Refresh and kill handlers rebuild the grid
' through that same load. The current row's Mac and Disp. ID cells feed the VNC and kill commands
' after IsShellToken checks them. Remote commands are started with Shell, and everything runs on
' the UI thread.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Threading


Public Class Sunkilovo
    ''' <summary>
    ''' betolto opens a new reader on the server's list file on each load and closes it after its
    ''' loop.
    ''' </summary>
    Dim streamer As StreamReader

    Dim helyzet As String
    ''' <summary>
    ''' Filled by Button6 from the szerverek table; it keeps its previous value when a later lookup
    ''' fails or returns no row.
    ''' </summary>
    Dim jelszo As String = ""
    ' Các public változókkal feltöltük a feltöltés frissítés alament található:
    Public mac3 As String
    ''' <summary>
    ''' betolto clears these before each list line and then fills them from that line's database
    ''' row, so after a load they hold the values of the last line processed.
    ''' </summary>
    Public osztaly As String = ""
    Public helyseg As String = ""
    Public ip As String = ""
    Public telephely As String = ""
    Public epulet As String = ""
    Public emelet As String = ""
    ''' <summary>
    ''' Set from the current row's Mac cell just before vnc runs.
    ''' </summary>
    Public vncmac As String = ""
    Public pcinf As String = ""

    Private Sub Sunkilovo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors are skipped for the rest of Load, including an error raised inside betolto before
        ' betolto turns on its own handler, so the form still opens.
        On Error Resume Next
        ' Feltölti a D_G_V oszlopait
        DataGridView1.Columns.Add("100", "Telephely")
        ' Other code reads columns by index: 3 for sorting, 5 for the kill prompt, 6 for VNC and 8
        ' for the kill command. Their order must match the Rows.Add call in betolto.
        DataGridView1.Columns(0).Width = 80
        DataGridView1.Columns.Add("1", "Épület")
        DataGridView1.Columns(1).Width = 10
        DataGridView1.Columns.Add("1", "Emelet")
        DataGridView1.Columns(2).Width = 60
        DataGridView1.Columns.Add("1", "Osztály")
        DataGridView1.Columns(3).Width = 160
        DataGridView1.Columns.Add("1", "Helység")
        DataGridView1.Columns(1).Width = 90
        DataGridView1.Columns.Add("1", "PC szám")
        DataGridView1.Columns.Add("1", "Mac")
        DataGridView1.Columns.Add("1", "Utku")
        DataGridView1.Columns.Add("1", "Disp. ID.")
        ' összteríteni a nyomtatók listázást
        WebBrowser1.Navigate("http://" & My.Settings.sundebian & ":631/printers/")

        ' *** Betöltő ***
        Call betolto()


    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        ' F5 does the same full rebuild as Button1.
        If e.KeyCode = Keys.F5 Then
            DataGridView1.Rows.Clear()
            Call betolto()
            Call kereses()
        End If
    End Sub

    ''' <summary>
    ''' Runs the search on every keystroke, so the selection follows the text as it is typed.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Call kereses()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Frissítés
        DataGridView1.Rows.Clear()
        DataGridView1.Update()
        Call betolto()
        Call kereses()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '***KILÖVÉS***
        Dim shellcommand As String
        Dim remotehost As String
        Dim _user As String
        Dim utsession As String
        Dim valasz As Integer
        _user = " -l root "
        remotehost = My.Settings.sundebian
        shellcommand = "c:\ext\rsh.exe "
        utsession = "/opt/SUNWut/sbin/utsession -k -d "
        Dim kilo As String
        ' Column 8 is Disp. ID, the session identifier passed to the remote kill command.
        kilo = DataGridView1.CurrentRow.Cells(8).Value.ToString.Trim()
        ' Anything IsShellToken rejects ends the click without a prompt. An empty identifier
        ' passes the check.
        If Not IsShellToken(kilo) Then Exit Sub

        valasz = MsgBox("Kedves Gazdám! " + vbNewLine + "A " + DataGridView1.CurrentRow.Cells(5).Value.ToString + " kilövésére várom az utasítást!", vbOKCancel + MsgBoxStyle.Critical, "Törlés")

        If valasz = MsgBoxResult.Ok Then
            ' Shell does not wait here, so the kill can still be running when the list is rebuilt.
            Shell(shellcommand & remotehost & _user & utsession & kilo, AppWinStyle.MinimizedFocus)
        ElseIf valasz = MsgBoxResult.Cancel Then
            Exit Sub

        End If

        ' The 1.2 s pause gives the remote kill time to take effect before the list script runs
        ' again. Cancel exits earlier, so the grid is only reloaded after a confirmed kill.
        System.Threading.Thread.Sleep(1200)

        ' *** Betöltő ***
        DataGridView1.Rows.Clear()
        Call betolto()
        Call kereses()

        '*** Zárál kilötés
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Call nyomtatas()
        WebBrowser1.Refresh()
    End Sub


    Sub betolto()

        Dim dbs As String = ""
        Dim mac As String = ""
        Dim ipcim As String = ""
        Dim dispid As String = ""
        Dim SplitLine As String = ""

        Dim options As String
        Dim shellcommand As String
        Dim remotehost As String
        Dim listazo As String

        ' The server name from settings is used for rsh, for the share path and for VNC, so all
        ' three must reach the same host.
        remotehost = My.Settings.sundebian
        shellcommand = "c:\ext\rsh.exe "
        options = " -l root "
        listazo = "/!WORK/melnezo/list.sh"

        ' Shell waits for list.sh to finish writing the list before the list file is opened. The
        ' pause below, 101 steps of 10 ms on the UI thread, follows it.
        Shell(shellcommand & remotehost & options & listazo, AppWinStyle.MinimizedFocus, True)

        ' A ProgresBarral megváratjuk ammig a Sun Szervren feltölt és felcsatolja!
        ProgressBar1.Visible = True

        ' A nyomtató lista elemeit eltüntetem
        DataGridView1.Visible = False
        ' Roughly one second of Sleep calls on the UI thread; the form does not respond while this
        ' runs.
        For i = 0 To 100
            System.Threading.Thread.Sleep(10)
            ProgressBar1.Value = i
        Next
        ProgressBar1.Visible = False
        DataGridView1.Visible = True


        ' Megnyitjuk a sub betöltés a listát, si feltölti hordozható változóba.
        streamer = File.OpenText("\\" & My.Settings.sundebian & "\samba\sunlist.txt")
        Dim listazas As String = streamer.ReadToEnd()
        Dim separators2(0) As Char
        separators2(0) = vbCr
        ' The text is split on CR only. With CRLF line ends, every piece after the first starts
        ' with an LF.
        Dim lines2() As String = listazas.Split(separators2)

        ' ÖSZE teritjük a listázást, és továbbadjuk őket a MySql 
        Dim w_line As Integer = 0
        ' Stops one short of the last piece. That piece follows the final CR and is empty when the
        ' file ends with a line break.
        For w_line = 0 To lines2.Length - 2
            SplitLine = lines2(w_line)
            ' Limit 4 keeps any extra tabs inside the fourth field. Field 0 is pseudo.MAC, field 2
            ' goes to the Utku column and field 3 is the display id; field 1 is not used.
            Dim Values() As String = Split(SplitLine, vbTab, 4)
            dbs = Values(0)
            ' Keeps the whole first field minus the "pseudo." prefix, including any leading line
            ' feed. vnc later reads its last 12 characters.
            mac = Replace(dbs, "pseudo.", "")
            ' Skips "pseudo." (7 characters) and, on later lines, the leading LF too. For example,
            ' "pseudo.0a1b2c3d4e5f" gives start 8, and LF + "pseudo.0a1b2c3d4e5f" gives start 9,
            ' both returning "0a1b2c3d4e5f".
            If w_line = 0 Then
                dbs = Mid(dbs, 8, 12)
            Else
                dbs = Mid(dbs, 9, 12)
            End If
            ' infomát felosztja
            On Error Resume Next
            ' A missing field or database row leaves its column empty, not the previous line's.
            ipcim = "" : dispid = ""
            telephely = "" : epulet = "" : emelet = "" : osztaly = "" : helyseg = "" : pcinf = ""
            ipcim = Values(2)
            dispid = Values(3)
            '*** Mac összefűzés (a két féle megjelenítés miatt)
            mac3 = ""
            ' Takes pairs at positions 1, 3, 5, 7 and 9, then 11. For example, "0a1b2c3d4e5f"
            ' becomes "0A:1B:2C:3D:4E:5F", the colon form looked up in the database.
            For intIndexKod = 1 To 10 Step 2
                mac3 = mac3 + Mid(dbs, intIndexKod, 2) + ":"
            Next
            mac3 = mac3 + Mid(dbs, 11, 2)
            mac3 = UCase(mac3)

            ' *** lekérdezz a MySql t és összerakja
            Dim query As String = ""
            ' Rows marked x in torolt are left out, and the MAC is passed as a parameter rather
            ' than built into the SQL text.
            query = "SELECT * FROM list WHERE mac = @mac and torolt <>'x' "
            ' Each list line opens and closes its own connection.
            Dim conn3 As New MySqlConnection(Form1.connStr2)
            Dim myCommand As New MySqlCommand(query, conn3)
            myCommand.Parameters.AddWithValue("@mac", mac3)
            conn3.Open()

            Dim myReader As MySqlDataReader
            myReader = myCommand.ExecuteReader()
            ' The result of Read is not checked. When no row matches, the GetString calls fail and
            ' are skipped, so those columns stay empty.
            myReader.Read()
            telephely = myReader.GetString("telephely")
            epulet = myReader.GetString("epulet")
            emelet = myReader.GetString("emelet")
            osztaly = myReader.GetString("osztaly")
            helyseg = myReader.GetString("helyseg")
            pcinf = myReader.GetString("gepinfserial")
            dbs = myReader.GetString("mac")


            ' Numeric codes become display labels. A code not listed, or an empty value, is shown
            ' unchanged; the emelet codes 3–11 map to floors 1–9.
            Select Case telephely
                Case "0"
                    telephely = "Válassz"
                Case "1"
                    telephely = "Rentalix"
                Case "2"
                    telephely = "Csepel"
                Case "3"
                    telephely = "Ady"
                Case "4"
                    telephely = "Gyál"
                Case "5"
                    telephely = "Decentrum"
                Case "6"
                    telephely = "Csepeli SZTK"
                Case "7"
                    telephely = "Kispesti SZTK"
            End Select

            Select Case epulet
                Case "0"
                    epulet = "Válassz"
                Case "1"
                    epulet = "H"
                Case "2"
                    epulet = "D"
                Case "3"
                    epulet = "E"
                Case "4"
                    epulet = "M-E"
                Case "5"
                    epulet = "F"
                Case "6"
                    epulet = "N"
                Case "7"
                    epulet = "A"
                Case "8"
                    epulet = "B"
                Case "9"
                    epulet = "C"
                Case "10"
                    epulet = "Dec"
                Case "11"
                    epulet = "Gyál"
                Case "12"
                    epulet = "Csepeli SZTK"
                Case "13"
                    epulet = "Kispesti SZTK"
                Case "14"
                    epulet = "Fő Porta"
                Case "15"
                    epulet = "Hátsó Porta"
            End Select

            Select Case emelet
                Case "0"
                    emelet = "Válassz"
                Case "1"
                    emelet = "Pince"
                Case "2"
                    emelet = "Fszt"
                Case "3"
                    emelet = "1"
                Case "4"
                    emelet = "2"
                Case "5"
                    emelet = "3"
                Case "6"
                    emelet = "4"
                Case "7"
                    emelet = "5"
                Case "8"
                    emelet = "6"
                Case "9"
                    emelet = "7"
                Case "10"
                    emelet = "8"
                Case "11"
                    emelet = "9"

            End Select


            ' The Mac column gets the raw first field, not mac3, so it may still start with an LF;
            ' vnc takes only its last 12 characters.
            DataGridView1.Rows.Add(telephely, epulet, emelet, osztaly, helyseg, pcinf, mac, ipcim, dispid)
            ' Re-sorting by Osztály after each added row keeps the grid ordered while it fills.
            Me.DataGridView1.Sort(DataGridView1.Columns(3), System.ComponentModel.ListSortDirection.Ascending)

            myReader.Close()
            conn3.Close()

            '*** Zárás MySql
        Next


        streamer.Close()

        ' Counts the listed lines: the piece after the last CR is not listed.
        ToolStripStatusLabel1.Text = (lines2.Length - 1).ToString & " darab Sun kliens van bejelentkezve"
        ' Re-applies the search text to the freshly filled grid.
        Call kereses()

        '*** Kereső ***
    End Sub

    ''' <summary>
    ''' Needs vncmac set first. It asks the server to run its vnc command for that MAC, waits 1.2 s,
    ''' then opens the viewer against the server itself.
    ''' </summary>
    Sub vnc()
        '*** VNC bejelentkezés ***
        If Not IsShellToken(Strings.Right(vncmac, 12)) Then Exit Sub

        ' Windows alatt, a listaz script mindent nekem ad!!!!
        Shell("c:\ext\rsh " & My.Settings.sundebian & " -l root vnc " & Strings.Right(vncmac, 12), vbHide)
        System.Threading.Thread.Sleep(1200)
        Shell("C:\Program Files\UltraVNC\vncviewer.exe " & My.Settings.sundebian)

    End Sub
    ''' <summary>
    ''' Allows only letters, digits and . : - _, and no leading dash, so a value cannot add shell
    ''' syntax or extra options. Examples: "0a1b2c3d4e5f" and "12" pass, "-k" and "1;x" fail, and an
    ''' empty string passes.
    ''' </summary>
    Private Shared Function IsShellToken(ByVal s As String) As Boolean
        If String.IsNullOrEmpty(s) Then Return True
        If s.StartsWith("-") Then Return False
        For Each c As Char In s
            If Not (Char.IsLetterOrDigit(c) OrElse c = "."c OrElse c = ":"c OrElse c = "-"c OrElse c = "_"c) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Restarts the remote parallel-port service after confirmation. Shell does not wait, so
    ''' Button3's page refresh may show the state before the script finishes.
    ''' </summary>
    Sub nyomtatas()
        Dim valasz As Integer
        Dim paraleld As String

        valasz = MsgBox("Újraindítod az UTPARALELLD szolgáltatást?", vbCritical + vbOKCancel + vbQuestion, "UTPARALELLD újraindítása")
        paraleld = "/!WORK/melnezo/paraleld.sh"
        If valasz = MsgBoxResult.Ok Then
            Shell("c:\ext\rsh " & My.Settings.sundebian & " -l root " & paraleld, vbHide)

        ElseIf valasz = MsgBoxResult.Cancel Then
            ' Ha megszakít
        End If

        If valasz = MsgBoxResult.Cancel Then

        End If
    End Sub

    ''' <summary>
    ''' Scans row by row, and left to right within each row, for the first cell containing the text,
    ''' ignoring case. It selects that cell and stops. Empty text matches the first cell. A cell
    ''' with no value makes ToString fail, which lands in the catch.
    ''' </summary>
    Sub kereses()
        ' *** SunKereső ***
        Dim txt As String = TextBox1.Text
        Try
            For i = 0 To DataGridView1.Rows.Count - 1
                For j = 0 To DataGridView1.Rows(i).Cells.Count - 1
                    If DataGridView1(j, i).Value.ToString.ToLower.Contains(txt.ToLower) Then
                        DataGridView1.Rows(i).Selected = True
                        DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells(j)
                        Exit Sub
                    End If
                Next
            Next
        Catch ex As Exception
            MessageBox.Show("Sorry!")
        End Try
    End Sub

    ''' <summary>
    ''' Searches one named column, starting at the row below the current one. A match becomes the
    ''' current cell and returns True. With no match, row 0 becomes current and False is returned.
    ''' Example: with 5 rows and the current row at index 4, startIndex is 5, the loop does not run,
    ''' and the selection jumps to row 0.
    ''' </summary>
    Public Shared Function SearchGridValue(ByVal dtg As DataGridView, ByVal ColumnName As String, ByVal ValueToSearch As String) As Boolean
        Dim result As Boolean = False
        Dim temp As String = ""
        Dim strToSearch As String = ValueToSearch.Trim().ToLower()
        Dim startIndex As Integer = 0

        Try
            'get the start index (current row +1)
            startIndex = dtg.CurrentRow.Index + 1
            If startIndex > dtg.RowCount Then startIndex = dtg.RowCount - 1
            'search, starting with the current row until bottom
            For i As Integer = startIndex To dtg.RowCount - 1
                temp = dtg.Rows(i).Cells(ColumnName).Value.ToString().Trim().ToLower()
                If temp.Contains(strToSearch) Then
                    Dim currentCell As DataGridViewCell = dtg.Rows(i).Cells(ColumnName)
                    dtg.CurrentCell = currentCell
                    result = True
                End If
                If result = True Then
                    Exit For
                End If
            Next
            If result = False Then
                Dim currentCell As DataGridViewCell = dtg.Rows(0).Cells(ColumnName)
                dtg.CurrentCell = currentCell
            End If

        Catch ex As Exception
            MsgBox("Error: " & ex.Message, MsgBoxStyle.Information)
        End Try

        Return result

    End Function

    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDoubleClick
        ' Column 6 is Mac; vnc uses its last 12 characters.
        vncmac = DataGridView1.CurrentRow.Cells(6).Value.ToString
        '*** VNC bejelentkezés ***
        Call vnc()

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button4_Click_1(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click

        ' Does the same as double-clicking a cell, but for the current row.
        vncmac = DataGridView1.CurrentRow.Cells(6).Value.ToString
        '*** VNC bejelentkezés ***
        Call vnc()
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        ' Lekérdezés és modosít

        Try
            ' Uses connStr, a different connection string from the list lookup's connStr2. If
            ' several rows match, the loop keeps the last password read.
            Dim query As String = "SELECT  password  FROM    `szerverek`    WHERE `szerver` = 'Sundebian'"

            Dim conn As New MySqlConnection(Form1.connStr)
            Dim myCommand As New MySqlCommand(query, conn)
            conn.Open()

            Dim myReader As MySqlDataReader
            myReader = myCommand.ExecuteReader()
            Do While myReader.Read()
                jelszo = myReader.GetString("password")
            Loop
            'Adatok lekérve, jöhet a művelet
            myReader.Close()

            conn.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Runs even if the lookup above failed, using whatever jelszo held before.
        Shell("c:\ext\putty.exe " & My.Settings.sundebian & " -l root -pw " & jelszo, AppWinStyle.NormalFocus)

    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        ' Reloads the printer page opened in Load without restarting anything.
        WebBrowser1.Refresh()
    End Sub
End Class
