''' <summary>
''' Tests Sunkilovo, the list of logged-in clients joined with their inventory data. SetUp writes a
''' sessions file with three clients, empties the command log and clears RSH_LISTA_KESES, so each
''' test starts from the same list. The tests locate cells by column index: 3 holds the department,
''' 5 the PC number, 7 the address and 8 the session number. They check ordering, rows for unknown
''' clients, search selection, reloading and closing, killing a session and restarting printing only
''' after OK, VNC through Button5 and by double-click, and the Button6 login.
''' </summary>
Public Class SunkilovoTests
    Inherits UrlapTeszt

    ''' <summary>Three clients logged in on the Sun server stand-in; an empty log.</summary>
    <SetUp>
    Public Sub Munkamenetek()
        ' Each line gives a client id, an address and a session number, separated by tabs and
        ' ended by LF.
        File.WriteAllText("sunsessions.txt", "0003ba000001" & vbTab & "127.0.0.11" & vbTab & "11" & vbLf &
                                             "0003ba000002" & vbTab & "127.0.0.12" & vbTab & "12" & vbLf &
                                             "0003ba000003" & vbTab & "127.0.0.13" & vbTab & "13" & vbLf)
        File.Delete("stubs.log")
        ' Unset, so the list is ready at once unless a test sets a delay.
        Environment.SetEnvironmentVariable("RSH_LISTA_KESES", Nothing)
    End Sub

    Private Function Megnyitas() As Global.PriviTor.Sunkilovo
        Urlapok.Sunkilovo.Show()
        Return Urlapok.Sunkilovo
    End Function

    Private Function Oszlop(ByVal s As Global.PriviTor.Sunkilovo, ByVal index As Integer) As IEnumerable(Of String)
        ' ToList takes the values as strings at this moment, so a later reload cannot change what
        ' the assertion compares.
        Return s.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(index).Value)).ToList()
    End Function

    ''' <summary>Makes the row of that PC number the current one, as a click does.</summary>
    Private Sub Kijeloles(ByVal s As Global.PriviTor.Sunkilovo, ByVal pcszam As String)
        ' First throws if no row has that PC number in column 5, which fails the test at this
        ' point.
        Dim sor = s.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(5).Value) = pcszam)
        ' Setting CurrentCell makes the row current, the same as a click; Button2 and Button5 act
        ' on that row.
        s.DataGridView1.CurrentCell = sor.Cells(0)
    End Sub

    <Test>
    Public Sub KliensekLeltarAdataikkalOsztalySzerint()
        Dim s = Megnyitas()
        ' Rows follow the department column, not the order of the sessions file: Adó, Beszerzés,
        ' Raktár.
        Assert.That(Oszlop(s, 3), [Is].EqualTo({"Adó", "Beszerzés", "Raktár"}))
        Dim sor = s.DataGridView1.Rows(0).Cells.Cast(Of DataGridViewCell).Where(Function(c) c.ColumnIndex <> 6).Select(Function(c) CStr(c.Value))
        Assert.That(sor, [Is].EqualTo({"Decentrum", "Dec", "Pince", "Adó", "7", "st9004", "127.0.0.12", "12"}))
        ' Naplo("") stops at its first read, because every text contains the empty string, so the
        ' list command must already be logged when Show returns.
        Assert.That(Naplo(""), Does.Contain("rsh 127.0.0.1 /!WORK/melnezo/list.sh"))
        Assert.That(s.ToolStripStatusLabel1.Text, [Is].EqualTo("3 darab Sun kliens van bejelentkezve"))
    End Sub

    <Test>
    Public Sub LeltarbanNemSzereploKliensUresHellyel()
        ' The second client id has no inventory row.
        File.WriteAllText("sunsessions.txt", "0003ba000001" & vbTab & "127.0.0.11" & vbTab & "11" & vbLf &
                                             "0003ba0000ff" & vbTab & "127.0.0.99" & vbTab & "99" & vbLf)
        ' Single also fails if session 99 appears in more than one row.
        Dim sor = Megnyitas().DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(8).Value) = "99")
        ' The six inventory columns are empty strings, but the session's address is still shown.
        Assert.That(sor.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)).Take(6), [Is].EqualTo({"", "", "", "", "", ""}))
        Assert.That(sor.Cells(7).Value, [Is].EqualTo("127.0.0.99"))
    End Sub

    <Test>
    Public Sub KeresesKijeloliAzElsoTalalatot()
        Dim s = Megnyitas()
        ' Setting Text is enough to trigger the search. "RAKT" finds "Raktár", so case does not
        ' matter. A client id also selects that client's row.
        s.TextBox1.Text = "RAKT"
        Assert.That(s.DataGridView1.CurrentCell.Value, [Is].EqualTo("Raktár"))
        s.TextBox1.Text = "0003ba000003"
        Assert.That(s.DataGridView1.CurrentRow.Cells(5).Value, [Is].EqualTo("st9005"))
    End Sub

    <Test>
    Public Sub FrissitesEsF5UjratoltEscEsKilepesBezar()
        Dim s = Megnyitas()
        ' The file now lists one session, so a reload must drop the other two.
        File.WriteAllText("sunsessions.txt", "0003ba000002" & vbTab & "127.0.0.12" & vbTab & "12" & vbLf)
        ' The list is read once the server has written it, however long that takes.
        Environment.SetEnvironmentVariable("RSH_LISTA_KESES", "1.5")
        s.Button1.PerformClick()
        ' With a 1.5-second delay the grid still holds only st9004 when Button1 returns.
        Assert.That(Oszlop(s, 5), [Is].EqualTo({"st9004"}))
        Environment.SetEnvironmentVariable("RSH_LISTA_KESES", Nothing)
        File.Delete("sunsessions.txt")
        ' With no sessions file, F5 reloads to an empty grid.
        Billentyu(s.TextBox1, Keys.F5)
        Assert.That(s.DataGridView1.Rows.Count, [Is].EqualTo(0))

        ' Escape closes the window, as Button4 does for a freshly opened one.
        Billentyu(s.TextBox1, Keys.Escape)
        Assert.That(s.IsDisposed)
        s = Megnyitas()
        s.Button4.PerformClick()
        Assert.That(s.IsDisposed)
    End Sub

    <Test>
    Public Sub KilovoCsakOkUtanZarjaLeAMunkamenetet()
        Dim s = Megnyitas()
        Kijeloles(s, "st9003")
        ' Cancel answers the one confirmation: st9003 stays listed and no session is killed.
        Assert.That(Uzenetek(Sub() s.Button2.PerformClick(), DialogResult.Cancel), Has.Count.EqualTo(1))
        Assert.That(Oszlop(s, 5), Has.Member("st9003"))

        Assert.That(Uzenetek(Sub() s.Button2.PerformClick(), DialogResult.OK)(0), Does.Contain("st9003 kilövésére"))
        ' After OK, the kill command carries st9003's session number, 11, and is logged once.
        Assert.That(Hanyszor("/opt/SUNWut/sbin/utsession -k -d 11", 1), [Is].EqualTo(1))
        ' The list is reloaded without st9003.
        Assert.That(Oszlop(s, 5), [Is].EqualTo({"st9004", "st9005"}))
    End Sub

    <Test>
    Public Sub VncGombEsDuplaKattintasAKliensreKapcsol()
        Dim s = Megnyitas()
        ' The client on the list's first line.
        Kijeloles(s, "st9003")
        s.Button5.PerformClick()
        ' The vbLf after the id checks that the command ends there and the id is not just the
        ' start of a longer one.
        Assert.That(Naplo("vncviewer"), Does.Contain("rsh 127.0.0.1 vnc 0003ba000001" & vbLf))
        Assert.That(Naplo("C:/Program Files/UltraVNC/vncviewer.exe 127.0.0.1"), Does.Contain("C:/Program Files/UltraVNC/vncviewer.exe 127.0.0.1"))

        Kijeloles(s, "st9004")
        ' Row 0 is st9004's row after sorting, the same row Kijeloles made current, so the
        ' connection uses its client id, 0003ba000002.
        Esemeny(s.DataGridView1, "OnCellMouseDoubleClick", New DataGridViewCellMouseEventArgs(0, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
        Assert.That(Naplo("vnc 0003ba000002"), Does.Contain("rsh 127.0.0.1 vnc 0003ba000002" & vbLf))
    End Sub

    <Test>
    Public Sub SzerverBelepesAzAdatbazisJelszavaval()
        ' The command must log in as root to the server's address with the password given in the
        ' assertion.
        Megnyitas().Button6.PerformClick()
        Assert.That(Naplo("putty"), Does.Contain("c:/ext/putty.exe 127.0.0.1 -l root -pw sunjelszo"))
    End Sub

    <Test>
    Public Sub NyomtatasCsakOkUtanIndulUjra()
        Dim s = Megnyitas()
        Uzenetek(Sub() s.Button3.PerformClick(), DialogResult.Cancel)
        Uzenetek(Sub() s.Button3.PerformClick(), DialogResult.OK)
        ' Only the OK answer restarts printing, so the script is logged once across both clicks.
        Assert.That(Hanyszor("rsh 127.0.0.1 /!WORK/melnezo/paraleld.sh", 1), [Is].EqualTo(1))
    End Sub
End Class
