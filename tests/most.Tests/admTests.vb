Imports System.IO
Imports most

''' <summary>
''' Beállítások, adatbázis mentése és visszatöltése, licensz, súgó (J-ADM-*): a program menüin és
''' ablakain át.
''' </summary>
<Collection("Most")>
Public Class admTests

    Private ReadOnly p As MostProgram

    Public Sub New(program As MostProgram)
        p = program
    End Sub

    Private Shared Function TempFajl(cKiterjesztes As String) As String
        Return Path.Combine(Path.GetTempPath(), "adm_" & Guid.NewGuid().ToString("N") & cKiterjesztes)
    End Function

    <Fact>
    Public Sub J_ADM_14_15_Mentes_es_visszatoltes_a_mentes_adatait_adja_vissza()
        Dim cFajl As String = TempFajl(".mostbak")
        Dim nId As Integer = CInt(p.SqlErtek("SELECT MIN([id]) FROM pt_t_cegadatok"))
        Dim cNev As String = CStr(p.SqlErtek("SELECT [Név] FROM pt_t_cegadatok WHERE [id]=?", nId))
        ' Sortörés, pontosvessző a sor végén és idézőjel a szövegben: a mentés sorai így is visszatölthetők.
        Dim cCim As String = "Hosszú utca 1.;" & vbLf & "II. emelet 'B'"
        p.Sql("UPDATE pt_t_cegadatok SET [Székhely cím]=? WHERE [id]=? RETURNING [id]", cCim, nId)
        Dim nTablak As Long = CLng(p.SqlErtek("SELECT COUNT(*) FROM pg_tables WHERE schemaname='public'"))

        p.Menu("AdatbázisMentéseToolStripMenuItem")
        p.FajlValasztas(cFajl)
        Assert.Contains(cFajl, p.Valasz("Az adatbázis mentése elkészült", DialogResult.OK))
        Assert.True(New FileInfo(cFajl).Length > 0)

        p.Sql("UPDATE pt_t_cegadatok SET [Név]='Változott Kft.',[Székhely cím]='' WHERE [id]=? RETURNING [id]", nId)
        p.Menu("AdatbázisVisszatöltéseToolStripMenuItem")
        p.FajlValasztas(cFajl)
        p.Valasz("Biztosan visszatölti?", DialogResult.Yes)
        p.Valasz("a program most újraindul", DialogResult.OK)
        p.Ujraindulas()

        Assert.Equal(cNev, CStr(p.SqlErtek("SELECT [Név] FROM pt_t_cegadatok WHERE [id]=?", nId)))
        Assert.Equal(cCim, CStr(p.SqlErtek("SELECT [Székhely cím] FROM pt_t_cegadatok WHERE [id]=?", nId)))
        Assert.Equal(nTablak, CLng(p.SqlErtek("SELECT COUNT(*) FROM pg_tables WHERE schemaname='public'")))
        Assert.Equal(cNev, p.UI(Function() p.Foablak.tsl_CegNeve.Text))
        File.Delete(cFajl)
        p.NincsHiba()
    End Sub

End Class
