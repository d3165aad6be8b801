''' <summary>
''' Each test looks a number up through Form1, double-clicks the row lekerdezes shows, and checks
''' what that launches for the kind of machine. A pc row starts a continuous ping of its address and
''' closes the window. An st row opens vncsun, whose buttons start a remote VNC session or open
''' Sunkilovo on that client. Another kind only shows a message and leaves the window open. Outside
''' commands are checked through stubs.log, which SetUp empties.
''' </summary>
Public Class LekerdezesTests
    Inherits UrlapTeszt

    <SetUp>
    Public Sub UresNaplo()
        ' With the log removed, Naplo waits for lines this test writes instead of matching an
        ' earlier run. File.Delete does nothing if the file is missing.
        File.Delete("stubs.log")
    End Sub

    ''' <summary>Looks the PC number up in Form1 and double-clicks the row lekerdezes shows.</summary>
    Private Function DuplaKattintas(ByVal pcszam As String) As List(Of String)
        Urlapok.Form1.Show()
        Urlapok.Form1.TextBox1.Text = pcszam
        Urlapok.Form1.Button1.PerformClick()
        Dim tabla = Urlapok.lekerdezes.DataGridView1
        ' The event is raised straight through OnMouseDoubleClick, and any message the handler
        ' shows is collected.
        Return Uzenetek(Sub() Esemeny(tabla, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 10, 30, 0)))
    End Function

    <Test>
    Public Sub PcSorFolyamatosPingetIndit()
        Dim lekerdezes = Urlapok.lekerdezes
        DuplaKattintas("pc9001")
        Assert.That(Naplo("ping"), Does.Contain("cmd /C ping 127.0.0.1 -t"))
        ' The window closes itself once the ping is started.
        Assert.That(lekerdezes.IsDisposed)
        ' The endless ping runs until it is stopped.
        Dim pkill As Process = Nothing
        For i = 1 To 50
            pkill = Process.Start(New ProcessStartInfo("pkill", "-f ""^ping 127.0.0.1$""") With {.UseShellExecute = False})
            pkill.WaitForExit()
            If pkill.ExitCode = 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.That(pkill.ExitCode, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub SunKliensSoraVncVagySunKilovo()
        DuplaKattintas("st9003")
        Dim vncsun = Urlapok.vncsun
        Assert.That(vncsun.Visible)
        vncsun.Button1.PerformClick()
        Assert.That(Naplo("rsh 127.0.0.1 vnc"), Does.Contain("cmd /C c:\ext\rsh.exe 127.0.0.1 -l root vnc 0003ba000001"))
        Assert.That(Naplo("vncviewer"), Does.Contain("rsh 127.0.0.1 vnc 0003ba000001"))
        Assert.That(Naplo("vncviewer"), Does.Contain("C:/Program Files/UltraVNC/vncviewer.exe 127.0.0.1"))

        ' The looked-up client's id is on the second line here, so Sunkilovo has to find it rather
        ' than take the first session.
        File.WriteAllText("sunsessions.txt", "0003ba000002" & vbTab & "127.0.0.12" & vbTab & "12" & vbLf &
                                             "0003ba000001" & vbTab & "127.0.0.11" & vbTab & "11" & vbLf)
        vncsun.Button2.PerformClick()
        Assert.That(vncsun.IsDisposed)
        Assert.That(Urlapok.Sunkilovo.TextBox1.Text, [Is].EqualTo("0003ba000001"))
        Assert.That(Urlapok.Sunkilovo.DataGridView1.CurrentRow.Cells(5).Value, [Is].EqualTo("st9003"))
    End Sub

    <Test>
    Public Sub MasTipusNemMukodik()
        ' pc9006 is neither a pc nor an st row: one message, and lekerdezes stays open.
        Assert.That(DuplaKattintas("pc9006"), [Is].EqualTo({"Ez nem fog így működni!"}))
        Assert.That(Urlapok.lekerdezes.Visible)
    End Sub
End Class
