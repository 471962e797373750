Imports System.IO

''' <summary>
''' Fájltípus ikonok a csatolt fájlok listáihoz.
''' </summary>
Module pt_fajlikon

    ''' <summary>
    ''' A fájl kiterjesztéséhez rendelt rendszerikon; ha az nem kérhető le, az általános ikon.
    ''' </summary>
    Public Function Ikon(cFajlNeve As Object) As Icon
        Dim cMinta As String = Path.Combine(Path.GetTempPath(), "pt_ikon" & Path.GetExtension(Strim(cFajlNeve)))
        Try
            If Not File.Exists(cMinta) Then File.WriteAllBytes(cMinta, New Byte() {})
            Dim i As Icon = Icon.ExtractAssociatedIcon(cMinta)
            If Not IsNothing(i) Then Return i
        Catch ex As Exception
        End Try
        Return SystemIcons.WinLogo
    End Function

End Module
