Public Class inditokepernyo

    ''' <summary>
    ''' Waits 3000 ms while this window is shown and painted, opens Form1, then closes this window.
    ''' </summary>
    Private Async Sub inditokepernyo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
        Me.Opacity = 100
        Await System.Threading.Tasks.Task.Delay(3000)
        Form1.Show()
        Me.Close()
    End Sub
End Class
