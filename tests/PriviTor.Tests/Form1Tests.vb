''' <summary>
''' Drives Form1 the way a user does, through the shared helpers. Kereses shows the form, types a
''' number and sends Enter, and returns the texts of any message boxes. A found number must fill
''' lekerdezes with one row in a fixed column order and set its title. A number with no undeleted
''' row must give only "Nincs találat", whether the search starts from Enter or from Button1. The
''' last test clicks each button in turn and checks the window it opens, then that Button6 closes
''' everything.
''' </summary>
Public Class Form1Tests
    Inherits UrlapTeszt

    ''' <summary>Types a PC number into Form1 and presses Enter; returns the messages shown.</summary>
    Private Function Kereses(ByVal pcszam As String) As List(Of String)
        Urlapok.Form1.Show()
        Urlapok.Form1.TextBox1.Text = pcszam
        ' The key goes through OnKeyDown, so Form1's KeyDown handler runs the search while
        ' Uzenetek's timer answers any message box it raises.
        Return Uzenetek(Sub() Billentyu(Urlapok.Form1.TextBox1, Keys.Enter))
    End Function

    <Test>
    Public Sub PcSzamLeltarSoratMutatja()
        ' An empty list means no message box appeared, so the lookup neither failed nor found
        ' nothing.
        Assert.That(Kereses("pc9001"), [Is].Empty)
        Dim sor = Urlapok.lekerdezes.DataGridView1.Rows(0)
        Assert.That(sor.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)), [Is].EqualTo(
            {"Online", "Csepel", "E", "2", "Informatika", "101", "pc9001", "PC", "127.0.0.1", "00:11:22:33:44:55", "Samsung 19", "mo9001", "HP LaserJet", "uc9001"}))
        Assert.That(Urlapok.lekerdezes.Text.Trim(), [Is].EqualTo("pc9001 Gép leltár adatai"))
    End Sub

    <Test>
    Public Sub IsmeretlenVagyToroltGepNincsTalalat()
        Assert.That(Kereses("pc0000"), [Is].EqualTo({"Nincs találat"}))
        Urlapok.Form1.TextBox1.Text = "pc9002"
        ' pc9002 gives the same single message through the Button1 path as pc0000 gives through
        ' Enter.
        Assert.That(Uzenetek(Sub() Urlapok.Form1.Button1.PerformClick()), [Is].EqualTo({"Nincs találat"}))
    End Sub

    <Test>
    Public Sub GombokMegnyitjakAblakaikat()
        Dim form1 = Urlapok.Form1
        form1.Show()
        form1.Button2.PerformClick()
        Assert.That(Urlapok.ZendaTiaVNC.Visible)
        form1.Button3.PerformClick()
        Assert.That(Urlapok.Sunkilovo.Visible)
        form1.Button4.PerformClick()
        Assert.That(Urlapok.ujdonsagok.RichTextBox1.Text, Does.StartWith("Melnezo QL 2012 újdonságai"))
        ' The splash stays on the screen while it waits, then closes itself once it has shown
        ' Form1 again.
        Dim splash = Urlapok.inditokepernyo
        form1.Button5.PerformClick()
        Assert.That(splash.Visible)
        ' Varas pumps window messages, which lets the splash's own timing run and hand over to
        ' Form1.
        Varas(Function() splash.IsDisposed)
        Assert.That(splash.IsDisposed)
        Assert.That(form1.Visible)

        ' Kilépés ends the program: every window closes.
        Dim vnc = Urlapok.ZendaTiaVNC
        form1.Button6.PerformClick()
        Assert.That(form1.IsDisposed)
        Assert.That(vnc.IsDisposed)
    End Sub
End Class
