''' <summary>
''' Egy számla kifizetéseinek nyilvántartása: az eddigi befizetések listája, új befizetés
''' rögzítése, téves befizetés törlése. Kimenő számlánál a pt_m_bizonylat_kifizetett_osszegek,
''' bejövő számlánál (cTabla_neve/cFej_Id_Mezo_neve megadásával) a
''' pt_bejovoszamla_kifizetett_osszegek táblába ír.
''' </summary>
Public Class frm_M_BizonylatMuveletek_SzamlaKifizetese
    ''' <summary>
    ''' The caller sets either this id or nPt_bejovoszamla_fej_id. The two name fields below decide
    ''' which one is used.
    ''' </summary>
    Public nPt_m_bizonylat_fej_id As Integer = 0
    Public nPt_bejovoszamla_fej_id As Integer = 0
    ''' <summary>
    ''' The defaults point at outgoing invoices. For incoming invoices, the caller overrides both
    ''' names.
    ''' </summary>
    Public cTabla_neve As String = "pt_m_bizonylat_kifizetett_osszegek"
    Public cFej_Id_Mezo_neve As String = "pt_m_bizonylat_fej_id"

    ''' <summary>
    ''' Chosen once in Load and then used by every query, insert and delete on this form.
    ''' </summary>
    Private nFejId As Integer = 0
    Private nBrutto As Double = 0
    ''' <summary>
    ''' Set only by a deletion. It makes Cancel return OK so the caller refreshes its list.
    ''' </summary>
    Private lModositva As Boolean = False

    ''' <summary>
    ''' A fej táblája a fej azonosító mező neve "_id" nélkül: pt_m_bizonylat_fej, pt_bejovoszamla_fej.
    ''' </summary>
    Private Function FejTablaNeve() As String
        Return pt.SLeft(cFej_Id_Mezo_neve, Len(cFej_Id_Mezo_neve) - 3)
    End Function

    Private Sub frm_M_BizonylatMuveletek_SzamlaKifizetese_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the exact name "pt_bejovoszamla_fej_id" selects the incoming id. Any other field
        ' name uses the outgoing id.
        nFejId = IIf(cFej_Id_Mezo_neve = "pt_bejovoszamla_fej_id", nPt_bejovoszamla_fej_id, nPt_m_bizonylat_fej_id)
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Bizonylat sorszám],[Pénznem],[Bizonylat bruttó érték] FROM " & FejTablaNeve() & " WHERE [id]=? LIMIT 1", {nFejId})
        ' If no header row is found, nBrutto stays 0 and the labels keep their design-time text.
        If dt.Rows.Count = 1 Then
            nBrutto = pt.Sval(dt.Rows(0)("Bizonylat bruttó érték"))
            lbl_Sorszam.Text = pt_dic.x("Sorszám") & ": " & pt.Strim(dt.Rows(0)("Bizonylat sorszám"))
            lbl_Penznem.Text = pt.Strim(dt.Rows(0)("Pénznem"))
        End If
        dtp_Datum.Value = pt.Snow(True)
        Frissites()
        ' The default amount is the remaining balance, clamped to the control's range. Example:
        ' gross 12000 with 5000 paid proposes 7000. An amount above Maximum is cut to Maximum.
        nud_Osszeg.Value = Math.Max(nud_Osszeg.Minimum, Math.Min(nud_Osszeg.Maximum, CDec(nBrutto - EddigKifizetve())))
    End Sub

    Private Function EddigKifizetve() As Double
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT SUM([Kifizetett összeg]) FROM " & cTabla_neve & " WHERE [" & cFej_Id_Mezo_neve & "]=?", {nFejId})
        Return pt.Sval(dt.Rows(0)(0))
    End Function

    Private Sub Frissites()
        ' nFejId is an Integer, so it is concatenated into the query as a number.
        pt.Sql2Datagrid("SELECT [Kifizetetés dátuma],[Kifizetett összeg],[id] FROM " & cTabla_neve & " WHERE [" & cFej_Id_Mezo_neve & "]=" & nFejId & " ORDER BY [Kifizetetés dátuma],[id]", grd_Kifizetesek, Nothing, True)
        Dim nKifizetve As Double = EddigKifizetve()
        lbl_Ertekek.Text = pt_dic.x("Bruttó érték") & ": " & pt.PenzKiir(nBrutto, True) & "   " & pt_dic.x("Kifizetve") & ": " & pt.PenzKiir(nKifizetve, True) & "   " & pt_dic.x("Hátralék") & ": " & pt.PenzKiir(nBrutto - nKifizetve, True)
    End Sub

    Private Sub lnk_KifizetesTorlese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_KifizetesTorlese.LinkClicked
        Dim nId As Integer = pt.GridId(grd_Kifizetesek)
        If nId <= 0 Then Exit Sub
        If pt_MsgBox.MsgBox(pt_dic.x("Kijelölt kifizetés törlése?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        ' The header id is also in the WHERE clause, so only a payment belonging to this document
        ' can be removed.
        pt.SQL.Sql2ExecuteP("DELETE FROM " & cTabla_neve & " WHERE [id]=? AND [" & cFej_Id_Mezo_neve & "]=?", {nId, nFejId})
        lModositva = True
        Frissites()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' Ha törlés történt, a hívó listáját frissíteni kell.
        Me.DialogResult = IIf(lModositva, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        ' A zero payment is rejected before anything is written.
        If nud_Osszeg.Value = 0 Then
            pt.SetError(nud_Osszeg, ErrorProvider1, pt_dic.x("Nem lehet nulla!"))
            Exit Sub
        End If
        pt.SQL.Sql2ExecuteP("INSERT INTO " & cTabla_neve & " SET [" & cFej_Id_Mezo_neve & "]=?,[Kifizetett összeg]=?,[Kifizetetés dátuma]=?",
                           {nFejId, nud_Osszeg.Value, dtp_Datum.Value.Date}, False, -1, True, 60, -1, "", "id")
        ' A kifizetett kimenő számla fizetési emlékeztetője törlődik.
        If cFej_Id_Mezo_neve = "pt_m_bizonylat_fej_id" AndAlso Math.Round(nBrutto - EddigKifizetve(), 2) = 0 Then pt.Bizonylathoz_EmlekeztetoTorlese(nFejId)
        ' After an insert, OK is always returned so the caller reloads its data.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
