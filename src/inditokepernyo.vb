Public Class inditokepernyo

    ''' <summary>
    ''' Waits 3000 ms on this thread, opens Form1, then closes this window.
    ''' </summary>
    Private Sub inditokepernyo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
        Me.Opacity = 100
        System.Threading.Thread.Sleep(3000)
        Form1.Show()
        Me.Close()
    End Sub
End Class
