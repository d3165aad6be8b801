''' <summary>
''' Tests the login form against the licence file. SetUp deletes the licence so every test starts as
''' a first run. A wrong password is spoken and cleared, and no licence is written. The right
''' password writes the licence, hides login and shows the splash, then Form1. A later start with
''' the licence goes straight to Form1. A licence that cannot be decoded gives two messages and
''' closes login, and a write time after today makes datumellenorzes end the program.
''' </summary>
Public Class LoginTests
    Inherits UrlapTeszt

    <SetUp>
    Public Sub LicencNelkul()
        File.Delete(Licenc)
    End Sub

    <Test>
    Public Sub RosszJelszotKimondjaEsTorli()
        Dim kimenet As New StringWriter
        ' SpVoice.Speak writes to Console, so swapping Console.Out captures what would be spoken.
        ' The Finally restores the output even when a step throws.
        Dim regi = Console.Out
        Console.SetOut(kimenet)
        Try
            Urlapok.login.Show()
            Urlapok.login.TextBox1.Text = "galaxi"
            Billentyu(Urlapok.login.TextBox1, Keys.Enter)
        Finally
            Console.SetOut(regi)
        End Try
        Assert.That(kimenet.ToString(), Does.Contain("Access denide!"))
        Assert.That(Urlapok.login.TextBox1.Text, [Is].Empty)
        Assert.That(File.Exists(Licenc), [Is].False)
    End Sub

    <Test>
    Public Sub JoJelszoLicencetIrEsForm1JonUtana()
        Belepes()
        Assert.That(File.Exists(Licenc))
        Assert.That(Urlapok.login.Visible, [Is].False)
        ' The splash shows while it waits, then Form1 comes.
        Assert.That(Urlapok.inditokepernyo2.Visible)
        Varas(Function() Urlapok.Form1.Visible)
        Assert.That(Urlapok.Form1.Visible)

        ' The next start finds the licence and goes straight to Form1.
        Bezaras()
        Urlapok.login.Show()
        ' Opacity 0 keeps login from appearing while it hands straight over to Form1.
        Assert.That(Urlapok.login.Opacity, [Is].EqualTo(0))
        Assert.That(Urlapok.Form1.Visible)
    End Sub

    <Test>
    Public Sub SerultLicencKetUzenetutanKilep()
        ' Plain text is not valid licence content, so decoding it fails.
        File.WriteAllText(Licenc, "serult")
        Dim login = Urlapok.login
        Dim szovegek = Uzenetek(Sub() login.Show())
        Assert.That(szovegek, [Is].EqualTo({"Hibás a kódolt fájl!!!", "Próbáld meg kitörölni!"}))
        Assert.That(login.IsDisposed)
    End Sub

    <Test>
    Public Sub VisszaallitottOraKilep()
        Belepes()
        Varas(Function() Urlapok.Form1.Visible)
        Dim form1 = Urlapok.Form1
        ' The licence was written today, so today is not earlier than its write date and no
        ' message appears.
        Assert.That(Uzenetek(Sub() form1.datumellenorzes()), [Is].Empty)

        ' A write time of tomorrow puts today before the licence date, which is the refused case.
        File.SetLastWriteTime(Licenc, Today.AddDays(1))
        Assert.That(Uzenetek(Sub() form1.datumellenorzes()), [Is].EqualTo({"Hibás a dátum, a gép órája vissza lett állítva!"}))
        Assert.That(form1.IsDisposed)
    End Sub
End Class
