''' <summary>
''' Egy készlet sor (pt_raktar_keszlet) lejárati dátum / LOT szám szerinti megbontásának
''' szerkesztése (pt_raktar_keszlet_lejaratidatum). A sorok összege nem lehet több a készletnél.
''' A módosítások azonnal az adatbázisba kerülnek.
''' </summary>
Public Class frm_R_Keszlet_LejaratiDatumokSzerkesztese

    ''' <summary>
    ''' Set by the caller before the form is shown, and every query here filters on it. If it is
    ''' left at 0, Load finds no row, nKeszlet stays 0, and Hibas then rejects any positive
    ''' quantity.
    ''' </summary>
    Public nPt_raktar_keszlet_id As Integer = 0
    ''' <summary>
    ''' The stock quantity is read once in Load and used as the ceiling in Hibas. Later saves do not
    ''' re-read it.
    ''' </summary>
    Private nKeszlet As Decimal = 0

    Private Sub frm_R_Keszlet_LejaratiDatumokSzerkesztese_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.CancelButton = cmd_Bezaras
        dtp_LejaratiDatum.ShowCheckBox = True
        nud_Mennyiseg.DecimalPlaces = pt.nMennyisegTizedeseinekSzáma
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Megnevezés],[Cikkszám],[Raktár elnevezése],[Mennyiség] FROM pt_v_raktar_keszlet WHERE [id]=? LIMIT 1", {nPt_raktar_keszlet_id}, False)
        ' With no matching stock row the form keeps its defaults and Frissites is never called, so
        ' the grid stays empty.
        If dt.Rows.Count = 0 Then Exit Sub
        lbl_Tetel.Text = pt.Strim(dt.Rows(0)("Megnevezés")) & IIf(pt.Strim(dt.Rows(0)("Cikkszám")) = "", "", " (" & pt.Strim(dt.Rows(0)("Cikkszám")) & ")") & " - " & pt.Strim(dt.Rows(0)("Raktár elnevezése"))
        nKeszlet = pt.Sval(dt.Rows(0)("Mennyiség"))
        Frissites()
    End Sub

    ''' <summary>
    ''' Sums the quantities of this stock row's split rows, leaving out the row whose id is
    ''' nKihagyottId. COALESCE returns 0 when there are no rows, so dt.Rows(0)(0) always holds a
    ''' number.
    ''' </summary>
    Private Function Osszeg(nKihagyottId As Integer) As Decimal
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT COALESCE(SUM([Mennyiség]),0) FROM pt_raktar_keszlet_lejaratidatum WHERE [pt_raktar_keszlet_id]=? AND [id]<>?", {nPt_raktar_keszlet_id, nKihagyottId}, False)
        Return pt.Sval(dt.Rows(0)(0))
    End Function

    Private Sub Frissites()
        ' The id column is loaded so that GetID("id") can read the selected row. Each write calls
        ' Frissites, so the grid and the label total always reflect the stored rows.
        Usr_datagridview1.Adatfeltoltes("SELECT [Lejárati dátum],[LOT szám],[Mennyiség],[id] FROM pt_raktar_keszlet_lejaratidatum WHERE [pt_raktar_keszlet_id]=" & nPt_raktar_keszlet_id & " ORDER BY [Lejárati dátum],[LOT szám]", Nothing, "", Nothing, Nothing, "", "", "", "", True)
        lbl_Osszesen.Text = pt_dic.x("Készlet mennyiség") & ": " & pt.SqlSzam(nKeszlet) & "   " & pt_dic.x("Lejárati dátumhoz / LOT számhoz rendelve") & ": " & pt.SqlSzam(Osszeg(0))
    End Sub

    ''' <summary>
    ''' Selecting a row copies its stored values into the editor fields, so Modify starts from them.
    ''' A null date only unchecks the picker and keeps its previous Value.
    ''' </summary>
    Private Sub Usr_datagridview1_AktualiSorMegvaltozott() Handles Usr_datagridview1.AktualiSorMegvaltozott
        Dim nId As Integer = Usr_datagridview1.GetID("id")
        If nId <= 0 Then Exit Sub
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT * FROM pt_raktar_keszlet_lejaratidatum WHERE [id]=? LIMIT 1", {nId}, False)
        If dt.Rows.Count = 0 Then Exit Sub
        If IsDBNull(dt.Rows(0)("Lejárati dátum")) Then
            dtp_LejaratiDatum.Checked = False
        Else
            dtp_LejaratiDatum.Value = dt.Rows(0)("Lejárati dátum")
            dtp_LejaratiDatum.Checked = True
        End If
        txt_LotSzam.Text = pt.Strim(dt.Rows(0)("LOT szám"))
        pt.NudSetValue(nud_Mennyiseg, CDbl(pt.Sval(dt.Rows(0)("Mennyiség"))))
    End Sub

    ''' <summary>
    ''' Insert passes 0 and Modify passes the edited row's id, so the edited row's old quantity is
    ''' not counted twice. Example: stock 10 with rows of 4 and 5. Changing the 5 to 6 checks
    ''' 4+6=10, which is allowed. Inserting 2 checks 9+2=11, which is rejected.
    ''' </summary>
    Private Function Hibas(nKihagyottId As Integer) As Boolean
        ErrorProvider1.Clear()
        If nud_Mennyiseg.Value <= 0 Then
            pt.SetError(nud_Mennyiseg, ErrorProvider1, pt_dic.x("A mennyiség nem lehet nulla."))
            Return True
        End If
        ' A row must be identified by a date, a LOT number, or both.
        If Not dtp_LejaratiDatum.Checked And pt.Strim(txt_LotSzam.Text) = "" Then
            pt.SetError(txt_LotSzam, ErrorProvider1, pt_dic.x("Lejárati dátum vagy LOT szám megadása szükséges."))
            Return True
        End If
        If Osszeg(nKihagyottId) + nud_Mennyiseg.Value > nKeszlet Then
            pt.SetError(nud_Mennyiseg, ErrorProvider1, pt_dic.x("A lejárati dátumokhoz rendelt mennyiség nem lehet több a készletnél."))
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' The order of these three placeholders must match the first three values built in
    ''' SetReszErtekei.
    ''' </summary>
    Private Const cSetResz As String = "[Lejárati dátum]=?,[LOT szám]=?,[Mennyiség]=?"

    ''' <summary>A cSetResz helyeire kötendő értékek, a végén a további értékekkel.</summary>
    Private Function SetReszErtekei(ParamArray aTovabbi() As Object) As Object()
        ' An unchecked picker stores DBNull, and a checked one stores only the date part. The
        ' extra values are appended after the three: the stock id for INSERT, or the row id for
        ' the UPDATE WHERE clause.
        Return New Object() {IIf(dtp_LejaratiDatum.Checked, dtp_LejaratiDatum.Value.Date, DBNull.Value), pt.Strim(txt_LotSzam.Text), nud_Mennyiseg.Value}.Concat(aTovabbi).ToArray
    End Function

    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        If Hibas(0) Then Exit Sub
        pt.SQL.Sql2ExecuteP("INSERT INTO pt_raktar_keszlet_lejaratidatum SET " & cSetResz & ",[pt_raktar_keszlet_id]=?", SetReszErtekei(nPt_raktar_keszlet_id), False, -1, True, 60, -1, "", "id")
        Frissites()
    End Sub

    Private Sub cmd_Modositas_Click(sender As Object, e As EventArgs) Handles cmd_Modositas.Click
        Dim nId As Integer = Usr_datagridview1.GetID("id")
        If nId <= 0 Then
            pt.SetError(cmd_Modositas, ErrorProvider1, pt_dic.x("Nincs kijelölve egyetlen sor sem."))
            Exit Sub
        End If
        If Hibas(nId) Then Exit Sub
        pt.SQL.Sql2ExecuteP("UPDATE pt_raktar_keszlet_lejaratidatum SET " & cSetResz & " WHERE [id]=?", SetReszErtekei(nId), False, -1, True, 60, -1, "", "id")
        Frissites()
    End Sub

    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        ErrorProvider1.Clear()
        Dim nId As Integer = Usr_datagridview1.GetID("id")
        If nId <= 0 Then
            pt.SetError(cmd_Torles, ErrorProvider1, pt_dic.x("Nincs kijelölve egyetlen sor sem."))
            Exit Sub
        End If
        ' Any answer other than Yes leaves the row in place.
        If pt_MsgBox.MsgBox(pt_dic.x("Biztosan törli a kijelölt sort?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        pt.SQL.Sql2ExecuteP("DELETE FROM pt_raktar_keszlet_lejaratidatum WHERE [id]=?", {nId}, False, -1, True, 60, -1, "", "id")
        Frissites()
    End Sub

    Private Sub cmd_Bezaras_Click(sender As Object, e As EventArgs) Handles cmd_Bezaras.Click
        ' The form returns OK even when nothing changed, since every edit was already stored.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
