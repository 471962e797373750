' Builds line items for the document being entered on this form and handles a set of its menu,
' button and selection events. Data moves from the chosen customer, combo boxes and pickers
' through SQL queries into pt_m_bizonylat_tetel rows keyed by the current header id
' nPt_m_bizonylat_fej_id. Paths that write rows first validate and save the header with FejlecOk
' and FejlecLetrehozasaVagyModositasa, so the id exists before child rows refer to it. Bulk writes
' are grouped with SQL.BeginTransaction, Add2Transaction and EndTransaction, and
' TeteleketMutat(True) reloads the grid only when the commit succeeds. Dolgozom(Me) and
' Dolgozom(Me, False) wrap the longer operations.
Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form

    Private Sub NemVegszamlazottElolegSzamlakFelolvasasa()
        ' When cmb_ElolegVagyVegszamla holds the value 2 but no customer is chosen, the selection
        ' is reset to index 0 and the method returns, so the value 2 never stays selected without
        ' a customer.
        If Sval(cmb_ElolegVagyVegszamla.SelectedValue) = 2 Then
            If cmb_Ugyfel.NincsKivalasztva() Then
                cmb_ElolegVagyVegszamla.SelectedIndex = 0
                Exit Sub
            End If
        End If
        If Sval(cmb_ElolegVagyVegszamla.SelectedValue) = 2 And cmb_Ugyfel.SelectedValue > 0 Then
            ' An empty result takes the Else branch, which resets the combo to index 0 and shows a
            ' message instead of opening the picker.
            Dim dt As DataTable = NyitottElolegSzamlakLekerese(60)
            If dt.Rows.Count > 0 Then
                ' The picker returns the chosen ids as an Integer array, and when it returns
                ' Nothing no header, link or item row is written.
                Dim ChkSzla() As Integer = CheckedListboxalValaszt("", "Nyitott előleg számlák", "Válassza ki azokat a számlákat amelyhez végszámlát szeretne kiállítani.", dt)
                Dim s As String = ""
                If Not IsNothing(ChkSzla) Then
                    ' The header has to pass validation and be saved before any link row can use
                    ' nPt_m_bizonylat_fej_id, and the combo is then locked so the mode cannot
                    ' change once linked rows exist.
                    If FejlecOk() Then
                        cmb_ElolegVagyVegszamla.Enabled = False
                        FejlecLetrehozasaVagyModositasa()
                        ' Existing links for this header are removed first, so running the
                        ' selection again replaces the linked set instead of adding duplicate
                        ' links.
                        SQL.SqlScript2Execute("DELETE FROM pt_m_bizonylat_fej_vegszamla WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id)
                        For n As Integer = 0 To SUBound(ChkSzla)
                            SQL.Sql2Execute("INSERT INTO pt_m_bizonylat_fej_vegszamla " _
                                            & "SET [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id _
                                            & ",[pt_m_bizonylat_fej_id_elolegszamla]=" & ChkSzla(n))
                        Next
                        'Tételek feltöltése
                        Dim dtElolegek As DataTable
                        ' Totals are grouped by invoice number and VAT rate, so an advance invoice
                        ' with items at two different rates gives two rows, and each deduction
                        ' keeps its own rate.
                        dtElolegek = SQL.Sql2DataTable("SELECT [Bizonylat sorszám],SUM([Tétel nettó érték]) AS [Bizonylat nettó érték],SUM([Tétel bruttó érték]) AS [Bizonylat bruttó érték],SUM([Tétel ÁFA érték]) AS [Bizonylat ÁFA érték]," _
                                              & "[pt_t_afakulcs_id],[ÁFA kulcs],[ÁFA neve] " _
                                              & "FROM pt_v_m_bizonylat_tetel WHERE pt_m_bizonylat_fej_id IN " & SQL.Array2WhereInhez(ChkSzla) _
                                              & " GROUP BY [Bizonylat sorszám],[pt_t_afakulcs_id],[ÁFA kulcs],[ÁFA neve]")
                        ' Each group becomes one line with quantity 1 and every amount negated,
                        ' e.g. a group of 10000 net, 2700 VAT and 12700 gross is written as
                        ' -10000, -2700 and -12700, which lowers the document total by the advance
                        ' amount. Sorrend and pt_t_tetel_id are written as 0 for these lines.
                        For k As Integer = 0 To dtElolegek.Rows.Count - 1
                            SQL.Sql2Execute("INSERT INTO pt_m_bizonylat_tetel " _
                                            & "SET [Sorrend]=" & SqlSzam(0) _
                                            & ",[Tétel megnevezés elsődleges]=''" _
                                            & ",[Tétel megnevezés másodlagos]=''" _
                                            & ",[Mértékegység elsődleges]=''" _
                                            & ",[Mértékegység másodlagos]=''" _
                                            & ",[ÁFA neve elsődleges]=''" _
                                            & ",[ÁFA neve másodlagos]=''" _
                                            & ",[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id _
                                            & ",[pt_t_tetel_id]=" & 0 _
                                            & ",[Tétel megnevezés]='" & dtElolegek.Rows(k).Item("Bizonylat sorszám") & " " & SqlT(pt_dic.x("számú előlegszámla alapján levonás")) & "'," _
                                  & "[Mértékegység]='" & "-" & "'," _
                                  & "[pt_t_mennyisegiegyseg_id]=" & 0 & "," _
                                  & "[Mennyiség]=" & SqlSzam(1) & "," _
                                  & "[Tétel nettó egységár]=" & SqlSzam(dtElolegek.Rows(k).Item("Bizonylat nettó érték") * -1) & "," _
                                  & "[Tétel bruttó egységár]=" & SqlSzam(dtElolegek.Rows(k).Item("Bizonylat bruttó érték") * -1) & "," _
                                  & "[Tétel nettó érték]=" & SqlSzam(dtElolegek.Rows(k).Item("Bizonylat nettó érték") * -1) & "," _
                                  & "[Tétel ÁFA érték]=" & SqlSzam(dtElolegek.Rows(k).Item("Bizonylat ÁFA érték") * -1) & "," _
                                  & "[Tétel bruttó érték]=" & SqlSzam(dtElolegek.Rows(k).Item("Bizonylat bruttó érték") * -1) & "," _
                                  & "[Megjegyzés]=''," _
                                  & "[pt_t_afakulcs_id]=" & dtElolegek.Rows(k).Item("pt_t_afakulcs_id") & "," _
                                  & "[ÁFA kulcs]=" & SqlSzam(dtElolegek.Rows(k).Item("ÁFA kulcs")) & "," _
                                  & "[ÁFA neve]='" & SqlT(dtElolegek.Rows(k).Item("ÁFA neve")) & "'")
                        Next
                        ' Reloads the grid so the new deduction lines appear together with any
                        ' existing items.
                        TeteleketMutat(True)
                    End If
                End If
            Else
                cmb_ElolegVagyVegszamla.SelectedIndex = 0
                pt_MsgBox.MsgBox(pt_dic.x("Az ügyfél nem rendelkezik nem végszámlázott előleg számlával ebben a pénznemben."), MsgBoxStyle.Information, Me.Text)
            End If
        End If
    End Sub
    Private Sub cmb_FizetesiMod_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_FizetesiMod.SelectedValueChanged
        Dim a As Integer = 0
    End Sub
    Private Function BelfoldiUgyfel()
        ' Returns True only when the first row of dtPt_t_ugyfel has a non-empty tax number that
        ' MagyarAdoszam accepts, and an empty number returns False without calling MagyarAdoszam.
        If Strim(dtPt_t_ugyfel.Rows(0).Item("Adószám"), "", False) = "" Then
            Return False
        Else
            If MagyarAdoszam(Strim(dtPt_t_ugyfel.Rows(0).Item("Adószám"), "", False)) Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Private Sub BizonylatrólToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BizonylatrólToolStripMenuItem.Click
        Bizonylatrol()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The header is validated and saved before the item-entry menu opens next to the button,
        ' so items added from that menu already have a header id to attach to.
        If FejlecOk() Then
            FejlecLetrehozasaVagyModositasa()
            GombhozTartozoMenuMegjelenitese(sender, cnmu_TetelekFelvitele, True)
        End If
    End Sub

    Private Sub FoglalásbólToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FoglalásbólToolStripMenuItem.Click
        Foglalasbol()
    End Sub

    Private Sub VonalkóddalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VonalkóddalToolStripMenuItem.Click
        Vonalkoddal()
    End Sub

    Private Sub AdatgyűjtőrőlCipherLabToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AdatgyűjtőrőlCipherLabToolStripMenuItem1.Click
        AdatgyujtorolCipherlab()
    End Sub

    Private Sub SzövegesFájlbólToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SzövegesFájlbólToolStripMenuItem1.Click
        SzovegesFilebol()
    End Sub

    Private Sub ugrd_Tetelek_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles ugrd_Tetelek.CellFormatting
        ' Any error in this handler, such as reading Rows.Item with a negative RowIndex for a
        ' header cell, jumps to hiba and is cleared, so cell formatting never raises.
        On Error GoTo hiba
        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim row As DataGridViewRow = dgv.Rows.Item(e.RowIndex)
        If CegPritefen() Then
        End If
        Exit Sub
hiba:
        Err.Clear()
    End Sub

    Private Sub UgyfelEgyenlegeKiirFejbe()
        ' Runs only for documents whose type id equals Biztip.Szamla, and other types leave the
        ' header unchanged.
        If dtPt_x_bizonylattipus.Rows(0).Item("id") = Biztip.Szamla Then
            ' The balance is read at the current time, in the currency given by the first three
            ' characters of the currency combo text.
            Dim NyitoEgyenlegUgyfel As Double = UgyfelSzamlaEgyenlege(cmb_Ugyfel.SelectedValue, Now, SLeft(cmb_Penznem.Text, 3))
            ' This document's gross total is added to the balance before it is stored, e.g. a
            ' balance of 50000 plus a gross total of 12700 stores 62700 on the header.
            NyitoEgyenlegUgyfel += nBruttoErtek
            SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Kiállításkor nyilvántartott egyenleg]=" & SqlSzam(NyitoEgyenlegUgyfel) & " WHERE [id]=" & nPt_m_bizonylat_fej_id)
        End If
    End Sub

    Private Sub RaktárBeállításaTételekLevonásáhozToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RaktárBeállításaTételekLevonásáhozToolStripMenuItem.Click
        ' If there is exactly one row and none is selected, that row is selected. The check below
        ' then exits when there is still no selection.
        ugrd_Tetelek.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If ugrd_Tetelek.DataGridView1.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        Dim frm As New frm_x_ComboFormValaszt
        frm.Usr_InfoText1.Szoveg = RaktárBeállításaTételekLevonásáhozToolStripMenuItem.ToolTipText
        ValaszthatoRaktarak2Cmb(frm.ComboBox1, False)
        frm.Label1.Text = "Raktár:"
        frm.Text = RaktárBeállításaTételekLevonásáhozToolStripMenuItem.Text

        ' The dialog lists the selectable warehouses, and only an OK result sets a source
        ' warehouse on the selected rows.
        If ShowForm(frm, ToolTip1, Me, sender) = Windows.Forms.DialogResult.OK Then
            Dolgozom(Me)
            SQL.BeginTransaction(RaktárBeállításaTételekLevonásáhozToolStripMenuItem.Text)
            For I As Integer = 0 To ugrd_Tetelek.DataGridView1.SelectedRows.Count - 1
                ' The WHERE clause matches both the row id and the current header id, so only
                ' lines of this document can be changed.
                SQL.Add2Transaction("UPDATE pt_m_bizonylat_tetel" _
                                    & " SET [Forrás pt_t_raktarak_id]=" & Sval(frm.ComboBox1.SelectedValue) _
                                    & " WHERE [id]=" & ugrd_Tetelek.DataGridView1.SelectedRows(I).Cells("id").Value _
                                    & " " & "AND [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id)
            Next
            ' The grid is reloaded only when the transaction commits, and Dolgozom(Me, False) runs
            ' either way.
            If SQL.EndTransaction Then
                TeteleketMutat(True)
            End If
            Dolgozom(Me, False)
        End If
    End Sub

    Private Sub txt_KovetkezoSorszam_TextChanged(sender As Object, e As EventArgs) Handles txt_KovetkezoSorszam.TextChanged

    End Sub

    Private Sub rdo_SzallitasSajatEszkozzel_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_SzallitasSajatEszkozzel.CheckedChanged
        ' The two panels are always enabled in opposite states, so only one transport option can
        ' be edited at a time.
        If rdo_SzallitasSajatEszkozzel.Checked Then
            pnl_SzallitasSajatEszkozzel.Enabled = True
            pnl_SzallitasKulsoPartner.Enabled = False
        Else
            ' The partner combo is filled only the first time it is needed, while it is still
            ' empty, and it lists active customers only.
            If UsrCmb_SzallitasKulsoPartner.cmb_Kivalaszt.Items.Count = 0 Then
                Dolgozom(Me)
                FillUgyfelCombo(UsrCmb_SzallitasKulsoPartner, False, "[Aktív]=TRUE")
                Dolgozom(Me, False)
            End If
            pnl_SzallitasSajatEszkozzel.Enabled = False
            pnl_SzallitasKulsoPartner.Enabled = True
        End If
    End Sub

    Private Sub rdo_SzallitasKulsoPartner_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_SzallitasKulsoPartner.CheckedChanged

    End Sub

    Private Sub MunkalaprólToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim nSorrend As Integer
        Dim nHibajegyId As Integer = 0
        ' Only records whose Kelt falls within the last year are offered, and the code continues
        ' only when the returned id is positive.
        nHibajegyId = ComboboxKeresovel("Bizonylatra felkerülő tételek forrásának kiválasztása az elmúlt egy év hibajegyeiből.",
                                                      {"Sorszám", "Hibajegy sorszáma", "Kelt", "Számlázási név", "Szerviz státusz", "Hibajegycsoport megnevezés", "Rendszám", "Gyártmány", "id"},
                                                      "pt_v_sz_bejelentetthiba", "[Kelt]>'" & SQL.SqlDatum(Now.AddYears(-1)) & "'")
        If nHibajegyId > 0 Then
            Dolgozom(Me)
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT MAX([Sorrend]) FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id)

            nSorrend = Sval(dt.Rows(0).Item(0))
            Dim dtBizonylatTetel As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_sz_bejelentetthiba_raforditas WHERE [pt_sz_bejelentetthiba_id]=" & nHibajegyId & " ORDER BY [id]")
            Dim dtTetelTörzs As DataTable
            SQL.BeginTransaction("Adatbázis művelet")
            For N As Integer = 0 To dtBizonylatTetel.Rows.Count - 1
                ' For each cost row the catalogue item is read inside the same transaction.
                ' Weight, codes, name and unit come from the first catalogue row, while quantity,
                ' price and VAT come from the cost row.
                dtTetelTörzs = SQL.Sql2DataTableTranzakcioban("SELECT * FROM pt_v_t_tetel WHERE [id]=" & dtBizonylatTetel.Rows(N).Item("pt_t_tetel_id"))
                'Tételek rögzítése
                nSorrend += 1
                ' Net value is unit price times quantity, and the VAT and gross values are
                ' computed from that same net value and the row's VAT rate, e.g. 1500 times 2
                ' gives a net value of 3000.
                Dim nNettoErtek As Double = dtBizonylatTetel.Rows(N).Item("Tétel nettó egységár") * dtBizonylatTetel.Rows(N).Item("Mennyiség")
                Dim nAfaErtek As Double = Afa(dtBizonylatTetel.Rows(N).Item("Tétel nettó egységár") * dtBizonylatTetel.Rows(N).Item("Mennyiség"), dtBizonylatTetel.Rows(N).Item("ÁFA kulcs"))
                Dim nBruttoErtek As Double = Brutto(dtBizonylatTetel.Rows(N).Item("Tétel nettó egységár") * dtBizonylatTetel.Rows(N).Item("Mennyiség"), dtBizonylatTetel.Rows(N).Item("ÁFA kulcs"))
                ' The gross unit price is computed separately from the net unit price with Brutto,
                ' while the line values use the totals computed above.
                SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_tetel " _
                                    & "SET [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & "," _
                                    & "[Sorrend]=" & SqlSzam(nSorrend) & "," _
                                    & "[Kedvezmény szövege]=" & "''" & "," _
                                    & "[Kedvezmény százalék]=" & 0 & "," _
                                    & "[Tétel megnevezés elsődleges]=" & "''" & "," _
                                    & "[Tétel megnevezés másodlagos]=" & "''" & "," _
                                    & "[Mértékegység elsődleges]=" & "''" & "," _
                                    & "[Mértékegység másodlagos]=" & "''" & "," _
                                    & "[Egységsúly]=" & SqlSzam(dtTetelTörzs.Rows(0).Item("Egységsúly")) & "," _
                                    & "[Besorolási szám]='" & SqlT(dtTetelTörzs.Rows(0).Item("Besorolási szám")) & "'," _
                                    & "[Vonalkód]='" & SqlT(dtTetelTörzs.Rows(0).Item("Vonalkód")) & "'," _
                                    & "[Cikkszám]='" & SqlT(dtTetelTörzs.Rows(0).Item("Cikkszám")) & "'," _
                                           & "[EDI kód]='" & SqlT(dtTetelTörzs.Rows(0).Item("EDI kód")) & "'," _
                                    & "[ÁFA neve elsődleges]=" & "''" & "," _
                                    & "[ÁFA neve másodlagos]=" & "''" & "," _
                                    & "[pt_t_tetel_id]=" & dtTetelTörzs.Rows(0).Item("id") & "," _
                                    & "[Tétel megnevezés]='" & SqlT(dtTetelTörzs.Rows(0).Item("Megnevezés")) & "'," _
                                   & "[Mértékegység]='" & SqlT(dtTetelTörzs.Rows(0).Item("Mértékegység")) & "'," _
                                    & "[pt_t_mennyisegiegyseg_id]=" & dtTetelTörzs.Rows(0).Item("pt_t_mennyisegiegyseg_id") & "," _
                                    & "[Mennyiség]=" & SqlSzam(dtBizonylatTetel.Rows(N).Item("Mennyiség")) & "," _
                                    & "[Tétel nettó egységár]=" & SqlSzam(dtBizonylatTetel.Rows(N).Item("Tétel nettó egységár")) & "," _
                                    & "[Tétel bruttó egységár]=" & SqlSzam(Brutto(dtBizonylatTetel.Rows(N).Item("Tétel nettó egységár"), dtBizonylatTetel.Rows(N).Item("ÁFA kulcs"))) & "," _
                                    & "[Tétel nettó érték]=" & SqlSzam(dtBizonylatTetel.Rows(N).Item("Tétel nettó egységár") * dtBizonylatTetel.Rows(N).Item("Mennyiség")) & "," _
                                    & "[Tétel ÁFA érték]=" & SqlSzam(nAfaErtek) & "," _
                                    & "[Tétel bruttó érték]=" & SqlSzam(nBruttoErtek) & "," _
                                    & "[Megjegyzés]=" & "''" & "," _
                                    & "[pt_t_afakulcs_id]=" & Sval(dtBizonylatTetel.Rows(N).Item("pt_t_afakulcs_id")) & "," _
                                    & "[ÁFA kulcs]=" & SqlSzam(Sval(dtBizonylatTetel.Rows(N).Item("ÁFA kulcs"))) & "," _
                                    & "[ÁFA neve]='" & SqlT(dtBizonylatTetel.Rows(N).Item("ÁFA neve")) & "' " _
                                    & "")
            Next

            ' The success message and its line count appear only when the transaction commits, and
            ' the count is the number of cost rows read.
            If SQL.EndTransaction Then
                TeteleketMutat(True)
                pt_MsgBox.MsgBox("Tételek átvétele hibajegyről megtörtént. Tételek száma: " & dtBizonylatTetel.Rows.Count,
                  MsgBoxStyle.Information, Me.MunkalaprólToolStripMenuItem.Text)
            End If
            Dolgozom(Me, False)
        End If

    End Sub

    Private Sub cmb_Kapcsolattarto_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub cmb_Kapcsolattarto_GotFocus(sender As Object, e As EventArgs)
        ' Without a selected customer the contact list keeps its current contents.
        If cmb_Ugyfel.NincsKivalasztva() Then Exit Sub
        Dim aktIndex As Integer = cmb_Kapcsolattarto.SelectedIndex
        ' The contact list is reloaded for the selected customer each time the combo gets focus,
        ' with a "Mindegy" entry placed in the list as well.
        SQL.Sql2ComboBox("SELECT [Kapcsolattartó neve],[id] FROM pt_t_ugyfel_kapcsolattarto WHERE [pt_t_ugyfel_id]=" & cmb_Ugyfel.SelectedValue & " ORDER BY [Kapcsolattartó neve]", cmb_Kapcsolattarto, Nothing, True, "", "Mindegy")
        ' The earlier selection is restored by position, not by id, so if the contact list has
        ' changed the same index can point to a different contact. Otherwise index 0 is selected.
        If aktIndex > 0 Then
            cmb_Kapcsolattarto.SelectedIndex = aktIndex
        Else
            cmb_Kapcsolattarto.SelectedIndex = 0
        End If
    End Sub

    Private Sub lnk_KapcsolattartokSzerkesztese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' Opens the customer editing form only when a customer is selected, passing the customer's
        ' id.
        If cmb_Ugyfel.NincsKivalasztva() Then Exit Sub
        t_UjUgyfelfelviteleVagyModositasa(Me, pt_dic.x("Ügyfél módosítás"), cmb_Ugyfel.SelectedValue)
    End Sub

End Class
