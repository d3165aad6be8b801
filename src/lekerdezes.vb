' Shows one inventory record of a networked machine in a single-row grid and offers shortcuts to
' reach that machine. The record comes entirely from public fields of Form1: lekerdez pings the
' stored IP, turns Form1's numeric site, building, floor and type codes into display text, and
' adds one row. The translated type is kept in geptipus2, which the double-click handler reads to
' choose between a continuous ping window, the vncsun form or an error message. Clicking the first
' column header removes the row and runs lekerdez again, and Escape closes the form.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Text.RegularExpressions

Public Class lekerdezes
    Dim file As FileStream
    Public osztaly As String = ""
    Public helyseg As String = ""
    Public ip As String
    Public mac As String = ""
    Public monitor As String = ""
    Public printer As String = ""
    Public printertip As String = ""
    Public geptipus As String = ""
    Public query As String = ""
    Public tbertek2 As String
    Public a As Integer = 0
    Public telephely As String = ""
    Public epulet As String = ""
    Public emelet As String = ""
    Public monitortip As String = ""
    Public pcinf As String = ""
    Public allapot As String = ""
    ''' <summary>
    ''' Copy of geptipus taken at the end of lekerdez; the double-click handler branches on it, so
    ''' it stays "" until the first query completes.
    ''' </summary>
    Public geptipus2 As String = ""

    Private Sub lekerdezes_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Every column gets the same name "1", so columns are told apart only by position; these
        ' fourteen columns must stay in the same order as the fourteen values passed to Rows.Add
        ' at the end of lekerdez.
        DataGridView1.Columns.Add("1", "Állapot")
        DataGridView1.Columns.Add("1", "Telephely")
        DataGridView1.Columns.Add("1", "Épület")
        DataGridView1.Columns.Add("1", "Emelet")
        DataGridView1.Columns.Add("1", "Osztály")
        DataGridView1.Columns.Add("1", "Helység")
        DataGridView1.Columns.Add("1", "PC szám")
        DataGridView1.Columns.Add("1", "Géptípus")
        DataGridView1.Columns.Add("1", "IP")
        DataGridView1.Columns.Add("1", "MAC")
        DataGridView1.Columns.Add("1", "Monitor")
        DataGridView1.Columns.Add("1", "Monitor szám")
        DataGridView1.Columns.Add("1", "Nyomtató")
        DataGridView1.Columns.Add("1", "UC szám")

        ' The columns must exist before lekerdez adds its row, so the query runs only after they
        ' are built.
        lekerdez()
    End Sub

    ''' <summary>
    ''' Called from Load and from a click on the first column header, always on the UI thread; it
    ''' reads Form1's fields afresh each time, so changes made there since the last call show up in
    ''' the new row.
    ''' </summary>
    Public Sub lekerdez()
        ' Prefixing 180 spaces pushes the caption text along the title bar; the text after it is
        ' Form1's PC number.
        Me.Text = Space(180) & Form1.pcinf & " Gép leltár adatai"
        DataGridView1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
        DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Black selection text stays readable on both the green and the red selection colours set
        ' below.
        DataGridView1.DefaultCellStyle.SelectionForeColor = Color.Black

        ' The ping runs on the UI thread, so the window waits for a reply or a timeout. The
        ' selection colour marks the row green when online and red when offline. A ping that fails
        ' on the address itself, such as a name that cannot be resolved, counts as offline.
        Dim elerheto As Boolean
        Try
            elerheto = My.Computer.Network.Ping(Form1.ip)
        Catch ex As Exception
        End Try
        If (elerheto) Then
            allapot = "Online"
            DataGridView1.DefaultCellStyle.SelectionBackColor = Color.FromArgb(152, 251, 152)
        Else
            allapot = "Offline"
            DataGridView1.DefaultCellStyle.SelectionBackColor = Color.FromArgb(255, 99, 71)
        End If

        '***************************************************************************
        '*************************Telephely ki-be lekérdezése***********************
        '***************************************************************************
        Select Case Form1.telephely
            ' The Select Case blocks below have no Case Else: a code with no match, such as "8"
            ' here, leaves telephely at its previous value, which is "" on the first query.
            ' Example: Form1.telephely "3" gives "Ady".
            Case "0"
                telephely = "Válassz"
            Case "1"
                telephely = "Rentalix"     '1
            Case "2"
                telephely = "Csepel"    '2
            Case "3"
                telephely = "Ady"    '3
            Case "4"
                telephely = "Gyál"     '4
            Case "5"
                telephely = "Decentrum"      '5
            Case "6"
                telephely = "Csepeli SZTK"    '6
            Case "7"
                telephely = "Kispesti SZTK"    '7
        End Select

        '***************************************************************************
        '*************************Épület ki-be lekérdezése**************************
        '***************************************************************************
        Select Case Form1.epulet
            Case "0"
                epulet = "Válassz"
            Case "1"
                epulet = "H"     '1
            Case "2"
                epulet = "D"     '2
            Case "3"
                epulet = "E"     '3
            Case "4"
                epulet = "M-E"     '4
            Case "5"
                epulet = "F"     '5
            Case "6"
                epulet = "N"     '6
            Case "7"
                epulet = "A"     '7
            Case "8"
                epulet = "B"     '8
            Case "9"
                epulet = "C"     '9
            Case "10"
                epulet = "Dec"     '10
            Case "11"
                epulet = "Gyál"     '11
            Case "12"
                epulet = "Csepeli SZTK"     '12
            Case "13"
                epulet = "Kispesti SZTK"     '13
            Case "14"
                epulet = "Fő Porta"          '14
            Case "15"
                epulet = "Hátsó Porta"          '15
        End Select

        '***************************************************************************
        '*************************Emelet ki-be lekérdezése**************************
        '***************************************************************************
        Select Case Form1.emelet
            ' Floor codes are offset by two from the floor they show: code "3" gives floor "1" and
            ' code "11" gives floor "9", while "1" and "2" are the basement and the ground floor.
            Case "0"
                emelet = "Válassz"
            Case "1"
                emelet = "Pince"     '1
            Case "2"
                emelet = "Fszt"     '2
            Case "3"
                emelet = "1"     '3
            Case "4"
                emelet = "2"     '4
            Case "5"
                emelet = "3"     '5
            Case "6"
                emelet = "4"     '6
            Case "7"
                emelet = "5"     '7
            Case "8"
                emelet = "6"     '8
            Case "9"
                emelet = "7"     '9
            Case "10"
                emelet = "8"     '10
            Case "11"
                emelet = "9"     '11
        End Select

        '***************************************************************************
        '*************************Géptípus ki-be lekérdezése************************
        '***************************************************************************
        Select Case Form1.geptipus
            ' Only "PC" and "SUN Kliens" from this list lead to an action on double-click; every
            ' other label reaches the error message there.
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

        ' Blank printer fields are replaced with "-" in Form1 itself, not in a local copy, so the
        ' dash stays in Form1's fields after this form closes.
        If Form1.printer = "" Then
            Form1.printer = "-"
        End If
        If Form1.printertip = "" Then
            Form1.printertip = "-"
        End If
        ' Builds the single row from the translated codes and Form1's raw text fields; allapot
        ' comes from the ping above.
        DataGridView1.Rows.Add({allapot, telephely, epulet, emelet, Form1.osztaly, Form1.helyseg, Form1.pcinf, geptipus, Form1.ip, Form1.mac, Form1.monitortip, Form1.monitor, Form1.printer, Form1.printertip})
        DataGridView1.Focus()
        geptipus2 = geptipus
    End Sub

    Private Shared Function ParancsBiztos(ByVal ertek As String) As Boolean
        Return Regex.IsMatch(If(ertek, ""), "^[A-Za-z0-9.:\-]*$")
    End Function

    ''' <summary>
    ''' Acts on geptipus2 from the last lekerdez, not on the clicked cell, so a double-click
    ''' anywhere in the grid does the same thing.
    ''' </summary>
    Private Sub DataGridView1_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick

        Dim vncmac As String
        Dim rshp As String
        Dim szerver As String
        Dim felhasznalo As String
        Dim vncparancs As String
        Dim varakozas As Integer

        If geptipus2 = "SUN Kliens" Then
            vncsun.Show()
        Else

            Select Case geptipus2
                Case "PC"
                    ' The IP is placed in ZendaTiaVNC's combo box even when it fails the character
                    ' check below.
                    ZendaTiaVNC.ComboBox1.Text = Form1.ip
                    If ParancsBiztos(Form1.ip) Then
                        ' The -t switch keeps pinging until the user stops it; Shell returns at
                        ' once, so the form closes while the ping window keeps running.
                        Shell("cmd /C ping " & Form1.ip & " -t", vbMinimizedFocus)
                    End If
                    Me.Close()
                Case "SUN Kliens"

                    vncmac = Form1.mac
                    vncmac = LCase(Replace(vncmac, ":", ""))

                    rshp = "cmd /C c:\ext\rsh.exe "
                    szerver = My.Settings.sundebian
                    felhasznalo = " -l root "
                    vncparancs = "vnc "
                    varakozas = 1200

                    If ParancsBiztos(vncmac) Then
                        Shell(rshp & szerver & felhasznalo & vncparancs & vncmac, vbHide)
                    End If
                    ' Shell returns without waiting for rsh, so this 1200 ms pause is the only gap
                    ' before the viewer starts.
                    System.Threading.Thread.Sleep(varakozas)
                    Shell("C:\Program Files\UltraVNC\vncviewer.exe " & szerver, vbMinimizedFocus)
                    Me.Close()
                ' Any other label, including "Válassz" or an empty string left by an unmatched
                ' code, shows an error and leaves the form open.
                Case Else
                    MsgBox("Ez nem fog így működni!", MsgBoxStyle.Critical)
            End Select

        End If
    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        ' Only the first (Állapot) column matches. lekerdez always adds exactly one row, so
        ' RemoveAt(0) clears it before the re-query pings again.
        If e.ColumnIndex = 0 Then
            DataGridView1.Rows.RemoveAt(0)

            ' Update repaints the emptied grid immediately, so it shows blank during the blocking
            ' ping in lekerdez instead of the stale row.
            DataGridView1.Update()
            lekerdez()
        End If
    End Sub

    Private Sub DataGridView1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        ' Escape is handled on the grid, which receives focus at the end of lekerdez, so the key
        ' closes the form without a click first.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
