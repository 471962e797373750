Partial Public Class frm_B_BejoSzamlaRogzitese
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mind a négy ÁFA sor (és az összesítők) újraszámolása, pl. pénznem vagy árfolyam váltás után.
    ''' </summary>
    Private Sub OsszesAfaUjraszamolasa()
        Afaszamolas(cmb_AFAkulcs1, nud_Brutto1, txt_BruttoKonyvvezetesiPenznem1, txt_AFAErtekeKonyvvezetesiPenznem1)
        Afaszamolas(cmb_AFAkulcs2, nud_Brutto2, txt_BruttoKonyvvezetesiPenznem2, txt_AFAErtekeKonyvvezetesiPenznem2)
        Afaszamolas(cmb_AFAkulcs3, nud_Brutto3, txt_BruttoKonyvvezetesiPenznem3, txt_AFAErtekeKonyvvezetesiPenznem3)
        Afaszamolas(cmb_AFAkulcs4, nud_Brutto4, txt_BruttoKonyvvezetesiPenznem4, txt_AFAErtekeKonyvvezetesiPenznem4)
    End Sub

    ''' <summary>
    ''' A NAV online számla adataiból (NavSzamlaXml2nav_osz_szamlaadatok) tölti a fejléc mezőit: sorszám,
    ''' kelt, teljesítés, fizetési határidő (ha van a számlán), pénznem és a NAV fizetési mód kódja
    ''' (CASH, TRANSFER, CARD, VOUCHER) szerinti fizetési mód.
    ''' </summary>
    Private Sub NavSzamlaAdatokAlapjanVezerlokBeallitasa(s As pt_nav.nav_osz_szamlaadatok)
        txt_BejovoSzamlaSorszama.Text = s.cSorszam
        If s.dKelt > Date.MinValue Then dtp_Kelt.Value = s.dKelt
        If s.dTeljesites > Date.MinValue Then dtp_TeljesitesDatuma.Value = s.dTeljesites
        If s.dFizetesiHatarido > Date.MinValue Then dtp_FizetesiHatarido.Value = s.dFizetesiHatarido
        If pt.Strim(s.cPenznem, "", False) <> "" Then pt.CmbSelect(cmb_Penznem, s.cPenznem, True)
        Select Case UCase(pt.Strim(s.cFizetesiMod, "", False))
            Case "CASH" : pt.CmbSelect(cmb_FizetesiMod, "Készpénz", False, True)
            Case "TRANSFER" : pt.CmbSelect(cmb_FizetesiMod, "Átutalás", False, True)
            Case "CARD" : pt.CmbSelect(cmb_FizetesiMod, "Bankkártya", False, True)
            Case "VOUCHER" : pt.CmbSelect(cmb_FizetesiMod, "Utalvány", False, True)
        End Select
    End Sub

End Class
