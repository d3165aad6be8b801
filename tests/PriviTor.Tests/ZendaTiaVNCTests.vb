''' <summary>
''' Tests ZendaTiaVNC, which connects a viewer to a machine found from the typed text. SetUp removes
''' the command log and the history file. A PC, monitor or uc number all lead to the same PC's
''' address. A typed password replaces the default when CheckBox1 is unchecked. An st client goes
''' through rsh on the server. An address connects directly, while an unknown prefix or number gives
''' "Nincs találat" and adds no history. The history keeps the ten newest entries, newest first, and
''' fills ComboBox1 on the next opening.
''' </summary>
Public Class ZendaTiaVNCTests
    Inherits UrlapTeszt

    Private Const Elozmenyek As String = "C:\Program Files\MelnezoSM\Log\ZendaTia_VNC.log"
    ''' <summary>
    ''' The trailing space puts the separator before the address into every expected command.
    ''' </summary>
    Private Const Viewer As String = "/Program Files/MelnezoSM/Work/vncviewer.exe "

    <SetUp>
    Public Sub Uresen()
        File.Delete("stubs.log")
        File.Delete(Elozmenyek)
    End Sub

    ''' <summary>Types the text into ZendaTia VNC and connects; returns the messages shown.</summary>
    Private Function Kapcsolodas(ByVal szoveg As String) As List(Of String)
        Dim vnc = Urlapok.ZendaTiaVNC
        vnc.Show()
        vnc.ComboBox1.Text = szoveg
        Return Uzenetek(Sub() vnc.Button1.PerformClick())
    End Function

    <Test>
    Public Sub GepMonitorEsUcSzamAGepIpCimehezKapcsol()
        Assert.That(Kapcsolodas("pc9001"), [Is].Empty)
        Assert.That(Kapcsolodas("mo9001"), [Is].Empty)
        Urlapok.ZendaTiaVNC.ComboBox1.Text = "uc9001"
        Billentyu(Urlapok.ZendaTiaVNC.ComboBox1, Keys.Enter)
        ' Two connections from Button1 and one from Enter in ComboBox1 each log the same viewer
        ' line with the default password, so Hanyszor waits until it counts three.
        Assert.That(Hanyszor(Viewer & "127.0.0.1 -password <VNC_PASSWORD>", 3), [Is].EqualTo(3))
    End Sub

    <Test>
    Public Sub BeirtJelszotKapjaAViewer()
        Urlapok.ZendaTiaVNC.Show()
        ' With CheckBox1 unchecked, the text in TextBox1 becomes the viewer's password.
        Urlapok.ZendaTiaVNC.CheckBox1.Checked = False
        Urlapok.ZendaTiaVNC.TextBox1.Text = "titok"
        Kapcsolodas("pc9001")
        Assert.That(Naplo(Viewer), Does.Contain(Viewer & "127.0.0.1 -password titok"))
    End Sub

    <Test>
    Public Sub SunKliensAzAtjatszoSzerverenAt()
        Assert.That(Kapcsolodas("st9004"), [Is].Empty)
        Dim kimenet = Naplo("UltraVNC")
        Assert.That(kimenet, Does.Contain("rsh 127.0.0.1 vnc 0003ba000002"))
        Assert.That(kimenet, Does.Contain("/Program Files/UltraVNC/vncviewer.exe 127.0.0.1"))
    End Sub

    <Test>
    Public Sub CimKozvetlenulIsmeretlenSzamNincsTalalat()
        ' An address goes straight to the viewer, with no lookup and no message.
        Assert.That(Kapcsolodas("192.0.2.1"), [Is].Empty)
        Assert.That(Naplo("192.0.2.1"), Does.Contain(Viewer & "192.0.2.1 -password"))
        ' A prefix that no lookup knows fails, and the next lookup still reaches the database.
        Assert.That(Kapcsolodas("xx1"), Has.Member("Nincs találat"))
        Assert.That(Kapcsolodas("pc0000"), [Is].EqualTo({"Nincs találat"}))
        ' The history file exists but is empty: neither the direct address nor the failed lookups
        ' were recorded.
        Assert.That(File.ReadAllText(Elozmenyek), [Is].Empty)
    End Sub

    <Test>
    Public Sub ElozmenyekbenTizLegujabbElol()
        ' The history starts full with pc1 to pc10. After pc9001 connects, it goes first and pc10
        ' drops off, so ten lines remain.
        File.WriteAllLines(Elozmenyek, Enumerable.Range(1, 10).Select(Function(i) "pc" & i))
        Kapcsolodas("pc9001")
        Dim vart = {"pc9001"}.Concat(Enumerable.Range(1, 9).Select(Function(i) "pc" & i))
        Assert.That(File.ReadAllLines(Elozmenyek), [Is].EqualTo(vart))

        ' After every form is disposed, the new window reads its list back from the file in the
        ' same order.
        Bezaras()
        Urlapok.ZendaTiaVNC.Show()
        Assert.That(Urlapok.ZendaTiaVNC.ComboBox1.Items, [Is].EqualTo(vart))
    End Sub
End Class
