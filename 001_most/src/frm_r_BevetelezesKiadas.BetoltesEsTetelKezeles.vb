' Records a stock movement document: a source (supplier, own warehouse or an issue document), a
' target warehouse and a currency, with item lines kept in the grid. Loading waits for a timer
' that starts when the form becomes visible. The timer fills the lists and sets lLoaded, so the
' source radio buttons rebuild the source list only after that point. Adding lines first passes
' FejlecOk and saves the header with FejlecLetrehozasaVagyModositasa, so lines are written against
' a positive nPt_raktar_mozgas_fej_id. Finalising runs BizonylatRogzitese, then reads the header's
' tmp flag back to decide whether printing and closing follow.
Partial Public Class frm_r_BevetelezesKiadas
    Inherits System.Windows.Forms.Form

    Private Sub frm_r_BevetelezesKiadas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabPage1.Text = Me.Text
    End Sub

    Private Sub frm_r_BevetelezesKiadas_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Loading runs on the timer's next tick, after the form is shown. The tick disables the
        ' timer, so each time the form becomes visible the lists and grid load once.
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub

    ''' <summary>
    ''' INS új tétel, DEL törlés, amíg a tételek rácsán áll a fókusz (ENTER: Usr_datagridview1_EntertNyomtak).
    ''' </summary>
    Private Sub frm_r_BevetelezesKiadas_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If Not Usr_datagridview1.DataGridView1.Focused Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Insert
                ' PerformClick goes through the button's own Click handler, so keyboard and mouse
                ' take the same path, and a disabled button ignores the key.
                If cmd_Felvitel.Enabled Then cmd_Felvitel.PerformClick()
            Case Keys.Delete
                If cmd_Torles.Enabled Then cmd_Torles.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Feltölti a célraktárakat (az alapértelmezett kiválasztva) és a pénznemeket, visszaállítja a
    ''' "Bevét számla alapján" jelölést, a forrás listát, majd a tételeket.
    ''' </summary>
    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Disabled first so a single showing produces a single load.
        tmr_Load.Enabled = False
        pt.Dolgozom(Me, True)
        ' Same permission and active-warehouse filter as the own-warehouse source list, so both
        ' lists offer the same warehouses.
        pt.SQL.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE " & pt.W_RaktarakEngedelyei("id") & " AND [Túra gépkocsi készlete]=FALSE AND [Aktív]=TRUE ORDER BY [Raktár elnevezése]", cmb_CelRaktar, Nothing, False, "Raktár elnevezése", "Összes")
        ' DISTINCT yields one entry per currency even when several rows share it. The constant 0
        ' fills the value column.
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Pénznem],0 FROM pt_t_penznemekesbankszamlak WHERE [Aktív]=TRUE", cmb_Penznem, Nothing, False, "Pénznem", "Összes")
        dtp_Kelt.Value = Now
        ' The checkbox state is read from a setting keyed by form and control name. The default is
        ' 0 (unchecked) when nothing is stored.
        chk_BevetelezesSzamlaAlapjan.CheckState = CInt(pt.RegRead(Me.Name & "_" & chk_BevetelezesSzamlaAlapjan.Name, 0))
        ForrasValasztoIni()
        ' Set after ForrasValasztoIni, so the radio handlers do not rebuild the source list while
        ' loading is still in progress.
        lLoaded = True
        FillGrid()
        pt.Dolgozom(Me, False)
        usrcmb_Forras.Focus()
    End Sub

    ''' <summary>
    ''' A forrás lista a választott forrás szerint: beszállító (ügyfél), saját raktár, vagy még be nem
    ''' vételezett, saját raktárból kiadott raktár mozgásbizonylat.
    ''' </summary>
    Private Sub ForrasValasztoIni()
        If rdo_Beszallito.Checked Then
            usrcmb_Forras.Ini({"Számlázási név", "id"}, "pt_v_t_ugyfel", "[Aktív]=TRUE AND [Számlázási név]<>''", "Számlázási név", False, False, False)
        ElseIf rdo_SajatRaktar.Checked Then
            usrcmb_Forras.Ini({"Raktár elnevezése", "id"}, "pt_t_raktarak", pt.W_RaktarakEngedelyei("id") & " AND [Túra gépkocsi készlete]=FALSE AND [Aktív]=TRUE", "Raktár elnevezése", False, False, False)
        ElseIf rdo_Bizonylatrol.Checked Then
            usrcmb_Forras.Ini({"Bizonylat sorszáma", "id"}, "pt_raktar_mozgas_fej", "[tmp]=FALSE AND [Irány]=-1 AND [Célraktár bevételezte]=FALSE AND [Érvénytelen]=FALSE", "Bizonylat sorszáma", False, False, False)
        End If
        ' Új ügyfél csak beszállító forrásnál vehető fel.
        usrcmb_Forras.FelvitelMegengedett = rdo_Beszallito.Checked
    End Sub

    Private Sub rdo_Beszallito_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_Beszallito.CheckedChanged
        ' Switching options raises CheckedChanged on both radio buttons. Acting only on the one
        ' becoming checked rebuilds the list once, not twice.
        If lLoaded And rdo_Beszallito.Checked Then ForrasValasztoIni()
    End Sub

    Private Sub rdo_SajatRaktar_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_SajatRaktar.CheckedChanged
        If lLoaded And rdo_SajatRaktar.Checked Then ForrasValasztoIni()
    End Sub

    Private Sub rdo_Bizonylatrol_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_Bizonylatrol.CheckedChanged
        If lLoaded And rdo_Bizonylatrol.Checked Then ForrasValasztoIni()
    End Sub

    Private Sub usrcmb_Forras_SelectedValueChanged(sender As Object, e As EventArgs) Handles usrcmb_Forras.SelectedValueChanged
        ForrasChanged()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' Confirmation is asked only when a header already exists. The question text is the
        ' button's tooltip.
        If nPt_raktar_mozgas_fej_id > 0 Then
            If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(cmd_Megsem)), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        End If
        ' The form stays open when FelkeszBizonylatTorlese returns False.
        If FelkeszBizonylatTorlese() Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Véglegesíti a bizonylatot (BizonylatRogzitese), kinyomtatja a beállított vonalkód címkéket, kérésre
    ''' a raktárbizonylatot, és "Bevét számla alapján" esetén megnyitja a bejövő számla rögzítését.
    ''' </summary>
    Private Sub cmd_MozgasRogzitese_Click(sender As Object, e As EventArgs) Handles cmd_MozgasRogzitese.Click
        If Not FejlecOk(True) Then Exit Sub
        ' The header is saved before finalising, so BizonylatRogzitese works on the current header
        ' values.
        FejlecLetrehozasaVagyModositasa()
        pt.Dolgozom(Me, True)
        frmDolg = New frm_X_Dolgozom
        frmDolg.Show(Me)
        frmDolg.Kiir(pt.R(cmd_MozgasRogzitese.Text) & "...")
        BizonylatRogzitese()
        pt.Dolgozom(Me, False)

        ' A sikeres véglegesítés után a fejléc már nem tmp.
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [tmp],[Bizonylat bruttó érték] FROM pt_raktar_mozgas_fej WHERE [id]=? LIMIT 1", {nPt_raktar_mozgas_fej_id})
        ' A missing row or a header still marked tmp ends the click here. Nothing is printed and
        ' the form stays open.
        If dt.Rows.Count = 0 OrElse pt.BVal(dt.Rows(0)("tmp")) Then Exit Sub

        VonalkodCimkekNyomtatasa_Do()
        If pt_MsgBox.MsgBox(pt_dic.x("Raktárbizonylat nyomtatása?") & " " & cSorszam, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
            pt_raktar.RaktarBizonylatNyomtatasa(nPt_raktar_mozgas_fej_id)
        End If

        ' The invoice form opens only when all three hold: supplier source, checkbox fully
        ' checked, and module 11 available. It receives the gross value just read back.
        If rdo_Beszallito.Checked And chk_BevetelezesSzamlaAlapjan.CheckState = CheckState.Checked And pt.VanIlyenModul(11, False) Then
            Dim f As New frm_B_BejoSzamlaRogzitese
            f._nPt_t_ugyfel_id = usrcmb_Forras.SelectedValue
            f._nBruttoErtek = pt.Sval(dt.Rows(0)("Bizonylat bruttó érték"))
            f._cEredetiSzamlaSorszama = txt_EredetiBizonylatSorszama.Text
            ' The first three characters of the currency text are taken as the currency code, the
            ' same way TetelAdatlap does.
            f._cEredetiSzamlaPenzneme = pt.SLeft(cmb_Penznem.Text, 3)
            pt.ShowForm(f, f.ToolTip1, Me, pt.frm_Main_ref.ÚjBejövőSzámlaRögzítéseToolStripMenuItem, True, True)
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' A tétel adatlap raktár módban: saját raktárból kiadáskor a forrás raktár készletéből választ.
    ''' </summary>
    Private Function TetelAdatlap(nPt_raktar_mozgas_tetel_id As Integer, cSzoveg As String) As frm_M_UjBizonylatRogzitese_TetelAdatlap
        Dim f As New frm_M_UjBizonylatRogzitese_TetelAdatlap
        f.Text = pt.R(cSzoveg)
        f.lRaktarMod = True
        f.nPt_raktar_mozgas_tetel_id = nPt_raktar_mozgas_tetel_id
        ' The source warehouse is passed only for own-warehouse moves. For the other sources it
        ' keeps the line form's default.
        If rdo_SajatRaktar.Checked Then f.nForras_Pt_t_raktarak_id = usrcmb_Forras.SelectedValue
        f.nCel_Pt_t_raktarak_id = pt.Sval(cmb_CelRaktar.SelectedValue)
        f.cPenznem_Raktarbevetelezeskor = pt.SLeft(cmb_Penznem.Text, 3)
        ' The currency id is looked up by that same three-character code from the Pénznem column.
        f.nPt_t_penznemekesbankszamlak_id = pt.Megnevezes2Id(pt.SLeft(cmb_Penznem.Text, 3), "pt_t_penznemekesbankszamlak", "Pénznem")
        Return f
    End Function

    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        If Not FejlecOk(False) Then Exit Sub
        FejlecLetrehozasaVagyModositasa()
        ' If saving the header did not produce an id, no line can be attached, so the line form is
        ' not opened.
        If nPt_raktar_mozgas_fej_id <= 0 Then Exit Sub
        Dim f As frm_M_UjBizonylatRogzitese_TetelAdatlap = TetelAdatlap(0, cmd_Felvitel.Text)
        If pt.ShowForm(f, f.ToolTip1, Me, Nothing, True, True) = DialogResult.OK Then
            ' The item group is remembered only when adding, presumably as the starting group for
            ' the next new line.
            nElozoTetelhezHasznalt_pt_t_tetel_csoport_id = pt.Sval(f.cmb_tetelEsSzolgaltatasCsoport.SelectedValue)
            TetelFelvitelVagyModosit(f)
            FillGrid()
        End If
    End Sub

    Private Sub cmd_Modositas_Click(sender As Object, e As EventArgs) Handles cmd_Modositas.Click
        Dim nId As Integer = Usr_datagridview1.GetID("id")
        If nId <= 0 Then Exit Sub
        Dim f As frm_M_UjBizonylatRogzitese_TetelAdatlap = TetelAdatlap(nId, cmd_Modositas.Text)
        If pt.ShowForm(f, f.ToolTip1, Me, Nothing, True, True) = DialogResult.OK Then
            TetelFelvitelVagyModosit(f)
            FillGrid()
        End If
    End Sub

    ''' <summary>
    ''' A kijelölt tételek törlése a gyári számaikkal és foglalásaikkal együtt, utána a fejléc újraszámolása.
    ''' </summary>
    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        Dim aId() As Integer = Usr_datagridview1.GetIDFromAllSelectedRows("id")
        ' With nothing selected, the current row's id is used, so the count shown in the question
        ' is at least 1.
        If aId.Length = 0 Then aId = {Usr_datagridview1.GetID("id")}
        If pt_MsgBox.MsgBox(pt_dic.x("Kijelölt tételek törlése?") & vbCrLf & pt_dic.x("Sorok száma:") & " " & aId.Length, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim cIn As String = pt.SQL.Array2WhereInhez(aId)
        pt.SQL.BeginTransaction(pt.R(cmd_Torles.Text), IsolationLevel.ReadCommitted, Nothing)
        ' Serial numbers and reservations are deleted before the lines, inside one transaction, so
        ' a failure leaves all three tables unchanged.
        pt.SQL.Add2Transaction("DELETE FROM pt_raktar_mozgas_tetel_gyariszam WHERE [pt_raktar_mozgas_tetel_id] IN " & cIn)
        pt.SQL.Add2Transaction("DELETE FROM pt_gy_keszlet_foglalas WHERE [pt_raktar_mozgas_tetel_id] IN " & cIn)
        ' The header condition limits deletion to lines of this document, even if the id list held
        ' others.
        pt.SQL.Add2TransactionP("DELETE FROM pt_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=? AND [id] IN " & cIn, {nPt_raktar_mozgas_fej_id})
        If pt.SQL.EndTransaction() Then
            ' The header is recalculated and the grid reloaded only after a successful commit.
            FejlecSzamolasa()
            FillGrid()
        End If
    End Sub

    Private Sub cmd_Vonalkoddal_Click(sender As Object, e As EventArgs) Handles cmd_Vonalkoddal.Click
        If Not FejlecOk(False) Then Exit Sub
        FejlecLetrehozasaVagyModositasa()
        If nPt_raktar_mozgas_fej_id <= 0 Then Exit Sub
        Dim f As New frm_M_UjBizonylatRogzitese_Vonalkoddal
        f.Text = ToolTip1.GetToolTip(cmd_Vonalkoddal)
        pt.ShowForm(f, f.ToolTip1, Me, Nothing, True, True)
        ' The grid is reloaded whatever the dialog result, since the barcode form may already have
        ' written lines.
        FillGrid()
    End Sub

    ''' <summary>
    ''' A kiválasztott tétel gyári számai: saját raktárból kiadáskor a forrás raktár készletén kell
    ''' lenniük, bevételezéskor a célraktárban még nem lehetnek (negatív mennyiségnél fordítva).
    ''' </summary>
    Private Sub cmd_GyariSzamokmegadasa_Click(sender As Object, e As EventArgs) Handles cmd_GyariSzamokmegadasa.Click
        ErrorProvider1.Clear()
        Dim nId As Integer = Usr_datagridview1.GetID("id")
        If nId <= 0 Then Exit Sub
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT pt_raktar_mozgas_tetel.[Mennyiség],pt_raktar_mozgas_tetel.[pt_t_tetel_id],pt_t_tetel.[Gyári szám használata] FROM pt_raktar_mozgas_tetel LEFT JOIN pt_t_tetel ON pt_t_tetel.[id]=pt_raktar_mozgas_tetel.[pt_t_tetel_id] WHERE pt_raktar_mozgas_tetel.[id]=? LIMIT 1", {nId})
        If dt.Rows.Count = 0 Then Exit Sub
        If Not pt.BVal(dt.Rows(0)("Gyári szám használata")) Then pt.SetError(sender, ErrorProvider1, pt_dic.x("Ez a tétel nem használ gyári számot.")) : Exit Sub

        Dim frm As New frm_x_GyariszamokFelsorolasaTetelhez
        frm.nPt_t_tetel_id = dt.Rows(0)("pt_t_tetel_id")
        ' The number of serial slots is the magnitude of the quantity. For example, a quantity of
        ' -3 gives 3 slots.
        frm.nMennyiseg = Math.Abs(pt.Sval(dt.Rows(0)("Mennyiség")))
        If rdo_SajatRaktar.Checked Then
            frm.nIrany = -1
            frm.nEbbenRaktarbanLetezniekellGyariszamnak_pt_t_raktarak_id = usrcmb_Forras.SelectedValue
        Else
            frm.nIrany = 1
            frm.nEbbenRaktarbanLetezniekellGyariszamnak_pt_t_raktarak_id = pt.Sval(cmb_CelRaktar.SelectedValue)
        End If
        ' A negative quantity reverses the direction. For example, an own-warehouse issue starts
        ' at -1 and becomes 1 for a quantity of -2.
        If pt.Sval(dt.Rows(0)("Mennyiség")) < 0 Then frm.nIrany = -frm.nIrany
        ' At most nMennyiseg stored serials are loaded, in insertion order. Slots beyond the
        ' stored ones stay Nothing.
        Dim dt1 As DataTable = pt.SQL.Sql2DataTableP("SELECT [Gyári szám] FROM pt_raktar_mozgas_tetel_gyariszam WHERE [pt_raktar_mozgas_tetel_id]=? ORDER BY [id] LIMIT ?", {nId, frm.nMennyiseg})
        ' The array is sized to the quantity, so the form always gets exactly nMennyiseg slots.
        ReDim frm.aGyariszamok(frm.nMennyiseg - 1)
        For n As Integer = 0 To dt1.Rows.Count - 1
            frm.aGyariszamok(n) = pt.Strim(dt1.Rows(n)("Gyári szám"))
        Next
        dt1.Dispose()
        If pt.ShowForm(frm, ToolTip1, Me, sender, True, True) = DialogResult.OK Then
            pt.SQL.BeginTransaction(Text)
            ' The line's serials are replaced as a whole: all old rows are deleted, then one row
            ' is inserted per array element, in a single transaction.
            pt.SQL.Add2TransactionP("DELETE FROM pt_raktar_mozgas_tetel_gyariszam WHERE [pt_raktar_mozgas_tetel_id]=?", {nId})
            For n As Integer = 0 To UBound(frm.aGyariszamok)
                pt.SQL.Add2TransactionP("INSERT INTO pt_raktar_mozgas_tetel_gyariszam SET [pt_raktar_mozgas_tetel_id]=?,[Gyári szám]=?", {nId, pt.Strim(frm.aGyariszamok(n))})
            Next
            pt.SQL.EndTransaction()
        End If
    End Sub

End Class
