Imports System.Reflection

''' <summary>
''' Helpers that drive the program's forms as a user does.
''' </summary>
Friend Module Segito
    Private Const Rejtett As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ''' <summary>The program's default form instances, as its own code reaches them.</summary>
    Public ReadOnly Property Urlapok As Global.PriviTor.My.MyProject.MyForms
        Get
            Return Global.PriviTor.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Runs the action, answers each message box it opens with the given button and returns
    ''' the messages' texts.
    ''' </summary>
    Public Function Uzenetek(ByVal tennivalo As Action, Optional ByVal valasz As DialogResult = DialogResult.OK) As List(Of String)
        Dim szovegek As New List(Of String)
        Dim ora As New Timer With {.Interval = 50}
        AddHandler ora.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                         szovegek.Add(CStr(f.GetType().GetField("msgbox_text", Rejtett).GetValue(f)))
                                         f.DialogResult = valasz
                                     End If
                                 Next
                             End Sub
        ora.Start()
        Try
            tennivalo()
        Finally
            ora.Dispose()
        End Try
        Return szovegek
    End Function

    ''' <summary>Raises a control's event through its protected On... method, as input does.</summary>
    Public Sub Esemeny(ByVal c As Control, ByVal metodus As String, ByVal e As EventArgs)
        c.GetType().GetMethod(metodus, Rejtett, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    Public Sub Billentyu(ByVal c As Control, ByVal k As Keys)
        Esemeny(c, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    ''' <summary>Handles the window messages until the condition holds, or for five seconds.</summary>
    Public Sub Varas(ByVal feltetel As Func(Of Boolean))
        For i = 1 To 100
            If feltetel() Then Exit For
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
    End Sub

    ''' <summary>
    ''' The stand-ins' log in the working folder, once it holds the text or after five seconds:
    ''' the outside programs run on their own.
    ''' </summary>
    Public Function Naplo(ByVal varva As String) As String
        Dim szoveg As String = ""
        For i = 1 To 50
            If File.Exists("stubs.log") Then szoveg = File.ReadAllText("stubs.log")
            If szoveg.Contains(varva) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return szoveg
    End Function

    ''' <summary>
    ''' How many times the text stands in the log, once it stands there as often as expected or
    ''' after five seconds.
    ''' </summary>
    Public Function Hanyszor(ByVal varva As String, ByVal darab As Integer) As Integer
        Dim szam As Integer
        For i = 1 To 50
            szam = Naplo(varva).Split({varva}, StringSplitOptions.None).Length - 1
            If szam >= darab Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return szam
    End Function
End Module

''' <summary>
''' Each test ends closing what it opened.
''' </summary>
Public MustInherit Class UrlapTeszt
    Protected Const Licenc As String = "c:\Program Files\MelnezoSM\Sec\Melnezo.chr"

    <TearDown>
    Public Sub Bezaras()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        ' Application.Exit leaves a quit request behind that would end the next message box.
        Application.DoEvents()
    End Sub

    ''' <summary>Types the right password into the login, as a new user does.</summary>
    Protected Sub Belepes()
        Urlapok.login.Show()
        Urlapok.login.TextBox1.Text = "galaxis"
        Billentyu(Urlapok.login.TextBox1, Keys.Enter)
    End Sub
End Class
