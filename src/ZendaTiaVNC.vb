' Opens a remote viewer session for a machine chosen either by IP address or by an inventory
' serial number, and keeps a short history of what was typed. Enter or the button calls
' vnc_valaszto. For an address, it starts the viewer at once. For a serial, it looks the entry up
' through the MySQL connection held by Form1 to get IP, MAC and machine type. A reachable machine
' then gets either a direct viewer start through vncstart or, for type code 5, a relay command
' plus viewer through sunvnc, after which logiras records the entry. The fields ip2, passw, mac2,
' geptipus and ipvolt carry state between these steps.
Imports MySql.Data.MySqlClient
Imports System.IO
Public Class ZendaTiaVNC
    Dim Serverstring2 As String = "Server=" + Form1.sqlszerverip + ";User Id=<DB_USER>;Password=<DB_PASSWORD>;Database=leltar"
    Dim logFile As System.IO.FileStream
    Dim vncjelszo As String = "<VNC_PASSWORD>"
    Dim sundebian As String = My.Settings.sundebian

    Public osztaly As String = ""
    Public helyseg As String = ""
    Public mac2 As String = ""
    Public monitor As String = ""
    Public printer As String = ""
    Public printertip As String = ""
    Public geptipus As String = ""
    Public query As String = ""
    Public a As Integer = 0
    Public telephely As String = ""
    Public epulet As String = ""
    Public emelet As String = ""
    Public monitortip As String = ""

    Public pcinf As String = ""
    Public time As String

    Private ip2 As String
    Private passw As String
    ''' <summary>
    ''' Marks that the entry was handled as a direct address, so the database lookup is skipped.
    ''' vncstart clears it, so it must be set after that call.
    ''' </summary>
    Private ipvolt As Boolean
    Private tbertek As String = ""
    Private tbertek2 As String = ""
    Dim szoveg As String
    Dim text2 As String
    Dim disp As String
    Dim mac As String

    ''' <summary>
    ''' The password box starts locked and filled with the default password. The history file,
    ''' written newest first by logiras, is read line by line into the list. If the file is missing,
    ''' an empty one is created so that the delete-and-rewrite in logiras always finds a file.
    ''' </summary>
    Private Sub ZendaTiaVNC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Opacity = 100
        Me.ComboBox1.Text = "192.168."
        Me.time = "1200"
        Me.TextBox1.Text = vncjelszo
        Me.CheckBox1.Enabled = True
        Me.TextBox1.Enabled = False
        If System.IO.File.Exists("C:\Program Files\MelnezoSM\Log\ZendaTia_VNC.log") = True Then
            Dim sr As New StreamReader("C:\Program Files\MelnezoSM\Log\ZendaTia_VNC.log")

            While (Not sr.EndOfStream)
                Me.ComboBox1.Items.Add(sr.ReadLine())
            End While
            sr.Close()
        Else
            System.IO.File.Create("C:\Program Files\MelnezoSM\Log\ZendaTia_VNC.log").Dispose()
        End If


    End Sub

    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.Enter Then
            vnc_valaszto()
        End If
    End Sub

    ''' <summary>
    ''' Starts the viewer hidden, passing the address, then -password, then the password box text,
    ''' all as taken by vnc_valaszto.
    ''' </summary>
    Sub vncstart()
        Dim vncviewer As New ProcessStartInfo
        vncviewer.FileName = ("c:\Program Files\MelnezoSM\Work\vncviewer.exe ")
        vncviewer.Arguments = (ip2 & " -password " & passw)
        vncviewer.WindowStyle = ProcessWindowStyle.Hidden
        System.Diagnostics.Process.Start(vncviewer)
        ipvolt = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        vnc_valaszto()

    End Sub

    ''' <summary>
    ''' The branch is chosen by the first two characters only, and the match is case-sensitive apart
    ''' from the listed pairs. For example, "PC1234" gives "PC" and a lookup by gepinfserial, but
    ''' "Pc1234" matches no case.
    ''' </summary>
    Sub vnc_valaszto()

        ipvolt = False
        ' Reset so that a MAC from an earlier search cannot count as a hit; an empty mac2 is what
        ' signals "not found" below.
        mac2 = ""
        text2 = Me.ComboBox1.Text
        szoveg = Microsoft.VisualBasic.Left(Me.ComboBox1.Text, 4)
        ip2 = Me.ComboBox1.Text
        passw = Me.TextBox1.Text
        disp = Me.ComboBox1.Text
        mac = LCase(Me.ComboBox1.Text)
        tbertek = Me.ComboBox1.Text
        tbertek2 = Microsoft.VisualBasic.Left(Me.ComboBox1.Text, 2)

        Select Case tbertek2

            Case "pc", "PC", "st", "ST"
                query = "SELECT * FROM list WHERE gepinfserial = @serial"
            Case "MO", "mo"
                query = "SELECT * FROM list WHERE monitorinfserial = @serial"
            Case "uc", "UC"
                query = "SELECT * FROM list WHERE nyomtatoinfserial = @serial"
            ' Text beginning with "19", such as the preset "192.168.", is taken as an address and
            ' connected without a lookup or reachability check.
            Case "19"
                ip2 = Me.ComboBox1.Text
                vncstart()
                ipvolt = True

        End Select

        If ipvolt = False Then


            Try
                Dim kiolvas As New MySqlCommand(query, Form1.connection_leltar)
                ' The whole entry is bound, not just its prefix, so "PC1234" is searched as
                ' "PC1234".
                kiolvas.Parameters.AddWithValue("@serial", tbertek)
                Form1.connection_leltar.Open()
                Dim Reader As MySqlDataReader = kiolvas.ExecuteReader()

                ' If several rows match, the values from the last row read remain.
                While Reader.Read = True



                    ip2 = Reader.GetString("ip")

                    mac2 = Reader.GetString("mac")
                    geptipus = Reader.GetString("geptipus")
                    pcinf = Reader.GetString("gepinfserial")
                End While
                Reader.Close()


            Catch ex As Exception

                MsgBox(ex.Message)
            Finally
                ' Closed after a failed lookup too, so the next lookup can open it again.
                Form1.connection_leltar.Close()
            End Try
            ' When no row matched, mac2 is still empty and its length is 0, so the no-result
            ' message is shown.
            If Len(mac2) < 2 Then
                MsgBox("Nincs találat")

            Else
                ' A ping that fails on the address itself, such as a name that cannot be resolved,
                ' counts as unreachable.
                Dim elerheto As Boolean
                Try
                    elerheto = My.Computer.Network.Ping(ip2)
                Catch ex As Exception
                End Try
                If elerheto Then
                    ' The numeric type code from the table is turned into its name. Only code 5
                    ' changes the path taken; every other code, and any value not listed, goes to
                    ' vncstart.
                    Select Case geptipus
                        Case "0"
                            geptipus = "Válassz"
                        Case "1"
                            geptipus = "BOOT-E"
                        Case "2"
                            geptipus = "BOOT-Floppy"
                        Case "3"
                            geptipus = "Compaq"
                        Case "4"
                            geptipus = "PC"
                        Case "5"
                            geptipus = "SUN Kliens"
                        Case "6"
                            geptipus = "Nyomtató"
                        Case "7"
                            geptipus = "Switch"
                        Case "8"
                            geptipus = "UPS"
                        Case "9"
                            geptipus = "Notebook"
                        Case "10"
                            geptipus = "Server"
                        Case "11"
                            geptipus = "Printer Switch"
                    End Select
                    ' The history is written only after a viewer start, so entries that failed
                    ' lookup or ping are not kept.
                    If geptipus = "SUN Kliens" Then
                        sunvnc()
                        logiras()

                    Else
                        vncstart()
                        logiras()

                    End If


                Else
                    MsgBox(" A " & pcinf & " gépet nem lehet elérni!")

                End If
            End If
        End If


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checked shows the default password and locks the box; unchecked empties the box for a
    ''' password of the user's own.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If Me.CheckBox1.Checked = False Then
            Me.TextBox1.Enabled = True
            Me.TextBox1.Text = ""
            Me.TextBox1.Focus()
        Else
            Me.TextBox1.Enabled = False
            Me.TextBox1.Text = vncjelszo
        End If

    End Sub

    ''' <summary>
    ''' The line index is zero-based. An index at or beyond the line count leaves the file
    ''' untouched; otherwise the file is rewritten without that line.
    ''' </summary>
    Sub DeleteLine(ByRef FileAddress As String, ByRef line As Integer)
        Dim AllTxtLines As New System.Collections.Generic.List(Of String)
        AllTxtLines.AddRange(File.ReadAllLines(FileAddress))
        If line < AllTxtLines.Count Then
            AllTxtLines.RemoveAt(line)
            File.WriteAllLines(FileAddress, AllTxtLines.ToArray)
        End If
    End Sub

    ''' <summary>
    ''' Thin clients are reached through the relay host, with a 1200 ms pause before each start.
    ''' </summary>
    Sub sunvnc()
        Dim varakozas = 1200
        Threading.Thread.Sleep(varakozas)
        Dim folyamat As New ProcessStartInfo
        folyamat.FileName = ("c:\Program Files\MelnezoSM\Work\rsh.exe ")
        ' The relay is sundebian, the same host the viewer connects to below. The MAC is sent
        ' lowercase without colons, so 00:1A:2B:3C:4D:5E becomes
        ' 001a2b3c4d5e.
        folyamat.Arguments = sundebian & "  -l root vnc " & LCase(Replace(mac2, ":", ""))
        folyamat.WindowStyle = ProcessWindowStyle.Hidden
        System.Diagnostics.Process.Start(folyamat)
        Threading.Thread.Sleep(varakozas)
        folyamat.FileName = ("C:\Program Files\UltraVNC\vncviewer.exe ")
        folyamat.Arguments = (sundebian)
        folyamat.WindowStyle = ProcessWindowStyle.Hidden
        System.Diagnostics.Process.Start(folyamat)
        ipvolt = False

    End Sub

    ''' <summary>
    ''' Keeps the history at most ten entries, most recent first, with no duplicates. For example,
    ''' with ten items and a new entry, index 9 is dropped and the entry is inserted at the top,
    ''' leaving ten. If the entry already sat at index 3, dropping index 9 and then its old copy
    ''' leaves eight, and the insert makes nine.
    ''' </summary>
    Sub logiras()
        Dim i As Integer
        If ComboBox1.Items.Count > 9 Then
            ComboBox1.Items.RemoveAt(9)
        End If
        Dim bejegyzes As String = ComboBox1.Text
        If ComboBox1.Items.IndexOf(ComboBox1.Text) <> -1 Then
            ComboBox1.Items.Remove(ComboBox1.Text)
        End If
        ComboBox1.Items.Insert(0, bejegyzes)

        ' The file is deleted and rebuilt by appending one line per item, so its order matches the
        ' list, which Load reads back in the same order.
        My.Computer.FileSystem.DeleteFile("C:\Program Files\MelnezoSM\Log\ZendaTia_VNC.log")

        For i = 0 To ComboBox1.Items.Count - 1
            My.Computer.FileSystem.WriteAllText("C:\Program Files\MelnezoSM\Log\ZendaTia_VNC.log", ComboBox1.Items(i) & vbCrLf, True)
        Next

    End Sub

End Class
