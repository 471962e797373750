' gswin32c: helyettesítő a Windowsos Ghostscript parancssori átalakítójához (gswin32c.exe), amelyet
' a pt.Ps2Pdf a program mappájából indít (PostScript → PDF). A paramétereit a Debian Ghostscriptjének
' (gs, ghostscript csomag) adja át, és annak kilépési kódjával tér vissza. Egy változtatással: a
' Windowsos gswin32c a \ jelet útvonal-elválasztónak veszi, és a program így rakja össze az útvonalakat
' (magának a Mono MONO_IOMAP-pal fordítja le őket, a másik programnak átadott paraméterekben nem),
' ezért a \ helyett / megy tovább.
Module gswin32c

    Function Main(aParameterek As String()) As Integer
        ' Mono a parancssort a shell módján bontja: minden paraméter idézőjelek közé kerül, a benne levő " elé \.
        Dim cParameterek = String.Join(" ", aParameterek.Select(Function(c) """" & c.Replace("\", "/").Replace("""", "\""") & """"))
        Using pr = Process.Start(New ProcessStartInfo("gs", cParameterek) With {.UseShellExecute = False})
            pr.WaitForExit()
            Return pr.ExitCode
        End Using
    End Function

End Module
