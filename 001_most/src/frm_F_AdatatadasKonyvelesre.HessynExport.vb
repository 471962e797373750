' Exports the invoices of the selected invoice block and date range into two XML files for a
' double-entry bookkeeping import. Invoices whose payment method has "Befizetés pénztárba" set go
' to the "_kp_" file; all others go to the main file. Both files get the same header and
' exchange-rate list first. Partners, then each invoice's header, line items and VAT items, are
' routed to one of the two writers by that flag. The combo handler restores the export folder
' remembered for the chosen software, which the export then uses as txt_Dir. Every exit path
' closes both writers before returning or raising.
Imports System.IO

Partial Public Class frm_F_AdatatadasKonyvelesre
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the block list with active, unmodified blocks of bizonylattipus 3, plus an "Összes"
    ''' entry. It then shows or hides the option links that fit the chosen software.
    ''' </summary>
    Private Sub cmb_KonyveloSzoftver_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_KonyveloSzoftver.SelectedIndexChanged
        pt.SQL.Sql2ComboBox("SELECT [Tömb elnevezése],[id] FROM pt_t_bizonylat_tombok WHERE [Aktív]=TRUE AND pt_x_bizonylattipus_id=3 AND [Módosítva]=FALSE ", cmb_SzamlaTomb, Nothing, False, "", "Összes")
        If cmb_KonyveloSzoftver.Text = "Ten-Soft Kettős könyvviteli rendszer" Then lnk_Tensoft_VKOD.Visible = True Else lnk_Tensoft_VKOD.Visible = False

        ' The index is written only once lLoaded is True, so selection changes made while the form
        ' is still loading do not overwrite the saved choice.
        If lLoaded = True Then pt.RegWrite_AB(cmb_KonyveloSzoftver.Name, cmb_KonyveloSzoftver.SelectedIndex, False, 0)
        ' The key joins the form name, the textbox name and the software index, so each software
        ' keeps its own export folder. For example, index 7 reads "<form>_txt_Dir_7", and a
        ' missing key gives an empty folder.
        txt_Dir.Text = pt.RegRead(Me.Name & "_" & txt_Dir.Name & "_" & cmb_KonyveloSzoftver.SelectedIndex, "")
        ' The link is hidden first, so every index except 7 leaves it hidden.
        lnk_AlapertelmezettTetelFokonyviSzam.Visible = False
        Select Case cmb_KonyveloSzoftver.SelectedIndex
            Case 7
                lnk_AlapertelmezettTetelFokonyviSzam.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Builds both files in parallel. It returns early when the company tax number fails
    ''' validation. It raises an error when a partner id is zero or a VAT rate has no type mapping.
    ''' </summary>
    Public Sub Export_Hessyn_Kettos()
        Dim i, l As Integer
        Dim afakulcs As Integer = 0
        Dim AfaTipus As Integer
        Dim lSor As String

        ' The path is the folder, a fixed prefix, the block name (passed through pt.Eke, spaces
        ' removed, lowercased, made filename-safe) and the from/to dates as yyyy.MM.dd joined by
        ' "_".
        Dim HessynXmlFilenev As String = txt_Dir.Text & "\zaldavik_hessyn_vevo_szamlak_" & pt.ErvenyesFileNevben(LCase(Replace(pt.Eke(cmb_SzamlaTomb.Text, True), " ", "")), False) & "_" & pt.ErvenyesFileNevben(Format(Usr_DatumTolIg1.dtp_UsrTol.Value, "yyyy.MM.dd") & "_" & Format(Usr_DatumTolIg1.dtp_UsrIg.Value, "yyyy.MM.dd"), False) & ".xml"
        ' Same name with "_kp_" inserted, for the cash-desk invoices.
        Dim HessynXmlFilenev_Proforma As String = txt_Dir.Text & "\zaldavik_hessyn_vevo_szamlak_kp_" & pt.ErvenyesFileNevben(LCase(Replace(pt.Eke(cmb_SzamlaTomb.Text, True), " ", "")), False) & "_" & pt.ErvenyesFileNevben(Format(Usr_DatumTolIg1.dtp_UsrTol.Value, "yyyy.MM.dd") & "_" & Format(Usr_DatumTolIg1.dtp_UsrIg.Value, "yyyy.MM.dd"), False) & ".xml"

        ' Deleting first guarantees a fresh file even though FileMode.Create would also truncate.
        If File.Exists(HessynXmlFilenev) Then File.Delete(HessynXmlFilenev)
        If File.Exists(HessynXmlFilenev_Proforma) Then File.Delete(HessynXmlFilenev_Proforma)

        Dim HessynXmlFilenev_fs As New FileStream(HessynXmlFilenev, FileMode.Create, FileAccess.Write)
        Dim HessynXmlFilenev_sw As New StreamWriter(HessynXmlFilenev_fs)

        Dim HessynXmlFilenev_Proforma_fs As New FileStream(HessynXmlFilenev_Proforma, FileMode.Create, FileAccess.Write)
        Dim HessynXmlFilenev_Proforma_sw As New StreamWriter(HessynXmlFilenev_Proforma_fs)

        ' Replace turns the single quotes into double quotes, giving a declaration with
        ' double-quoted attributes. Element lines below are also built with single quotes and
        ' passed through pt.Apo2Ide before writing.
        HessynXmlFilenev_sw.WriteLine(Replace("<?xml version='1.0' encoding='utf-8'?>", "'", """"))
        HessynXmlFilenev_sw.Write("<!--  Created by ZaldaVik MOST " & pt.Verzio3() & " -->" & vbCrLf)
        HessynXmlFilenev_sw.Write("<!--  Hessyn Kettős adatfeladás -->" & vbCrLf)
        HessynXmlFilenev_sw.WriteLine("<Root>")

        HessynXmlFilenev_Proforma_sw.WriteLine(Replace("<?xml version='1.0' encoding='utf-8'?>", "'", """"))
        HessynXmlFilenev_Proforma_sw.Write("<!--  Created by ZaldaVik MOST " & pt.Verzio3() & " -->" & vbCrLf)
        HessynXmlFilenev_Proforma_sw.Write("<!--  Hessyn Kettős adatfeladás -->" & vbCrLf)
        HessynXmlFilenev_Proforma_sw.WriteLine("<Root>")

        HessynXmlFilenev_sw.WriteLine("<FeladasInfo>")
        ' Date and time come from two Now() calls and are joined with "T" into the
        ' yyyy-MM-ddTHH:mm:ss form.
        HessynXmlFilenev_sw.WriteLine("<FeladasIdopont>" & Format(Now(), "yyyy-MM-dd") & "T" & Format(Now(), "HH:mm:ss") & "</FeladasIdopont>")
        HessynXmlFilenev_sw.WriteLine("<ForrasProgramName>ZaldaVik MOST " & pt.Verzio3() & "</ForrasProgramName>")
        HessynXmlFilenev_sw.WriteLine("<CelProgramAzonosito>HessynKettos</CelProgramAzonosito>")
        HessynXmlFilenev_sw.WriteLine("<Cegnev>" & pt.drPt_t_cegadatok("Név") & "</Cegnev>")

        HessynXmlFilenev_Proforma_sw.WriteLine("<FeladasInfo>")
        HessynXmlFilenev_Proforma_sw.WriteLine("<FeladasIdopont>" & Format(Now(), "yyyy-MM-dd") & "T" & Format(Now(), "HH:mm:ss") & "</FeladasIdopont>")
        HessynXmlFilenev_Proforma_sw.WriteLine("<ForrasProgramName>ZaldaVik MOST " & pt.Verzio3() & "</ForrasProgramName>")
        HessynXmlFilenev_Proforma_sw.WriteLine("<CelProgramAzonosito>HessynKettos</CelProgramAzonosito>")
        HessynXmlFilenev_Proforma_sw.WriteLine("<Cegnev>" & pt.drPt_t_cegadatok("Név") & "</Cegnev>")

        Dim Adoszam As String = pt.drPt_t_cegadatok("Adószám")
        Dim rDT_Fejlecek, rDT_Afa, rDT_Ugyfelek, rDT_Arfolyamok As DataTable
        Dim Rendben As String = ""
        Dim Where As String
        ' If validation fails, both writers are closed and the method exits. The two files are
        ' then left holding only the partial header written so far.
        If pt.AdoszamEllenorzese(Adoszam, Rendben, True) Then
            HessynXmlFilenev_sw.WriteLine("<Adoszam>" & pt.XmlStr(pt.drPt_t_cegadatok("Adószám"), False) & "</Adoszam>")
            HessynXmlFilenev_Proforma_sw.WriteLine("<Adoszam>" & pt.XmlStr(pt.drPt_t_cegadatok("Adószám"), False) & "</Adoszam>")
        Else
            HessynXmlFilenev_sw.Close()
            HessynXmlFilenev_Proforma_sw.Close()
            pt_MsgBox.MsgBox("Hibás az Adószám a Fájl / Cégadatok menüpont alatt: " & pt.drPt_t_cegadatok("Adószám"), MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If

        HessynXmlFilenev_sw.WriteLine("</FeladasInfo>")
        HessynXmlFilenev_Proforma_sw.WriteLine("</FeladasInfo>")

        HessynXmlFilenev_sw.WriteLine("<Adatok>")
        HessynXmlFilenev_Proforma_sw.WriteLine("<Adatok>")

        ' The shared filter combines a date range on the column named in cmb_Datum with a
        ' condition for the selected block. Both the rate and partner queries use it.
        Where = Usr_DatumTolIg1.SqlBetween(cmb_Datum.Text, "") & " AND " & pt.ID2EID_WhereOr(CInt(cmb_SzamlaTomb.SelectedValue), "pt_t_bizonylat_tombok", "") & " "

        '----------------------------------------------------------
        '   ÁRFOLYAMOK
        '----------------------------------------------------------
        rDT_Arfolyamok = pt.SQL.Sql2DataTable("SELECT DISTINCT [Kelt],[Pénznem],[Árfolyam] FROM pt_m_bizonylat_fej WHERE " & Where & " AND [Árfolyam]<>1 AND [Árfolyam]<>0 ORDER BY [Kelt],[Pénznem]", False, Nothing)
        ' Only rates other than 0 and 1 are listed, one row per distinct date, currency and rate.
        ' When no invoice has such a rate, the Arfolyamok element is left out of both files.
        If rDT_Arfolyamok.Rows.Count > 0 Then
            HessynXmlFilenev_sw.WriteLine("<Arfolyamok>")
            HessynXmlFilenev_Proforma_sw.WriteLine("<Arfolyamok>")
            For i = 0 To rDT_Arfolyamok.Rows.Count - 1
                ' Invariant culture keeps a dot as the decimal separator whatever the machine
                ' locale, e.g. 385.5 rather than 385,5. The currency code fills both DevizaNev and
                ' DevizaJel.
                lSor = ("<Arfolyam Datum='" & Format(rDT_Arfolyamok.Rows(i)("Kelt"), "yyyy-MM-dd") & "' ErtekelesiArfolyam='1' MnbArfolyam='" & Convert.ToString(rDT_Arfolyamok.Rows(i)("Árfolyam"), System.Globalization.CultureInfo.InvariantCulture) & "' AtvaltasiMennyiseg='1' DevizaNev='" & rDT_Arfolyamok.Rows(i)("Pénznem") & "' DevizaJel='" & rDT_Arfolyamok.Rows(i)("Pénznem") & "'/>")
                lSor = pt.Apo2Ide(lSor)
                HessynXmlFilenev_sw.WriteLine(lSor)
                HessynXmlFilenev_Proforma_sw.WriteLine(lSor)
            Next
            HessynXmlFilenev_sw.WriteLine("</Arfolyamok>")
            HessynXmlFilenev_Proforma_sw.WriteLine("</Arfolyamok>")
        End If
        rDT_Arfolyamok.Dispose()

        '----------------------------------------------------------
        '   PARTNEREK
        '----------------------------------------------------------
        HessynXmlFilenev_sw.WriteLine("<Partnerek>")
        HessynXmlFilenev_Proforma_sw.WriteLine("<Partnerek>")
        ' DISTINCT runs over partner id, name, tax numbers and payment method. A partner therefore
        ' appears once for each distinct combination found in the period.
        rDT_Ugyfelek = pt.SQL.Sql2DataTable("SELECT DISTINCT [pt_t_ugyfel_id],[Ügyfél neve],[Ügyfél adószám],[Ügyfél adószám közösségi],[pt_t_fizetesimod_id],pt_t_fizetesimod.[Befizetés pénztárba] FROM pt_m_bizonylat_fej LEFT JOIN pt_t_fizetesimod ON pt_t_fizetesimod.id=pt_m_bizonylat_fej.pt_t_fizetesimod_id WHERE " & Where & " ORDER BY [pt_t_ugyfel_id]", False, Nothing)
        For i = 0 To rDT_Ugyfelek.Rows.Count - 1
            ' A zero partner id stops the whole export, since invoices link to partners only
            ' through this id. Both writers are closed before the error is raised.
            If pt.Sval(rDT_Ugyfelek.Rows(i)("pt_t_ugyfel_id")) = 0 Then HessynXmlFilenev_sw.Close() : HessynXmlFilenev_Proforma_sw.Close() : Err.Raise(1, , "A kijelölt időszak olyan számlatételt tartalmaz amihez a pt_t_ugyfel_id értéke nulla. Az adatátadás nem lehetséges ebből az időszakból.")

            lSor = "<Partner " & vbCrLf
            lSor &= "PartnerEgyediXmlAzonosito='" & pt.Sval(rDT_Ugyfelek.Rows(i)("pt_t_ugyfel_id")) & "'" & vbCrLf
            ' The name is cut to 30 characters before XML escaping.
            lSor &= "PartnerNev='" & pt.XmlStr(pt.SLeft(rDT_Ugyfelek.Rows(i)("Ügyfél neve"), 30), False) & "'" & vbCrLf

            Rendben = ""
            ' The domestic tax number is written only when it is non-empty and passes validation,
            ' so an invalid number is simply omitted. The community number below is written
            ' whenever it is non-empty.
            If pt.Strim(rDT_Ugyfelek.Rows(i)("Ügyfél adószám"), "", False) <> "" And pt.AdoszamEllenorzese(pt.Strim(rDT_Ugyfelek.Rows(i)("Ügyfél adószám"), "", False), Rendben, True) Then
                lSor &= "Adoszam='" & pt.XmlStr(rDT_Ugyfelek.Rows(i)("Ügyfél adószám"), False) & "'" & vbCrLf
            End If

            If pt.Strim(rDT_Ugyfelek.Rows(i)("Ügyfél adószám közösségi"), "", False) <> "" Then
                lSor &= "KozossegiAdoszam='" & pt.XmlStr(rDT_Ugyfelek.Rows(i)("Ügyfél adószám közösségi"), False) & "'" & vbCrLf
            End If
            lSor &= "/>"
            lSor = pt.Apo2Ide(lSor)
            ' The cash-desk flag of the payment method decides which file receives the partner,
            ' matching the routing of that partner's invoices.
            If rDT_Ugyfelek.Rows(i)("Befizetés pénztárba") Then
                HessynXmlFilenev_Proforma_sw.WriteLine(lSor)
            Else
                HessynXmlFilenev_sw.WriteLine(lSor)
            End If
        Next
        HessynXmlFilenev_sw.WriteLine("</Partnerek>")
        HessynXmlFilenev_Proforma_sw.WriteLine("</Partnerek>")
        rDT_Ugyfelek.Dispose()

        '----------------------------------------------------------
        '   SZÁMLÁK
        '----------------------------------------------------------
        i = -1
        ' Each file opens its own journal: Vevo in the main file, Penztar in the "_kp_" file.
        HessynXmlFilenev_sw.WriteLine(pt.Apo2Ide("<Bizonylatok" & vbCrLf & "NaploTipus='Vevo'" & vbCrLf & ">" & vbCrLf))
        HessynXmlFilenev_Proforma_sw.WriteLine(pt.Apo2Ide("<Bizonylatok" & vbCrLf & "NaploTipus='Penztar'" & vbCrLf & ">" & vbCrLf))

        rDT_Fejlecek = Get_SzamlaFejlecek()
        For i = 0 To rDT_Fejlecek.Rows.Count - 1

            ' This value is passed to pt.XmlNum for every invoice amount below: 0 for HUF invoices
            ' and 2 for any other currency.
            If rDT_Fejlecek.Rows(i)("Pénznem") = "HUF" Then
                afakulcs = 0
            Else
                afakulcs = 2
            End If

            lSor = "<Bizonylat" & vbCrLf
            lSor &= "EredetiBizonylatszam='" & pt.XmlStr(rDT_Fejlecek.Rows(i)("Bizonylat sorszám"), False) & "'" & vbCrLf
            lSor &= "PartnerEgyediXmlAzonosito='" & pt.Sval(rDT_Fejlecek.Rows(i)("pt_t_ugyfel_id")) & "'" & vbCrLf
            lSor &= "BizonylatKelte='" & Format(rDT_Fejlecek.Rows(i)("Kelt"), "yyyy-MM-dd") & "'" & vbCrLf
            ' Cash-desk invoices leave out AfaDatum, Penzforgalmis, FizetesiHatarido,
            ' TeljesitesDatuma and FolyamatosTeljesites, and get PenzmozgasIrany instead.
            If Not (rDT_Fejlecek.Rows(i)("Befizetés pénztárba")) Then
                lSor &= "AfaDatum='" & Format(rDT_Fejlecek.Rows(i)("Teljesítés dátuma"), "yyyy-MM-dd") & "'" & vbCrLf
            End If
            lSor &= "AutomatikusAfaKontirozas='1'" & vbCrLf
            If Not (rDT_Fejlecek.Rows(i)("Befizetés pénztárba")) Then
                lSor &= "Penzforgalmis='0'" & vbCrLf
                lSor &= "FizetesiHatarido='" & Format(rDT_Fejlecek.Rows(i)("Fizetési határidő"), "yyyy-MM-dd") & "'" & vbCrLf
                lSor &= "TeljesitesDatuma='" & Format(rDT_Fejlecek.Rows(i)("Teljesítés dátuma"), "yyyy-MM-dd") & "'" & vbCrLf
            End If
            lSor += "Kisadozos='" & IIf(pt.drPt_t_cegadatok("Kisadózó"), "1", "0") & "'" & vbCrLf

            If Not rDT_Fejlecek.Rows(i)("Befizetés pénztárba") Then
                lSor &= "FolyamatosTeljesites='0'" & vbCrLf
            Else
                ' PenzmozgasIrany is 0 for an invalidated cash-desk invoice and 1 otherwise.
                If rDT_Fejlecek.Rows(i)("Érvénytelen") Then
                    lSor &= "PenzmozgasIrany='0'" & vbCrLf
                Else
                    lSor &= "PenzmozgasIrany='1'" & vbCrLf
                End If
            End If

            lSor += "Devizanem='" & rDT_Fejlecek.Rows(i)("Pénznem") & "'" & vbCrLf

            ' When the header points to an invalidated invoice, that invoice's number is looked up
            ' by id. The attribute is skipped if no row comes back.
            If (pt.Sval(rDT_Fejlecek.Rows(i)("Érvénytelenített számla pt_m_bizonylat_fej_id"))) <> 0 Then
                Dim recStornozott As DataTable
                recStornozott = pt.SQL.Sql2DataTable("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=" & CLng(rDT_Fejlecek.Rows(i)("Érvénytelenített számla pt_m_bizonylat_fej_id")) & " " & "LIMIT 1", False, Nothing)
                If recStornozott.Rows.Count = 1 Then
                    lSor &= "StornozottBizonylatszam='" & pt.XmlStr(recStornozott.Rows(0)("Bizonylat sorszám"), False) & "'" & vbCrLf
                End If
            End If

            ' The corrected-invoice number is written when it parses to a non-zero number or is
            ' non-numeric, non-empty text. For example, "15" and "A-12" are kept, while "0" and ""
            ' are skipped.
            If (pt.Sval(rDT_Fejlecek.Rows(i)("Helyesbített számla sorszáma"))) <> 0 OrElse (pt.Strim(rDT_Fejlecek.Rows(i)("Helyesbített számla sorszáma"), "", False) <> "" AndAlso Not IsNumeric(pt.Strim(rDT_Fejlecek.Rows(i)("Helyesbített számla sorszáma"), "", False))) Then
                lSor = lSor & "HelyesbitettBizonylatszam='" & pt.XmlStr(rDT_Fejlecek.Rows(i)("Helyesbített számla sorszáma"), False) & "'" & vbCrLf
            End If
            lSor &= ">"
            lSor = pt.Apo2Ide(lSor)
            ' The header, items and VAT items of one invoice all go to the writer chosen by the
            ' same flag, so each file's Bizonylat elements stay balanced.
            If rDT_Fejlecek.Rows(i)("Befizetés pénztárba") Then
                HessynXmlFilenev_Proforma_sw.WriteLine(lSor)
                HessynXmlFilenev_Proforma_sw.WriteLine("<BizonylatTetelek>" & vbCrLf)
            Else
                HessynXmlFilenev_sw.WriteLine(lSor)
                HessynXmlFilenev_sw.WriteLine("<BizonylatTetelek>" & vbCrLf)
            End If

            l = -1
            ' Items are fetched per invoice by its header id.
            Dim rDT_Tetelek_Min_1 As DataTable = Get_SzamlaTetelei(rDT_Fejlecek.Rows(i)("id"))
            For l = 0 To rDT_Tetelek_Min_1.Rows.Count - 1
                lSor = ""
                lSor &= "<BizonylatTetel" & vbCrLf

                ' A positive gross value debits 3811 for cash-desk invoices and 3111 otherwise. It
                ' credits 913 when SzallitasVagyCsomagolas returns True for the item name, and 912
                ' otherwise. A zero or negative gross value always gives debit 911 and credit
                ' 3111.
                If rDT_Tetelek_Min_1.Rows(l)("Tétel bruttó érték") > 0 Then
                    If rDT_Fejlecek.Rows(i)("Befizetés pénztárba") Then
                        lSor &= "Tartozik='3811'" & vbCrLf
                    Else
                        lSor &= "Tartozik='3111'" & vbCrLf
                    End If

                    If SzallitasVagyCsomagolas(rDT_Tetelek_Min_1.Rows(l)("Tétel megnevezés")) Then
                        lSor &= "Kovetel='913'" & vbCrLf
                    Else
                        lSor &= "Kovetel='912'" & vbCrLf
                    End If
                Else
                    If SzallitasVagyCsomagolas(rDT_Tetelek_Min_1.Rows(l)("Tétel megnevezés")) Then
                        lSor &= "Tartozik='911'" & vbCrLf
                    Else
                        lSor &= "Tartozik='911'" & vbCrLf
                    End If
                    lSor &= "Kovetel='3111'" & vbCrLf
                End If

                ' Amounts are written as absolute values, so the account pair carries the sign. A
                ' net value of -1000 is written as 1000 under 911/3111.
                lSor &= "DevOsszeg='" & pt.XmlNum(Math.Abs(rDT_Tetelek_Min_1.Rows(l)("Tétel nettó érték")), afakulcs) & "'" & vbCrLf
                ' At a rate of exactly 1, the HUF amount repeats the foreign amount. At any other
                ' rate it comes from the "KV" column.
                If rDT_Fejlecek.Rows(i)("Árfolyam") = 1 Then
                    lSor &= "HufOsszeg='" & pt.XmlNum(Math.Abs(rDT_Tetelek_Min_1.Rows(l)("Tétel nettó érték")), afakulcs) & "'" & vbCrLf
                Else
                    lSor &= "HufOsszeg='" & pt.XmlNum(Math.Abs(rDT_Tetelek_Min_1.Rows(l)("Tétel nettó érték KV")), afakulcs) & "'" & vbCrLf
                End If

                lSor &= "Arfolyam='" & pt.XmlNum(rDT_Fejlecek.Rows(i)("Árfolyam"), 2) & "'" & vbCrLf
                lSor &= "Szoveg='" & pt.XmlStr(rDT_Tetelek_Min_1.Rows(l)("Tétel megnevezés"), False) & "'" & vbCrLf
                lSor &= "/>" & vbCrLf
                lSor = pt.Apo2Ide(lSor)
                If rDT_Fejlecek.Rows(i)("Befizetés pénztárba") Then
                    HessynXmlFilenev_Proforma_sw.WriteLine(lSor)
                Else
                    HessynXmlFilenev_sw.WriteLine(lSor)
                End If
            Next

            If rDT_Fejlecek.Rows(i)("Befizetés pénztárba") Then
                HessynXmlFilenev_Proforma_sw.WriteLine("</BizonylatTetelek>" & vbCrLf)
                HessynXmlFilenev_Proforma_sw.WriteLine("<AfaTetelek>" & vbCrLf)
            Else
                HessynXmlFilenev_sw.WriteLine("</BizonylatTetelek>" & vbCrLf)
                HessynXmlFilenev_sw.WriteLine("<AfaTetelek>" & vbCrLf)
            End If
            ' VAT rows are fetched per invoice header, and each becomes one AfaTetel element.
            rDT_Afa = Get_SzamlaAfa(rDT_Fejlecek.Rows(i)("id"))
            For l = 0 To rDT_Afa.Rows.Count - 1
                AfaTipus = -1

                ' A 27% rate maps to type 501. A 0% rate maps to 599 when the partner's community
                ' tax number starts with "HU", and to 623 otherwise. Any other rate, such as 5,
                ' leaves -1 and stops the export.
                If rDT_Afa.Rows(l)("ÁFA kulcs") = 27 Then
                    AfaTipus = 501
                Else
                    If rDT_Afa.Rows(l)("ÁFA kulcs") = 0 Then
                        If pt.SLeft(rDT_Fejlecek.Rows(i)("Ügyfél adószám közösségi"), 2) <> "HU" Then
                            AfaTipus = 623
                        Else
                            AfaTipus = 599
                        End If
                    End If
                End If
                ' Both writers are closed before raising, as in the zero-partner case.
                If AfaTipus = -1 Then HessynXmlFilenev_sw.Close() : HessynXmlFilenev_Proforma_sw.Close() : Err.Raise(1, , "ÁFA típusának megállapítása Hessyn felé nem sikerült.")
                lSor = ""
                lSor &= "<AfaTetel" & vbCrLf
                lSor &= "AfaTipus='" & AfaTipus & "'" & vbCrLf
                lSor &= "AfaKulcs='" & pt.XmlNum(rDT_Afa.Rows(l)("ÁFA kulcs"), 0) & "'" & vbCrLf
                lSor &= "DevNetto='" & pt.XmlNum(rDT_Afa.Rows(l)("Tétel nettó érték"), afakulcs) & "'" & vbCrLf
                lSor &= "DevAfa='" & pt.XmlNum(rDT_Afa.Rows(l)("Tétel ÁFA érték"), afakulcs) & "'" & vbCrLf
                lSor &= "HufNetto='" & pt.XmlNum(rDT_Afa.Rows(l)("Tétel nettó érték KV"), afakulcs) & "'" & vbCrLf
                lSor &= "HufAfa='" & pt.XmlNum(rDT_Afa.Rows(l)("Tétel ÁFA érték KV"), afakulcs) & "'" & vbCrLf
                ' Each VAT item repeats the invoice number of its header.
                lSor &= "EredetiBizonylatszamAFA='" & pt.XmlStr(rDT_Fejlecek.Rows(i)("Bizonylat sorszám"), False) & "'" & vbCrLf
                lSor &= "/>" & vbCrLf
                lSor = pt.Apo2Ide(lSor)
                If rDT_Fejlecek.Rows(i)("Befizetés pénztárba") Then
                    HessynXmlFilenev_Proforma_sw.WriteLine(lSor)
                Else
                    HessynXmlFilenev_sw.WriteLine(lSor)
                End If

            Next
            ' Disposed per invoice, since a new table is fetched on every pass.
            rDT_Afa.Dispose()

            If rDT_Fejlecek.Rows(i)("Befizetés pénztárba") Then
                HessynXmlFilenev_Proforma_sw.WriteLine("</AfaTetelek>" & vbCrLf)
                HessynXmlFilenev_Proforma_sw.WriteLine("</Bizonylat>" & vbCrLf)
            Else
                HessynXmlFilenev_sw.WriteLine("</AfaTetelek>" & vbCrLf)
                HessynXmlFilenev_sw.WriteLine("</Bizonylat>" & vbCrLf)
            End If
        Next

        ' Closing tags go to both files even when a file received no partner or invoice, so both
        ' remain well-formed.
        HessynXmlFilenev_sw.WriteLine("</Bizonylatok>" & vbCrLf)
        HessynXmlFilenev_Proforma_sw.WriteLine("</Bizonylatok>" & vbCrLf)

        HessynXmlFilenev_sw.WriteLine("</Adatok>" & vbCrLf)
        HessynXmlFilenev_Proforma_sw.WriteLine("</Adatok>" & vbCrLf)

        HessynXmlFilenev_sw.WriteLine("</Root>" & vbCrLf)
        HessynXmlFilenev_Proforma_sw.WriteLine("</Root>" & vbCrLf)

        ' The headers are queried again only to size the progress bar, which is then stepped once
        ' per invoice from 0 to full.
        rDT_Fejlecek = Get_SzamlaFejlecek()
        ToolStripProgressBar1.Value = 0
        ToolStripProgressBar1.Maximum = rDT_Fejlecek.Rows.Count
        For l = 0 To rDT_Fejlecek.Rows.Count - 1
            ToolStripProgressBar1.Increment(1)
        Next

        ' The StreamWriters are closed before their FileStreams so buffered text is flushed to
        ' disk.
        HessynXmlFilenev_sw.Close()
        HessynXmlFilenev_Proforma_sw.Close()
        HessynXmlFilenev_fs.Close()
        HessynXmlFilenev_Proforma_fs.Close()

        pt.Dolgozom(Me, False)
        ' Only the main file's folder is opened; both files share it, because both paths start
        ' with txt_Dir.
        If pt_MsgBox.MsgBox("Az adatok átadása Hessyn Kettős felé megtörtént. Fájlok nevei:" & vbCrLf & HessynXmlFilenev & vbCrLf & HessynXmlFilenev_Proforma & vbCrLf & vbCrLf & "Fájlt tartalmazó mappa nyitása?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then pt.FajltTartalmazoMappaNyitasa(HessynXmlFilenev)

    End Sub

End Class
