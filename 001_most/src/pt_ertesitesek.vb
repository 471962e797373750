''' <summary>
''' A főablak Értesítések gombjának listája: minden értesítés a darabszámával, ha van mit jelezni és
''' a felhasználó be nem kapcsolta ki (frm_Main_ErtesitesekBeallitasa, "chk_" + menüpont neve).
''' </summary>
Module pt_ertesitesek

    ''' <param name="lCsendben">True: csak frissít; False: ha van értesítés, le is nyitja a listát.</param>
    Public Sub Feltoltes(Optional lCsendben As Boolean = False)
        On Error GoTo hiba
        If IsNothing(frm_Main_ref) Then Exit Sub
        Dim nOsszes As Integer = 0
        With frm_Main_ref
            nOsszes += Ertesites(.BefizetetlenKimenőSzámlákToolStripMenuItem,
                "SELECT COUNT(DISTINCT [pt_m_bizonylat_fej_id]) FROM pt_v_m_bizonylat_tetel WHERE [pt_x_bizonylattipus_id]=" & Biztip.Szamla &
                " AND [tmp]=FALSE AND [Érvénytelen]=FALSE AND ABS([Hátralék])>=1 AND [Fizetési határidő]<CURRENT_DATE")
            nOsszes += Ertesites(.KifizetetlenBejövőSzámlákToolStripMenuItem,
                "SELECT COUNT(DISTINCT [pt_bejovoszamla_fej_id]) FROM pt_v_bejovoszamla_tetel WHERE [Hátralék]<>0 AND [Törölt]=FALSE AND [Fizetési határidő]<CURRENT_DATE")
            nOsszes += Ertesites(.HibásNAVSzámlaAdatszolgáltatásToolStripMenuItem,
                "SELECT COUNT(*) FROM pt_m_bizonylat_fej WHERE [pt_x_bizonylattipus_id]=" & Biztip.Szamla & " AND [tmp]=FALSE AND [NAV Online Számla invoiceStatus]='ABORTED'")
            nOsszes += Ertesites(.LejártHatáridejűTermékAPolconToolStripMenuItem,
                "SELECT COUNT(DISTINCT [pt_t_tetel_id]) FROM pt_v_raktar_keszlet WHERE [Mennyiség]>0 AND [MIN Lejárati dátum]<CURRENT_DATE")
            ' Ezekhez nincs számolható adat: a beállítás szerint látszanak.
            Ertesites(.NemBevételezettBejövőSzámlákToolStripMenuItem, "")
            Ertesites(.ElektronikusSzámlaEgyenlegToolStripMenuItem, "")

            .cmd_Ertesitesek.Text = "Értesítések" & IIf(nOsszes > 0, " (" & nOsszes & ")", "")
            If nOsszes > 0 And Not lCsendben Then .cmd_Ertesitesek.ShowDropDown()
        End With
        Exit Sub
hiba:
        HibaUz("Értesítések frissítése nem sikerült.", Err.GetException, False, False, False, "")
    End Sub

    ''' <summary>
    ''' Egy értesítés frissítése; a darabszám a menüpont eredeti szövege mögé kerül.
    ''' </summary>
    Private Function Ertesites(mnu As ToolStripMenuItem, cSqlDarab As String) As Integer
        If IsNothing(mnu.Tag) Then mnu.Tag = mnu.Text
        Dim lKell As Boolean = mnu.Enabled AndAlso Sval(RegRead_AB("chk_" & mnu.Name, 1, False, 0)) <> 0
        Dim nDb As Integer = 0
        If lKell And cSqlDarab <> "" Then
            Dim dt As DataTable = SQL.Sql2DataTable(cSqlDarab, True, Nothing)
            If dt.Rows.Count > 0 Then nDb = CInt(Sval(dt.Rows(0)(0)))
            lKell = nDb > 0
        End If
        mnu.Text = mnu.Tag & IIf(nDb > 0, " (" & nDb & ")", "")
        mnu.Visible = lKell
        Return nDb
    End Function

End Module
