Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' Mentési állományok titkosítása (AES, a kulcs jelszóból származtatva).
''' </summary>
Module pt_filetitkosit

    ' Jelszó nélkül a program saját mentési jelszava; a felhőbe mentés a beállított jelszót adja.
    Private Const cAlapJelszo As String = "pt_most_biztonsagi_mentes"
    Private ReadOnly aSo() As Byte = {77, 79, 83, 84, 45, 109, 101, 110, 116, 101, 115}

    Private Function Titkosito(cJelszo As String) As Aes
        Dim a As Aes = Aes.Create()
        Using k As New Rfc2898DeriveBytes(If(cJelszo = "", cAlapJelszo, cJelszo), aSo, 10000)
            a.Key = k.GetBytes(32)
            a.IV = k.GetBytes(16)
        End Using
        Return a
    End Function

    Public Sub EncryptFile(cForras As String, cCel As String, Optional cJelszo As String = "")
        Using a As Aes = Titkosito(cJelszo), fBe As New FileStream(cForras, FileMode.Open, FileAccess.Read), fKi As New FileStream(cCel, FileMode.Create, FileAccess.Write)
            Using cs As New CryptoStream(fKi, a.CreateEncryptor(), CryptoStreamMode.Write)
                fBe.CopyTo(cs)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Az EncryptFile (jelszó nélkül) visszafejtése. Nem titkosított mentést változatlanul másol.
    ''' </summary>
    Public Sub DecryptFile(cForras As String, cCel As String)
        Try
            Using a As Aes = Titkosito(""), fBe As New FileStream(cForras, FileMode.Open, FileAccess.Read), fKi As New FileStream(cCel, FileMode.Create, FileAccess.Write)
                Using cs As New CryptoStream(fBe, a.CreateDecryptor(), CryptoStreamMode.Read)
                    cs.CopyTo(fKi)
                End Using
            End Using
        Catch ex As Exception
            File.Copy(cForras, cCel, True)
        End Try
    End Sub

End Module
