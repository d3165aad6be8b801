''' <summary>
''' Opens a remote VNC session for the MAC address in Form1.mac. One button runs an rsh command on
''' the host named in settings, then opens the UltraVNC viewer on that host. The other button passes
''' the address to Sunkilovo instead. Both close lekerdezes.
''' </summary>
Public Class vncsun
    Public vncmac As String
    Public Sub New()

        ' This copy is taken once, at construction, so Button2 uses the address as it was when
        ' this form was created.
        vncmac = Form1.mac
        InitializeComponent()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rsh = "cmd /C c:\ext\rsh.exe "
        Dim ip = My.Settings.sundebian
        Dim user = " -l root "
        Dim cmd = "vnc "
        Dim varakozas = 1200
        Dim mac = LCase(Replace(Form1.mac, ":", ""))
        ' Example: "AA:bB-1" becomes "aabb-1", then "aabb1". The & "" turns Nothing into an empty
        ' string.
        mac = New String((mac & "").Where(AddressOf Char.IsLetterOrDigit).ToArray())
        Shell(rsh & ip & user & cmd & mac, vbHide)
        ' 1200 ms give the service time to start before the viewer connects.
        Threading.Thread.Sleep(varakozas)
        Shell("C:\Program Files\UltraVNC\vncviewer.exe " & ip, vbMinimizedFocus)


        lekerdezes.Close()

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only colons are removed here, unlike in Button1.
        vncmac = LCase((Replace(vncmac, ":", "")))
        Sunkilovo.Show()
        Sunkilovo.TextBox1.Text = vncmac
        lekerdezes.Close()
        Me.Close()

    End Sub
End Class
