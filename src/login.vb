Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Public Class login
    Private kodoltszoveg As Integer = 0
    Private nic As NetworkInterface
    Private password As String

    Private Sub login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Computer.FileSystem.FileExists("c:\Program Files\MelnezoSM\Sec\Melnezo.chr") Then
            Decoding()
            Me.Hide()
            Me.Opacity = 0
            Form1.Show()
            Form1.datumellenorzes()
        End If
    End Sub

    Public Sub ellenorzes()
        If My.Computer.FileSystem.FileExists("c:\Program Files\MelnezoSM\Sec\Melnezo.chr") Then
            Decoding()
            Me.Hide()
            Me.Opacity = 0
            Form1.Show()
            Form1.datumellenorzes()
        Else
            My.Computer.FileSystem.CreateDirectory("c:\Program Files\MelnezoSM\Work")
            Encoding()
        End If
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Dim SpeakObj As Object
        SpeakObj = CreateObject("SAPI.spvoice")


        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.Enter Then
            If TextBox1.Text = "galaxis" Then
                ellenorzes()
                mehet()
            Else
                SpeakObj.Speak("Access denide!")
                TextBox1.Text = ""

            End If


        End If
    End Sub

    Public Sub mehet()
        Me.Enabled = False
        Me.Visible = False
        Me.Opacity = 0
        Form1.datumellenorzes()
        inditokepernyo2.Show()
    End Sub


    Public Sub kilepes()
        MsgBox("Hibás a kódolt fájl!!!", vbCritical)
        MsgBox("Próbáld meg kitörölni!", vbInformation)
        Application.Exit()
    End Sub

    Sub mac()
        For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces
            password = String.Format(nic.GetPhysicalAddress.ToString)
            Exit Sub
        Next nic
    End Sub


    Sub Encoding()
        mac()
        ' Declare and set a text string to encrypt
        ' and write it to the disk.
        Dim EncryptString As String = "MelnezoQL"
        Dim CoolPass As String
        Dim to3des As New Simple3Des(password & password & password & password)
        CoolPass = to3des.EncryptData(EncryptString)


        My.Computer.FileSystem.CreateDirectory("c:\Program Files\MelnezoSM\Sec")
        My.Computer.FileSystem.WriteAllText("c:\Program Files\MelnezoSM\Sec\Melnezo.chr", CoolPass, False)


    End Sub

    Sub Decoding()

        ' Read the encrypted data from the disk
        Dim ReadString As String = My.Computer.FileSystem.ReadAllText("c:\Program Files\MelnezoSM\Sec\Melnezo.chr")


        mac()
        ' Decrypt the data.
        Dim decryptedString As String
        Dim des As New Simple3Des(password & password & password & password)
        Try
            decryptedString = des.DecryptData(ReadString)
        Catch cre As CryptographicException
        End Try


        If decryptedString = "" Then
            kilepes()

        End If


    End Sub


End Class

Public NotInheritable Class Simple3Des


#Region " Member Variables "

    Private TripleDes As New TripleDESCryptoServiceProvider

#End Region

#Region " Private Methods "


    Private Function TruncateHash(
        ByVal key As String,
        ByVal length As Integer) As Byte()

        Dim sha1 As New SHA1CryptoServiceProvider

        ' Hash the key.
        Dim keyBytes() As Byte =
            System.Text.Encoding.Unicode.GetBytes(key)
        Dim hash() As Byte = sha1.ComputeHash(keyBytes)

        ' Truncate or pad the hash.
        ReDim Preserve hash(length - 1)
        Return hash
    End Function
#End Region

#Region " Construction "

    Sub New(ByVal key As String)
        ' Initialize the crypto provider.
        Me.TripleDes.Key = TruncateHash(key, Me.TripleDes.KeySize \ 8)
        Me.TripleDes.IV = TruncateHash("", Me.TripleDes.BlockSize \ 8)
    End Sub

#End Region

#Region " Public Methods "

    Public Function EncryptData(
        ByVal plaintext As String) As String


        ' Convert the plaintext string to a byte array.
        Dim plaintextBytes() As Byte =
            System.Text.Encoding.Unicode.GetBytes(plaintext)

        ' Create the stream.
        Dim ms As New System.IO.MemoryStream
        ' Create the encoder to write to the stream.
        Dim encStream As New CryptoStream(ms,
            Me.TripleDes.CreateEncryptor(),
            System.Security.Cryptography.CryptoStreamMode.Write)

        ' Use the crypto stream to write the byte array to the stream.
        encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
        encStream.FlushFinalBlock()

        ' Convert the encrypted stream to a printable string.
        Return Convert.ToBase64String(ms.ToArray)

    End Function

    Public Function DecryptData(
        ByVal encryptedtext As String) As String

        On Error Resume Next

        ' Convert the encrypted text string to a byte array.
        Dim encryptedBytes() As Byte = Convert.FromBase64String(encryptedtext)

        ' Create the stream.
        Dim ms As New System.IO.MemoryStream
        ' Create the decoder to write to the stream.
        Dim decStream As New CryptoStream(ms,
            Me.TripleDes.CreateDecryptor(),
            System.Security.Cryptography.CryptoStreamMode.Write)

        ' Use the crypto stream to write the byte array to the stream.
        decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
        decStream.FlushFinalBlock()

        ' Convert the plaintext stream to a string.
        Return System.Text.Encoding.Unicode.GetString(ms.ToArray)
    End Function
#End Region

End Class
