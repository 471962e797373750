' Builds links to an item or a document information page from a short message: a type letter, the
' value of cFelhokod and the record id, joined by "t". EncryptData pads the message to a fixed
' length with part of a SHA-256 hex string from GenerateHash and takes a shift digit from
' CalculateShiftValue. It then maps each character through the two 62-character tables, moved by
' that shift, and appends the digit as the last character.
Imports System.Text
Imports System.Security.Cryptography

Module pt_felho_i
    Private Const SecretKey As String = "SECRET_KEY_PLACEHOLDER"
    Private CharacterSetFrom As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"
    Private CharacterSetTo As String = "Jn06HNUYxzrZqtkBVc7wu2aEsXiCmG9WOKd1LIo48hgTlbyfDjMRePAF5pQS3v"

    Public Function WebesTetelInformaciosAdatlapLink(ByVal nPt_t_tetel_id As Integer) As String
        Dim cUzenet As String = ""
        ' The leading "T" marks an item link; the document link below uses "B" in the same layout.
        cUzenet = cUzenet & "Tt"
        cUzenet = cUzenet & cFelhokod & "t"
        cUzenet = cUzenet & nPt_t_tetel_id.ToString
        Dim cEncrypted As String = EncryptData(cUzenet)
        Return "https://felho.zaldavik.hu/most/i?" & cEncrypted
    End Function

    Public Function WebesBizonylatInformaciosAdatlapLink(ByVal nPt_m_bizonylat_fej_id As Integer) As String
        Dim cUzenet As String = ""
        cUzenet = cUzenet & "Bt"
        cUzenet = cUzenet & cFelhokod & "t"
        cUzenet = cUzenet & nPt_m_bizonylat_fej_id.ToString
        Dim cEncrypted As String = EncryptData(cUzenet)
        Return "https://felho.zaldavik.hu/most/i?" & cEncrypted
    End Function

    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)>
    Private Function EncryptData(ByVal toEncrypt As String) As String
        Dim sb As New StringBuilder()

        ' Both tables must be the same length so that every shifted index has a target character.
        If CharacterSetFrom.Length <> CharacterSetTo.Length Then
            Throw New InvalidOperationException("A karakterkészletek hossza eltérő.")
        End If

        ' 1. SHA-256 hash generálása
        Dim hashedString As String = GenerateHash(toEncrypt)

        ' Pads to exactly 31 characters: a 10-character message gets "t" plus the first 20 hash
        ' characters. A message longer than 30 characters gives Substring a negative length and
        ' throws.
        toEncrypt &= "t" & hashedString.Substring(0, 30 - toEncrypt.Length)

        Dim shiftValue As Integer = CalculateShiftValue(toEncrypt)

        ' 3. Titkosítás karakterkészlet cserével és eltolással
        For Each c As Char In toEncrypt
            ' Every character must be a letter or digit from CharacterSetFrom. Hash characters and
            ' "t" always are, so only the cFelhokod or id part can reach the error below.
            Dim index As Integer = CharacterSetFrom.IndexOf(c)
            If index >= 0 AndAlso index < CharacterSetTo.Length Then
                ' Wraps around the 62-character table: index 60 with shift 5 becomes 65 Mod 62 =
                ' 3.
                Dim encryptedIndex As Integer = (index + shiftValue) Mod CharacterSetTo.Length
                sb.Append(CharacterSetTo(encryptedIndex))
            Else
                Err.Raise(1, , "Link összeállítás hiányzó karakterkód miatt sikertelen. Karakter: " & c)
            End If
        Next
        sb.Append(shiftValue.ToString)
        Return sb.ToString()
    End Function

    Private Function CalculateShiftValue(ByVal input As String) As Integer
        Dim ascSum As Integer = 0
        For Each c As Char In input
            ascSum += Asc(c)
        Next
        ' The result is a single digit from 0 to 9, so EncryptData appends exactly one trailing
        ' character.
        Return ascSum Mod 10
    End Function

    Private Function GenerateHash(ByVal input As String) As String
        Using sha256 As SHA256 = SHA256.Create()
            Dim inputBytes As Byte() = Encoding.UTF8.GetBytes(input)
            Dim hashBytes As Byte() = sha256.ComputeHash(inputBytes)
            Dim stringBuilder As New StringBuilder()

            For Each b As Byte In hashBytes
                ' Case alternates by byte parity: 0xAC (even) gives "AC" and 0xAB (odd) gives
                ' "ab". The string is always 64 characters.
                If b Mod 2 = 0 Then
                    stringBuilder.Append(b.ToString("X2"))
                Else
                    stringBuilder.Append(b.ToString("x2"))
                End If
            Next

            Return stringBuilder.ToString()
        End Using
    End Function

End Module
