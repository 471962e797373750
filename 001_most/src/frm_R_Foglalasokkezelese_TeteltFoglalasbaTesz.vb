''' <summary>
''' Gyártáshoz hiányzó alapanyag (tétel) lefoglalása a vevői rendelés sorához: a raktár a tétel
''' szabad készlettel rendelkező raktárai közül választható, a mennyiség alapból a szükséges, de
''' legfeljebb a szabad készlet. A foglalás a pt_gy_keszlet_foglalas táblába kerül.
''' </summary>
Public Class frm_R_Foglalasokkezelese_TeteltFoglalasbaTesz

    Public nPt_t_ugyfel_id As Integer = 0
    Public nPt_t_tetel_id As Integer = 0
    ''' <summary>
    ''' Declared as Integer, so the required quantity is a whole number even though the quantity box
    ''' may allow decimals.
    ''' </summary>
    Public nSzuksegesFoglalasbaMennyiseg As Integer = 0
    Public nVevoiRendeles_pt_m_bizonylat_tetel_id As Integer = 0

    Private Sub frm_R_Foglalasokkezelese_TeteltFoglalasbaTesz_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbl_Tetel.Text = pt_dic.x("Tétel") & ": " & pt.Id2Megnevezes(nPt_t_tetel_id, "pt_t_tetel", "Megnevezés") & "   " & pt_dic.x("Szükséges mennyiség") & ": " & nSzuksegesFoglalasbaMennyiseg
        lbl_Ugyfel.Text = pt_dic.x("Ügyfél") & ": " & pt.Id2Megnevezes(nPt_t_ugyfel_id, "pt_t_ugyfel", "Számlázási név")
        nud_Mennyiseg.DecimalPlaces = pt.nMennyisegTizedeseinekSzáma
        dtp_LefoglalvaEddig.Value = frm_R_Foglalasokkezelese.AlapertelmezettFoglalasVege()
        ' Only warehouses with positive free stock are listed. They are ordered by the automatic
        ' reservation order, so the first row is the preferred warehouse and drives the first
        ' suggestion.
        Usr_datagridview1.Adatfeltoltes("SELECT [Raktár elnevezése],[Mennyiség],[Szabad mennyiség],[pt_t_raktarak_id],[id] FROM pt_v_raktar_keszlet WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id & " AND [Szabad mennyiség]>0 ORDER BY [Automata foglalás sorrend],[Raktár elnevezése]", Nothing, "", Nothing, Nothing, "", "", "", "", True)
        MennyisegJavaslat()
    End Sub

    Private Function SzabadMennyiseg() As Decimal
        Return pt.Sval(Usr_datagridview1.GetCellaSzoveg("Szabad mennyiség", True))
    End Function

    Private Sub MennyisegJavaslat()
        ' Suggests the smaller of the needed and free quantities, never below 0. For example,
        ' needing 10 with 4 free gives 4, and needing 3 with 4 free gives 3.
        pt.NudSetValue(nud_Mennyiseg, Math.Max(0, Math.Min(nSzuksegesFoglalasbaMennyiseg, SzabadMennyiseg())))
    End Sub

    Private Sub Usr_datagridview1_AktualiSorMegvaltozott() Handles Usr_datagridview1.AktualiSorMegvaltozott
        ' Moving to another warehouse row overwrites any quantity the user typed with a new
        ' suggestion.
        MennyisegJavaslat()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        ' Covers the case where the grid offers no usable row, which happens when no warehouse has
        ' free stock.
        Dim nRaktar As Integer = Usr_datagridview1.GetID("pt_t_raktarak_id")
        If nRaktar <= 0 Then
            pt.SetError(Usr_datagridview1, ErrorProvider1, pt_dic.x("Nincs kiválasztva raktár (a tételből egyik raktárban sincs szabad készlet)."))
            Exit Sub
        End If
        If nud_Mennyiseg.Value <= 0 Then
            pt.SetError(nud_Mennyiseg, ErrorProvider1, pt_dic.x("A mennyiség nem lehet nulla."))
            Exit Sub
        End If
        ' For example, with 4 free and 6 entered, saving is rejected unless the setting allows
        ' reserving beyond free stock.
        If nud_Mennyiseg.Value > SzabadMennyiseg() And Not frm_R_Foglalasokkezelese.KeszletenFelulFoglalhato() Then
            pt.SetError(nud_Mennyiseg, ErrorProvider1, pt_dic.x("A foglalandó mennyiség több a szabad készletnél."))
            Exit Sub
        End If
        ' A kiajánlott ár és pénznem a vevői rendelés soráé.
        Dim nAr As Decimal = 0
        ' If the order line is not found, the price stays 0 and the default currency is used.
        Dim cPenznem As String = pt.AlapertelmezettPenznem()
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Tétel nettó egységár],[Pénznem] FROM pt_v_m_bizonylat_tetel WHERE [id]=? LIMIT 1", {nVevoiRendeles_pt_m_bizonylat_tetel_id}, False)
        If dt.Rows.Count = 1 Then
            nAr = pt.Sval(dt.Rows(0)("Tétel nettó egységár"))
            cPenznem = pt.Strim(dt.Rows(0)("Pénznem"))
        End If
        Dim aFoglalas As New List(Of Object)
        ' Runs as a single statement outside any transaction. The order line id is linked, the
        ' vehicle id stays 0, and an empty note is replaced by a fixed text.
        pt.SQL.Sql2ExecuteP(frm_R_Foglalasokkezelese.FoglalasSql(aFoglalas, nPt_t_tetel_id, nRaktar, nud_Mennyiseg.Value, nPt_t_ugyfel_id, dtp_LefoglalvaEddig.Value, nAr, cPenznem,
                                                                 IIf(pt.Strim(txt_Megjegyzes.Text) = "", pt_dic.x("Gyártáshoz szükséges alapanyag foglalása"), txt_Megjegyzes.Text), nVevoiRendeles_pt_m_bizonylat_tetel_id), aFoglalas.ToArray, False, -1, True, 60, -1, "", "id")
        pt_webaruhaz_illesztes.TetelMennyisegBeallitasWeben({nPt_t_tetel_id}, False)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
