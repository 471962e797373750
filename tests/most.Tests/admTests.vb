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

    <Fact>
    Public Sub J_ADM_13_Sajat_jelszo_csere_ellenorzi_a_regit_es_a_megerositest()
        Dim nId As Integer = CInt(p.SqlErtek("SELECT [id] FROM pt_t_felhasznalo WHERE [Bejelentkező név]=?", MostProgram.Felhasznalo))
        For Each a In {({"rossz", "uj-jelszo", "uj-jelszo", "Hibás jelszó!"}), ({MostProgram.Jelszo, "uj-jelszo", "masik", "A jelszó megerősítése hibás."}),
                       ({MostProgram.Jelszo, "uj-jelszo", "uj-jelszo", Nothing}), ({"uj-jelszo", MostProgram.Jelszo, MostProgram.Jelszo, Nothing})}
            p.Menu("SajátJelszóMegváltoztatásaToolStripMenuItem")
            Dim f = p.Ablak(Of frm_f_SajatJelszoMegvaltoztatasa)()
            p.UI(Sub()
                     f.txt_JelenlegiJelszo.Text = a(0)
                     f.txt_UjJelszo1.Text = a(1)
                     f.txt_UjJelszo2.Text = a(2)
                 End Sub)
            p.Indit(Sub() f.cmd_Rendben.PerformClick())
            If a(3) IsNot Nothing Then
                ' A hibás adatot a mező mellett jelzi, az ablak nyitva marad, a jelszó nem változik.
                p.Varj(Function() p.UI(Function() f.ErrorProvider1.GetError(f.txt_JelenlegiJelszo) & f.ErrorProvider1.GetError(f.txt_UjJelszo1)) <> "")
                Assert.Equal(a(3), p.UI(Function() f.ErrorProvider1.GetError(f.txt_JelenlegiJelszo) & f.ErrorProvider1.GetError(f.txt_UjJelszo1)))
                Assert.Equal(p.UI(Function() pt.EncryptData(MostProgram.Jelszo)), CStr(p.SqlErtek("SELECT [Jelszó] FROM pt_t_felhasznalo WHERE [id]=?", nId)))
                p.UI(Sub() f.Close())
            Else
                p.Valasz("A jelszó megváltozott.", DialogResult.OK)
                Assert.Equal(p.UI(Function() pt.EncryptData(a(1))), CStr(p.SqlErtek("SELECT [Jelszó] FROM pt_t_felhasznalo WHERE [id]=?", nId)))
                Assert.Equal(p.UI(Function() pt.Str2MD5(a(1))), CStr(p.SqlErtek("SELECT [Jelszó MD5] FROM pt_t_felhasznalo WHERE [id]=?", nId)))
            End If
        Next
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_12_Cegadatok_mentese_uj_sorba_logoval_nem_valaszra_nem_ment()
        Dim cLogo As String = TempFajl(".png")
        Using b As New Drawing.Bitmap(8, 8)
            b.Save(cLogo, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim nElozo As Integer = CInt(p.SqlErtek("SELECT MAX([id]) FROM pt_t_cegadatok"))
        For Each lIgen In {False, True}
            p.Menu("FelhasználóAdataiToolStripMenuItem")
            Dim f = p.Ablak(Of frm_F_Cegadatok)()
            p.Varj(Function() p.UI(Function() f.txt_Adoszam.Text <> ""))
            p.UI(Sub()
                     f.txt_Email.Text = "iroda@pelda.example"
                     f.txt_Telefon.Text = "+36 1 234 5678"
                 End Sub)
            p.Indit(Sub() MostProgram.Kattint(f.lnk_LogoKivalasztasa))
            p.FajlValasztas(cLogo)
            p.Indit(Sub() f.cmd_Rendben.PerformClick())
            p.Valasz("Cégadatok rögzítése?", If(lIgen, DialogResult.Yes, DialogResult.No))
            If Not lIgen Then
                Assert.Equal(nElozo, CInt(p.SqlErtek("SELECT MAX([id]) FROM pt_t_cegadatok")))
                p.UI(Sub() f.cmd_Megsem.PerformClick())
            End If
        Next
        Dim r = p.Sql("SELECT * FROM pt_t_cegadatok ORDER BY [id] DESC LIMIT 1").Rows(0)
        Assert.True(CInt(r("id")) > nElozo)
        Assert.Equal("iroda@pelda.example", r("Email"))
        Assert.Equal("+36 1 234 5678", r("Telefon"))
        ' A logó a [Fájl mérete (bájt)] hosszon kerül vissza (GetFile2Database).
        Dim aLogo As Byte() = File.ReadAllBytes(cLogo)
        Assert.Equal(aLogo.Length, CInt(r("Fájl mérete (bájt)")))
        Assert.Equal(aLogo, CType(r("Fájl tartalma"), Byte()).Take(aLogo.Length).ToArray())
        Assert.Equal("iroda@pelda.example", p.UI(Function() pt.drPt_t_cegadatok("Email")))
        File.Delete(cLogo)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_16_Adatbazis_szerviz_a_szerkezet_frissitese_visszaallitja_a_nezetet()
        p.Sql("DROP VIEW pt_v_t_afakulcs CASCADE; SELECT 1")
        p.Menu("AdatbázisSzervizToolStripMenuItem")
        Dim f = p.Ablak(Of frm_t_AdatbazisSzerviz)()
        Assert.Contains(MostProgram.Adatbazis, p.UI(Function() f.lbl_Meret.Text))
        p.Indit(Sub() f.cmd_SzerkezetFrissitese.PerformClick())
        p.Varj(Function() p.UI(Function() f.txt_Naplo.Text.Contains(": ")), 120)
        Assert.Contains("kész.", p.UI(Function() f.txt_Naplo.Text))
        Assert.Equal(1L, CLng(p.SqlErtek("SELECT COUNT(*) FROM information_schema.views WHERE table_name='pt_v_t_afakulcs'")))
        p.Indit(Sub() f.cmd_Bezar.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_24_Nevjegy_a_bemutato_uzemmodot_es_az_adatbazist_mutatja()
        p.Menu("NévjegyToolStripMenuItem")
        Dim f = p.Ablak(Of frm_Nevjegy)()
        p.Varj(Function() p.UI(Function() f.lbl_Meret.Text.Contains("MB")))
        Assert.True(p.UI(Function() f.txt_Demo.Visible AndAlso f.txt_Demo.Text.Contains("bemutató üzemmódban")))
        Assert.Contains("PostgreSQL 15", p.UI(Function() f.txt_AdatbazisMotorVerzioSzama.Text))
        Assert.Contains(CStr(p.SqlErtek("SELECT [Név] FROM pt_t_cegadatok ORDER BY [id] DESC LIMIT 1")), p.UI(Function() f.txt_Tulaj.Text))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

End Class
