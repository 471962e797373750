''' <summary>
''' Edits one draft purchase-slip header in pt_vetelijegy_fej, marked by the sequence value 'TMP',
''' together with its item rows in pt_vetelijegy_tetel. When the form becomes visible, a timer tick
''' fills the combos and resumes the current user's draft if one exists. Each action first validates
''' the header with FejlecAdatokRendben and then saves it with FejlecLetrehozasaFrissitese, which
''' inserts the header once and updates it on later saves. Item dialogs follow, and after each
''' change the computed deduction row is rebuilt. Finalizing assigns the real sequence number in a
''' transaction, then optionally pays out from a cash desk, receives the items into stock and
''' prints. The handlers share the header id, the selected pad row and the cash-payment flag.
''' </summary>
Public Class frm_VJ_UjVeteliJegyRogzitese
    ''' <summary>
    ''' Row of the selected pad from pt_v_t_vetelijegy_tomb, loaded by the combo change handler;
    ''' later handlers read Rows(0), so they rely on a pad having been selected.
    ''' </summary>
    Dim dtPt_v_t_vetelijegy_tomb As DataTable
    ''' <summary>
    ''' 0 means no header row exists yet; the first save replaces it with the generated id.
    ''' </summary>
    Dim nPt_vetelijegy_fej_id As Integer = 0
    ''' <summary>
    ''' Keeps FillGrid idle until the load tick has filled the combos and restored any draft.
    ''' </summary>
    Dim lLoaded As Boolean = False
    ''' <summary>
    ''' Set by FejlecAdatokRendben from the chosen payment method and handed to the finalize dialog.
    ''' </summary>
    Dim lKifizetesPenztarbol As Boolean = True
    Private Sub frm_VJ_UjVeteliJegyRogzitese_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Loading runs from the timer tick each time the form is shown; the tick switches the
            ' timer off again.
            tmr_Load.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Stops at the first failed check, marks the offending control and returns False; as a side
    ''' effect it sets lKifizetesPenztarbol.
    ''' </summary>
    Private Function FejlecAdatokRendben() As Boolean
        ErrorProvider1.Clear()
        If cmb_VeteliJegyTomb.SelectedValue <= 0 Then SetError(cmb_VeteliJegyTomb, ErrorProvider1, "Nincs kiválasztva vételi jegy tömb.") : Return False
        If UsrCmb_Ugyfel.NincsKivalasztva Then Return False
        ' Reads Rows(0) directly, so it expects the selected customer's row to exist.
        With SQL.Sql2DataTable("SELECT [Személyi igazolvány száma],[Adóazonosító jele] FROM pt_t_ugyfel WHERE [id]=" & Sval(UsrCmb_Ugyfel.SelectedValue))
            ' Either the identity card number or the tax ID is enough; only both blank is
            ' rejected.
            If Strim(.Rows(0)("Személyi igazolvány száma")) = "" And Strim(.Rows(0)("Adóazonosító jele")) = "" Then
                SetError(UsrCmb_Ugyfel.lbl_Kivalaszt, ErrorProvider1, "Vételi jegyhez kötelező az ügyfél személyi igazolvány számának vagy adóazonosító jelének megadása.")
                Return False
            End If
        End With
        If ComboBoxUres(cmb_FizetesiMod, ErrorProvider1, False, lbl_FizetesiMod) Then Return False
        Dim dr As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_fizetesimod WHERE [id]=" & Sval(cmb_FizetesiMod.SelectedValue) & " LIMIT 1")
        If dr.Rows.Count = 1 Then
            ' A method whose cash-desk flag is false counts as a non-cash payment and needs
            ' customer bank data; if no method row is found, lKifizetesPenztarbol keeps its
            ' previous value.
            If Not dr.Rows(0)("Befizetés pénztárba") Then
                lKifizetesPenztarbol = False
                Dim drTemp As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & Sval(UsrCmb_Ugyfel.SelectedValue) & " LIMIT 1")
                If drTemp.Rows.Count = 1 Then
                    'Ha Ügyfél bankszámla /SWIFT/IBAN üres, akkor nem fizethetünk utalással
                    If Strim(drTemp.Rows(0)("Ügyfél bankszámla száma") & drTemp.Rows(0)("Ügyfél bank SWIFT") & drTemp.Rows(0)("Ügyfél bank IBAN")) = "" Then
                        SetError(lbl_FizetesiMod, ErrorProvider1, "Az ügyfél nem rendelkezik bankadatokkal ezért ez a fizetési mód nem használható.")
                        Return False
                    End If
                End If
            Else
                lKifizetesPenztarbol = True
            End If
        End If

        Return True
    End Function
    ''' <summary>
    ''' Builds one SET-style statement for both insert and update, so every save rewrites all header
    ''' fields and refreshes Kelt to the current time.
    ''' </summary>
    Private Sub FejlecLetrehozasaFrissitese()
        Dim txt As String = ""
        If nPt_vetelijegy_fej_id = 0 Then
            txt &= "INSERT INTO pt_vetelijegy_fej SET "
        Else
            txt &= "UPDATE pt_vetelijegy_fej SET "
        End If
        txt &= "[pt_t_vetelijegy_tomb_id]=" & cmb_VeteliJegyTomb.SelectedValue & ","
        txt &= "[pt_t_felhasznalo_id]=" & drPt_v_t_felhasznalo_akt("id") & ","
        txt &= "[pt_t_ugyfel_id]=" & UsrCmb_Ugyfel.SelectedValue & ","
        txt &= "[pt_t_fizetesimod_id]=" & cmb_FizetesiMod.SelectedValue & ","
        txt &= "[Kelt]=NOW()" & ","
        txt &= "[Árfolyam]=" & SqlSzam(Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamOda) & ","
        txt &= "[Pénznem KV]='" & SqlT(drPt_t_cegadatok("Könyvvezetés pénznem")) & "',"
        txt &= "[Bizonylatzáró szöveg]='" & SqlT(txt_BizonylatZaroSzoveg.Text) & "' "
        ' Only the update gets a WHERE clause; the insert creates a new row.
        If nPt_vetelijegy_fej_id <> 0 Then txt &= "WHERE [id]=" & nPt_vetelijegy_fej_id
        Dim nId As Integer = 0
        SQL.Sql2Execute(txt, False, nId)
        ' nId is taken as the new header's id only on the first save, so later saves keep
        ' targeting the same row.
        If nPt_vetelijegy_fej_id = 0 Then nPt_vetelijegy_fej_id = nId
    End Sub
    ''' <summary>
    ''' Rows with pt_t_tetel_id 0 are deduction rows. They are deleted first, so the old deduction
    ''' is neither summed nor duplicated, and then a single row is recreated from the current items.
    ''' </summary>
    Private Sub LevonasSorokFrissitese()
        SQL.Sql2Execute("DELETE FROM pt_vetelijegy_tetel WHERE [pt_vetelijegy_fej_id]=" & nPt_vetelijegy_fej_id & " AND [pt_t_tetel_id]=0 ")
        If dtPt_v_t_vetelijegy_tomb.Rows(0)("1-levonás százaléka") > 0 Then
            With SQL.Sql2DataTable("SELECT SUM([Mennyiség]*[Nettó egységár]) FROM pt_vetelijegy_tetel WHERE [pt_vetelijegy_fej_id]=" & nPt_vetelijegy_fej_id & " AND [pt_t_tetel_id]>0 ")
                ' With no real items, SUM yields NULL and no deduction row is written.
                If .Rows.Count = 1 AndAlso Not IsDBNull(.Rows(0)(0)) Then
                    ' Example: items 10×500 and 2×1500 give 8000; at 5 percent this gives 400,
                    ' stored as one row with quantity 1 and net unit price -400.
                    Dim sLevonas As Single = .Rows(0)(0) * (dtPt_v_t_vetelijegy_tomb.Rows(0)("1-levonás százaléka") / 100)
                    Dim txt As String = "INSERT INTO pt_vetelijegy_tetel SET [pt_vetelijegy_fej_id]=" & nPt_vetelijegy_fej_id & ",[pt_t_tetel_id]=0,[Tétel megjegyzés]='" & SqlT(dtPt_v_t_vetelijegy_tomb.Rows(0)("1-levonás jogcíme")) & "',[Mennyiség]=1,[Nettó egységár]=" & SqlSzam(sLevonas * -1)
                    SQL.Sql2Execute(txt)
                End If
            End With
        End If
    End Sub

    Private Sub FillGrid()
        If Not lLoaded Then Exit Sub
        Usr_datagridview1.Adatfeltoltes("SELECT [Megnevezés], [Tétel megjegyzés], [Mennyiség], [Mértékegység],[Nettó egységár], [Nettó érték], [Tétel ID],[id] FROM pt_v_vetelijegy_tetel WHERE [pt_vetelijegy_fej_id]=" & nPt_vetelijegy_fej_id & " ORDER BY [id]", , , {"Nettó érték"})
        Usr_datagridview1.AdatFrissites()
    End Sub

    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        If Not FejlecAdatokRendben() Then Exit Sub
        ' The header is saved before the item dialog opens, so the dialog always receives a real
        ' parent id.
        FejlecLetrehozasaFrissitese()
        Dim frm As New frm_VJ_UjVeteliJegyRogzitese_TetelAdatlap
        frm.nPt_vetelijegy_fej_id = nPt_vetelijegy_fej_id
        frm.txt_Penznem.Text = dtPt_v_t_vetelijegy_tomb.Rows(0)("Pénznem")
        If ShowForm(frm, ToolTip1, Me, sender, True, True) = Windows.Forms.DialogResult.OK Then
            LevonasSorokFrissitese()
            FillGrid()
        End If
    End Sub

    Private Sub cmd_Modositas_Click(sender As Object, e As EventArgs) Handles cmd_Modositas.Click
        If Usr_datagridview1.GetID("id") > 0 Then
            ' A Tétel ID of 0 marks a deduction row, which is only maintained by
            ' LevonasSorokFrissitese.
            If Usr_datagridview1.GetID("Tétel ID") = 0 Then
                MsgBox("Levonást tartalmazó sor nem módosítható!", vbExclamation, Me.Text)
                Exit Sub
            End If
            If Not FejlecAdatokRendben() Then Exit Sub
            FejlecLetrehozasaFrissitese()
            Dim frm As New frm_VJ_UjVeteliJegyRogzitese_TetelAdatlap
            frm.nPt_vetelijegy_fej_id = nPt_vetelijegy_fej_id
            frm.nPt_vetelijegy_tetel_id = Usr_datagridview1.GetID("id")
            frm.txt_Penznem.Text = dtPt_v_t_vetelijegy_tomb.Rows(0)("Pénznem")
            If ShowForm(frm, ToolTip1, Me, sender, True, True) = Windows.Forms.DialogResult.OK Then
                LevonasSorokFrissitese()
                Usr_datagridview1.AdatFrissites()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the current row's Tétel ID is checked; any deduction row removed along with the
    ''' selection is recreated by LevonasSorokFrissitese afterwards.
    ''' </summary>
    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Usr_datagridview1.DataGridView1.SelectedRows.Count > 0 Then
            If Usr_datagridview1.GetID("Tétel ID") = 0 Then
                MsgBox("Levonást tartalmazó sor nem törölhető!", vbExclamation, Me.Text)
                Exit Sub
            End If
            If MsgBox(K(ToolTip1.GetToolTip(cmd_Torles)) & vbCrLf & "Sorok száma: " & Usr_datagridview1.DataGridView1.SelectedRows.Count, vbQuestion + vbYesNo, Me.Text) = vbYes Then
                Dolgozom(Me, True)
                ' All selected deletions go through one transaction.
                SQL.BeginTransaction("Kijelölt sorok törlése.")
                For i As Integer = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
                    SQL.Add2Transaction("DELETE FROM pt_vetelijegy_tetel WHERE [id]=" & Usr_datagridview1.GetIDFromSelectedRows(i))
                Next
                SQL.EndTransaction()
                LevonasSorokFrissitese()
                Usr_datagridview1.AdatFrissites()
                Dolgozom(Me, False)
            End If
        End If
    End Sub

    Private Sub cmd_Eldob_Click(sender As Object, e As EventArgs) Handles cmd_Eldob.Click
        ' If no header was ever saved, there is nothing in the database to remove and the form
        ' simply closes.
        If nPt_vetelijegy_fej_id > 0 Then
            If MsgBox(K(ToolTip1.GetToolTip(sender)), vbQuestion + vbYesNo, Me.Text) = vbYes Then
                SQL.Sql2Execute("DELETE FROM pt_vetelijegy_fej WHERE [id]=" & nPt_vetelijegy_fej_id)
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub cmd_Elonezet_Click(sender As Object, e As EventArgs) Handles cmd_Elonezet.Click
        ' Preview is only possible once a header row exists, and the header must still pass
        ' validation.
        If nPt_vetelijegy_fej_id > 0 Then
            If Not FejlecAdatokRendben() Then Exit Sub
            pt_vetelijegy.BizonylatNyomtatasa(nPt_vetelijegy_fej_id, 0, False)
        End If
    End Sub

    Private Sub cmd_Rogzit_Click(sender As Object, e As EventArgs) Handles cmd_Rogzit.Click
        ErrorProvider1.Clear()
        If Not FejlecAdatokRendben() Then Exit Sub
        ' The grid must hold at least one row; a deduction row only exists when real items exist.
        If Usr_datagridview1.DataGridView1.Rows.Count = 0 Then SetError(sender, ErrorProvider1, "A bizonylat nem tartalmaz egyetlen tételt sem.") : Exit Sub
        FejlecLetrehozasaFrissitese()
        ' This sum has no item filter, so it includes the negative deduction row: 8000 - 400 gives
        ' 7600.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT SUM([Mennyiség]*[Nettó egységár]) FROM pt_vetelijegy_tetel WHERE [pt_vetelijegy_fej_id]=" & nPt_vetelijegy_fej_id)
        Dim frm As New frm_VJ_UjVeteliJegyRogzitese_Rogzit
        frm.lKifizetesPenztarbol = lKifizetesPenztarbol
        frm.cPenznem = dtPt_v_t_vetelijegy_tomb.Rows(0)("Pénznem")
        frm.lbl_Penznem.Text = dtPt_v_t_vetelijegy_tomb.Rows(0)("Pénznem")
        Dim sOsszeg As Single = dt.Rows(0)(0)
        ' SRound rounds to the nearest whole number, halves away from zero, before the
        ' HUF rounding is applied.
        If dtPt_v_t_vetelijegy_tomb.Rows(0)("Pénznem") = "HUF" Then sOsszeg = OtForintosKerekites(SRound(sOsszeg, 0))
        frm.lbl_Osszeg.Text = Format(sOsszeg, IIf(dtPt_v_t_vetelijegy_tomb.Rows(0)("Pénznem") = "HUF", "### ### ### ##0.00", "### ### ### ##0.00"))
        frm.lbl_Kerdes.Text = K(ToolTip1.GetToolTip(sender))
        If ShowForm(frm, ToolTip1, Me, sender, True, False) = Windows.Forms.DialogResult.OK Then
            SQL.BeginTransaction("Vételi jegy bizonylat véglegesítése.")
            Dim cVetelijegySorsz As String = pt_vetelijegy.KovetkezoBizonylatSorszam(cmb_VeteliJegyTomb.SelectedValue)
            ' The 'TMP' condition ensures that only a header still in draft state receives a
            ' number. The number is fetched inside the same transaction as the update.
            SQL.Sql2Execute("UPDATE pt_vetelijegy_fej SET [Bizonylat sorszáma]='" & SqlT(cVetelijegySorsz) & "' WHERE [id]=" & nPt_vetelijegy_fej_id & " AND [Bizonylat sorszáma]='TMP'")
            ' Payment, stock receipt and printing run only after the numbering transaction
            ' succeeded, and none of them is part of it.
            If SQL.EndTransaction() Then
                'Kifizetés a pénztárból
                If frm.chk_KifizetesPenztarbol.CheckState = CheckState.Checked Then
                    ' Books the rounded total sOsszeg in the chosen cash desk, quoting the pad
                    ' name and the new sequence number.
                    pt_hazipenztar.KpPenztarBeKi(frm.cmb_HaziPenztar.SelectedValue, UsrCmb_Ugyfel.Text, "Vételi jegy kifizetése", dtPt_v_t_vetelijegy_tomb.Rows(0)("Tömb elnevezése"), cVetelijegySorsz, sOsszeg, -1)
                End If
                'Készletre vételezés
                If frm.chk_BevetelezesRaktarra.CheckState = CheckState.Checked Then
                    SQL.BeginTransaction("Készletre vételezés vételi jegy alapján")
                    ' Deduction rows are excluded, so only real items at their own net unit prices
                    ' are received into stock.
                    With SQL.Sql2DataTableTranzakcioban("SELECT [pt_t_tetel_id],[Mennyiség],[Nettó egységár] FROM pt_vetelijegy_tetel WHERE [pt_vetelijegy_fej_id]=" & nPt_vetelijegy_fej_id & " AND [pt_t_tetel_id]<>0 ")
                        ' The three arrays are parallel: index i describes the same item in each.
                        Dim nTetelIDk(.Rows.Count - 1) As Integer, sMennyisegek(.Rows.Count - 1) As Single, sNettoEgysegarak(.Rows.Count - 1) As Single
                        For i As Integer = 0 To .Rows.Count - 1
                            nTetelIDk(i) = .Rows(i)("pt_t_tetel_id")
                            sMennyisegek(i) = .Rows(i)("Mennyiség")
                            sNettoEgysegarak(i) = .Rows(i)("Nettó egységár")
                        Next
                        ' Currency comes from the pad's currency shown in txt_Penznem, and the
                        ' rate from the exchange-rate control.
                        pt_raktar.KeszletModositasaEsBizonylatLetrehozasa_Tranzakcioban(frm.cmb_Raktar.SelectedValue, 1, nTetelIDk, sMennyisegek, "Vételi jegy alapján: " & cVetelijegySorsz, UsrCmb_Ugyfel.SelectedValue, UsrCmb_Ugyfel.Text, 0, Nothing, Nothing, 0, sNettoEgysegarak, txt_Penznem.Text, CSng(Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamOda))
                    End With
                    SQL.EndTransaction()
                End If
                'Nyomtatás
                If Not Fejlesztes() Then
                    pt_vetelijegy.BizonylatNyomtatasa(nPt_vetelijegy_fej_id, 1, True)
                    pt_vetelijegy.BizonylatNyomtatasa(nPt_vetelijegy_fej_id, 2, True)
                Else
                    MsgBox("Fejlesztésben a nyomtatás el van nyomva...", vbInformation, Me.Text)
                End If
                ' Any exception raised while closing is swallowed here.
                Try
                    Me.Close()
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Disabled first, so the load runs only once per showing.
        tmr_Load.Enabled = False
        Dolgozom(Me, True)
        FizetesiMod2Cmb(cmb_FizetesiMod, False, False)
        SQL.Sql2ComboBox("SELECT [Tömb elnevezése],[id] FROM pt_t_vetelijegy_tomb WHERE [Aktív]=TRUE", cmb_VeteliJegyTomb, Nothing, False, "", "Összes")
        If cmb_VeteliJegyTomb.Items.Count = 0 Then SetError(lbl_VeteliJegyTomb, ErrorProvider1, "Nincs egyetlen aktív vételi jegy tömb sem létrehozva.")
        ' With a single active pad it is selected automatically, which fires the change handler
        ' and applies that pad's defaults.
        If cmb_VeteliJegyTomb.Items.Count = 1 Then cmb_VeteliJegyTomb.SelectedIndex = 0
        FillUgyfelCombo(UsrCmb_Ugyfel, False, "", "Ügyfél kiválasztása")
        ' Resumes at most one draft of the current user, identified by the 'TMP' sequence value.
        Dim dr As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_vetelijegy_fej WHERE [pt_t_felhasznalo_id]=" & drPt_v_t_felhasznalo_akt("id") & " AND [Bizonylat sorszáma]='TMP' LIMIT 1")
        If dr.Rows.Count = 1 Then
            nPt_vetelijegy_fej_id = dr.Rows(0)("id")
            ' The pad is restored before the payment method and closing text. The change handler
            ' it triggers overwrites those two with pad defaults, and the restored values must be
            ' applied after it.
            cmb_VeteliJegyTomb.SelectedValue = dr.Rows(0)("pt_t_vetelijegy_tomb_id")
            UsrCmb_Ugyfel.SelectedValue = dr.Rows(0)("pt_t_ugyfel_id")
            CmbSelectByValue(cmb_FizetesiMod, dr.Rows(0)("pt_t_fizetesimod_id"))
            txt_BizonylatZaroSzoveg.Text = dr.Rows(0)("Bizonylatzáró szöveg")
        End If
        lLoaded = True
        FillGrid()
        Dolgozom(Me, False)
    End Sub

    Private Sub frm_VJ_UjVeteliJegyRogzitese_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub cmb_VeteliJegyTomb_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_VeteliJegyTomb.SelectedValueChanged
        ' A zero value leaves the previously loaded pad row in place.
        If Sval(cmb_VeteliJegyTomb.SelectedValue) = 0 Then Exit Sub
        dtPt_v_t_vetelijegy_tomb = SQL.Sql2DataTable("SELECT * FROM pt_v_t_vetelijegy_tomb WHERE [id]=" & Sval(cmb_VeteliJegyTomb.SelectedValue) & " LIMIT 1")
        If dtPt_v_t_vetelijegy_tomb.Rows.Count > 0 Then
            'Alapértelmezett bizonylatzáró szöveg beállítása
            txt_BizonylatZaroSzoveg.Text = dtPt_v_t_vetelijegy_tomb.Rows(0)("Bizonylatzáró szöveg")
            txt_Penznem.Text = dtPt_v_t_vetelijegy_tomb.Rows(0)("Pénznem")
            ' Initializes the rate control with the pad's currency and the current time.
            Usr_ArfolyamBeviteliMezo1.Ini(txt_Penznem.Text, Now, "")
            'Alapértelmezett fizetési mód
            If dtPt_v_t_vetelijegy_tomb.Rows(0)("Alapértelmezett pt_t_fizetesimod_id") <> 0 Then CmbSelectByValue(cmb_FizetesiMod, dtPt_v_t_vetelijegy_tomb.Rows(0)("Alapértelmezett pt_t_fizetesimod_id"))
        Else
            ' With no matching pad, the pad row is an empty table and the text fields are cleared.
            txt_BizonylatZaroSzoveg.Text = ""
            txt_Penznem.Text = ""
        End If
    End Sub
End Class
