''' <summary>
''' Shows itself for three seconds without blocking the UI, then opens Form1 and closes.
''' </summary>
Public Class inditokepernyo2

    Private Async Sub inditokepernyo2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
        Me.Opacity = 100
        Await System.Threading.Tasks.Task.Delay(3000)
        Form1.Show()
        Me.Close()
    End Sub
End Class
