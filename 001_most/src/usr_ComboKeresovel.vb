''' <summary>
''' Törzsadat választó: felirat, legördülő lista gépeléssel, kereső ablak (frm_ComboKeresovel_KereesAdatlap),
''' új felvitel és módosítás gomb. Az Ini mezőlistájának első mezője a megjelenített szöveg, az utolsó az azonosító.
''' </summary>
Public Class usr_ComboKeresovel

    ''' <summary>
    ''' Relayed from the combo only outside a reload; Ini raises it at most once itself, and only
    ''' when the selected id differs from the one before the reload.
    ''' </summary>
    Public Event SelectedValueChanged(sender As Object, e As EventArgs)
    ''' <summary>
    ''' When a handler is attached, the edit button hands editing over to it entirely and also
    ''' becomes visible for tables other than customers and items, but only the next time
    ''' GombokBeallitasa runs (property set or Ini).
    ''' </summary>
    Public Event KivalasztottSzerkesztese(nID As Integer)
    ''' <summary>
    ''' The argument is the typed text, and only when no list row is selected; otherwise it is
    ''' empty.
    ''' </summary>
    Public Event UjFelvitele(cEddigBegepelve As String)
    ''' <summary>
    ''' Raised when the volume dialog closes with OK; the first argument stays empty unless the
    ''' dialog's insert-into-note box is checked.
    ''' </summary>
    Public Event TerfogatVagyKobmeterMegadva(cMegjegyzeshez As String, nMennyiseg As Single)

    ''' <summary>A kiválasztáshoz beolvasott gyári szám; minden más kiválasztás üresre állítja.</summary>
    Public cKivalasztashozHasznaltGyariszam As String = ""
    ''' <summary>Ügyfél választásakor a NAV szerinti adószám ellenőrzés eredményét jelzi a feliraton.</summary>
    Public lNavEllenorzesSzukseges As Boolean = False

    ''' <summary>
    ''' Nothing until Ini runs; while it is Nothing, the search button does nothing and
    ''' TetelValaszto returns False.
    ''' </summary>
    Private aMezok() As String = Nothing
    Private cSqlTabla As String = ""
    Private cWhere As String = ""
    Private cOrderBy As String = ""
    Private lOsszes As Boolean = False
    Private lDistinct As Boolean = False
    ''' <summary>
    ''' The table bound to the combo; the SelectedValue setter scans its last column to find the row
    ''' for an id.
    ''' </summary>
    Private dtLista As DataTable = Nothing
    ''' <summary>
    ''' True while Ini rebinds the combo, so the intermediate selection changes are not relayed as
    ''' user changes.
    ''' </summary>
    Private lToltes As Boolean = False
    Private lKotelezo As Boolean = False
    Private lFelvitelMegengedett As Boolean = False
    Private lModositasMegengedett As Boolean = False
    ''' <summary>
    ''' Set only in Ini, so the volume button follows the stored setting as it was at the last
    ''' (re)load.
    ''' </summary>
    Private lTerfogatSzamitas As Boolean = False
    Private lUjLathato As Boolean = False
    Private lSzerkesztLathato As Boolean = False
    ''' <summary>
    ''' The customer whose note was last shown; Ini does not reset it, so reloading the same
    ''' customer does not show the note again.
    ''' </summary>
    Private nMegjelenitettUgyfel_id As Integer = 0

    Public Property Caption As String
        Get
            Return lbl_Kivalaszt.Text
        End Get
        Set(value As String)
            lbl_Kivalaszt.Text = value
        End Set
    End Property

    Public Overrides Property Text As String
        Get
            Return cmb_Kivalaszt.Text
        End Get
        Set(value As String)
            cmb_Kivalaszt.Text = value
        End Set
    End Property

    ''' <summary>Kötelező kiválasztás: a felirat félkövér.</summary>
    Public Property Kotelezo As Boolean
        Get
            Return lKotelezo
        End Get
        Set(value As Boolean)
            lKotelezo = value
            KotelezoJelolese()
        End Set
    End Property

    Private Sub KotelezoJelolese()
        ' Nothing: a felirat a vezérlő (és a szülő) betűtípusát követi.
        lbl_Kivalaszt.Font = Nothing
        If lKotelezo Then lbl_Kivalaszt.Font = New Font(Me.Font, FontStyle.Bold)
    End Sub

    Private Sub usr_ComboKeresovel_FontChanged(sender As Object, e As EventArgs) Handles Me.FontChanged
        KotelezoJelolese()
    End Sub

    Public Property FelvitelMegengedett As Boolean
        Get
            Return lFelvitelMegengedett
        End Get
        Set(value As Boolean)
            lFelvitelMegengedett = value
            GombokBeallitasa()
        End Set
    End Property

    Public Property ModositasMegengedett As Boolean
        Get
            Return lModositasMegengedett
        End Get
        Set(value As Boolean)
            lModositasMegengedett = value
            GombokBeallitasa()
        End Set
    End Property

    ''' <summary>A kiválasztott sor azonosítója (az Ini utolsó mezője); 0, ha nincs kiválasztva.</summary>
    Public Property SelectedValue As Integer
        Get
            If cmb_Kivalaszt.SelectedIndex < 0 OrElse IsNothing(cmb_Kivalaszt.SelectedValue) OrElse IsDBNull(cmb_Kivalaszt.SelectedValue) Then Return 0
            ' With no ValueMember in effect the combo reports the row view itself as value;
            ' treating that as 0 avoids converting a row to a number.
            If TypeOf cmb_Kivalaszt.SelectedValue Is DataRowView Then Return 0
            Return CInt(pt.Sval(cmb_Kivalaszt.SelectedValue))
        End Get
        Set(value As Integer)
            If IsNothing(dtLista) Then Exit Property
            Dim nIndex As Integer = -1
            Dim nOszlop As Integer = dtLista.Columns.Count - 1
            For i As Integer = 0 To dtLista.Rows.Count - 1
                ' Compared numerically through Sval and the first match wins; with lOsszes,
                ' setting 0 selects the " Összes" row at index 0, without it 0 finds nothing.
                If Not IsDBNull(dtLista.Rows(i)(nOszlop)) AndAlso pt.Sval(dtLista.Rows(i)(nOszlop)) = value Then
                    nIndex = i
                    Exit For
                End If
            Next
            cmb_Kivalaszt.SelectedIndex = nIndex
            ' Clearing the text keeps a stale typed or previous value from remaining visible when
            ' the id is not in the list.
            If nIndex = -1 Then cmb_Kivalaszt.Text = ""
        End Set
    End Property

    ''' <summary>
    ''' aMezok: a lekérdezett mezők ("[" jelet tartalmazó elem változatlanul kerül be), az első a
    ''' megjelenített szöveg, az utolsó az azonosító. cOrderBy üresen az első mező szerint rendez.
    ''' lOsszes: " Összes" sor 0 azonosítóval az elején. lKivalasztasMegtartasa: az újratöltés után
    ''' az addig kiválasztott azonosító maradjon kiválasztva, ha szerepel a listában.
    ''' </summary>
    Public Sub Ini(aMezok_() As String, cSqlTabla_ As String, Optional cWhere_ As String = "", Optional cOrderBy_ As String = "",
                   Optional lOsszes_ As Boolean = False, Optional lDistinct_ As Boolean = False, Optional lKivalasztasMegtartasa As Boolean = False)
        ' Read before the reload, both to restore the selection and to decide at the end whether
        ' the selected id actually changed.
        Dim nElozo As Integer = SelectedValue
        aMezok = aMezok_
        cSqlTabla = cSqlTabla_
        cWhere = pt.Strim(cWhere_)
        ' Stored already bracketed; since MezoSql leaves anything containing "[" unchanged,
        ' passing it back through Ini in Ujratoltes does not bracket it twice.
        cOrderBy = MezoSql(pt.Strim(cOrderBy_))
        lOsszes = lOsszes_
        lDistinct = lDistinct_

        Dim cSql As String = "SELECT " & IIf(lDistinct, "DISTINCT ", "")
        For i As Integer = 0 To UBound(aMezok)
            cSql &= MezoSql(aMezok(i)) & IIf(i < UBound(aMezok), ",", " ")
        Next
        cSql &= "FROM " & cSqlTabla & " "
        If cWhere <> "" Then cSql &= "WHERE " & cWhere & " "
        ' Example: fields {"Név","id"}, table t, no filter gives "SELECT [Név],[id] FROM t ORDER
        ' BY 1 ", where 1 means the first selected column, the displayed one.
        cSql &= "ORDER BY " & IIf(cOrderBy <> "", cOrderBy, "1") & " "

        lToltes = True
        Try
            dtLista = pt.SQL.Sql2DataTable(cSql, False, Nothing)
            If lOsszes And dtLista.Columns.Count > 0 Then
                Dim dr As DataRow = dtLista.NewRow()
                ' The display text is filled only for a string first column; the last column gets
                ' id 0, which SelectedValue and NincsKivalasztva treat as no selection.
                If dtLista.Columns(0).DataType Is GetType(String) Then dr(0) = " " & pt_dic.x("Összes")
                dr(dtLista.Columns.Count - 1) = 0
                dtLista.Rows.InsertAt(dr, 0)
            End If
            ' Detached first so the display and value members can be switched before the new table
            ' is bound.
            cmb_Kivalaszt.DataSource = Nothing
            ' Sikertelen lekérdezés (a hibát a Sql2DataTable már jelezte): üres lista.
            If dtLista.Columns.Count = 0 Then Exit Try
            cmb_Kivalaszt.DisplayMember = dtLista.Columns(0).ColumnName
            cmb_Kivalaszt.ValueMember = dtLista.Columns(dtLista.Columns.Count - 1).ColumnName
            cmb_Kivalaszt.DataSource = dtLista
            ' Only a positive previous id is restored; if it is no longer in the list, the setter
            ' leaves nothing selected.
            If lKivalasztasMegtartasa And nElozo > 0 Then
                SelectedValue = nElozo
            ElseIf lOsszes Then
                cmb_Kivalaszt.SelectedIndex = 0
            Else
                cmb_Kivalaszt.SelectedIndex = -1
                cmb_Kivalaszt.Text = ""
            End If
        Finally
            lToltes = False
        End Try

        ' Any reload forgets the serial number used for the previous selection.
        cKivalasztashozHasznaltGyariszam = ""
        lTerfogatSzamitas = TetelValaszto() AndAlso pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_TeruletEsTerfogatSzamitasBe", ""))
        GombokBeallitasa()
        ' This is the only change notification of a reload, since the combo's own events were
        ' muted by lToltes.
        If SelectedValue <> nElozo Then RaiseEvent SelectedValueChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>Hibajelzést tesz a feliratra és True-t ad, ha nincs kiválasztott sor (0 vagy az " Összes" sor is ilyen).</summary>
    Public Function NincsKivalasztva() As Boolean
        If SelectedValue > 0 Then Return False
        pt.SetError(lbl_Kivalaszt, ErrorProvider1, pt_dic.x("Nincs kiválasztva.") & " " & lbl_Kivalaszt.Text)
        Return True
    End Function

    ''' <summary>
    ''' Ügyfél listán a kiválasztott ügyfél megjegyzését mutatja, ha az ügyfél törzsében be van kapcsolva a
    ''' megjelenítése bizonylat készítésekor. lCsakHaValtozott: ugyanarra az ügyfélre ne jelenjen meg újra.
    ''' </summary>
    Public Sub UgyfelreBellitottSzovegMegjelenitese(lCsakHaValtozott As Boolean)
        If Not UgyfelValaszto() Then Exit Sub
        Dim nID As Integer = SelectedValue
        If nID <= 0 Then Exit Sub
        ' The check uses the id stored below, so the same customer's note appears once until
        ' another customer is shown.
        If lCsakHaValtozott And nID = nMegjelenitettUgyfel_id Then Exit Sub
        nMegjelenitettUgyfel_id = nID
        ' The id goes in as a ? parameter; no row comes back unless the customer has note display
        ' switched on.
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Számlázási név],[Megjegyzés] FROM pt_t_ugyfel WHERE [id]=? AND [Megjegyzés megjelenítése bizonylat készítésekor]=TRUE LIMIT 1", {nID}, False)
        If dt.Rows.Count = 1 AndAlso pt.Strim(dt.Rows(0)("Megjegyzés")) <> "" Then
            pt_MsgBox.MsgBox(pt.Strim(dt.Rows(0)("Megjegyzés")), MsgBoxStyle.Information, pt.Strim(dt.Rows(0)("Számlázási név")))
        End If
        dt.Dispose()
    End Sub

    Private Function MezoSql(cMezo As String) As String
        ' Example: "Név" becomes "[Név]", while "[a] & [b]" or an empty string passes through
        ' unchanged, so callers can supply expressions.
        If cMezo = "" Or InStr(cMezo, "[") > 0 Then Return cMezo
        Return "[" & cMezo & "]"
    End Function

    Private Function UgyfelValaszto() As Boolean
        Return cSqlTabla = "pt_v_t_ugyfel" Or cSqlTabla = "pt_t_ugyfel"
    End Function

    Private Function TetelValaszto() As Boolean
        If IsNothing(aMezok) Then Return False
        ' An item list is also recognised by its id field name, so views over other tables that
        ' return pt_t_tetel_id get the barcode lookup and item editing too.
        Return cSqlTabla = "pt_v_t_tetel" Or cSqlTabla = "pt_t_tetel" Or aMezok(UBound(aMezok)) = "pt_t_tetel_id"
    End Function

    Private Sub GombokBeallitasa()
        Dim lSajatKezeles As Boolean = UgyfelValaszto() Or TetelValaszto()
        ' A button appears only when it is allowed and something can handle it: the built-in
        ' customer/item handling or an attached event handler.
        lUjLathato = lFelvitelMegengedett And (lSajatKezeles Or UjFelviteleEvent IsNot Nothing)
        lSzerkesztLathato = lModositasMegengedett And (lSajatKezeles Or KivalasztottSzerkeszteseEvent IsNot Nothing)
        cmd_Uj.Visible = lUjLathato
        cmd_Szerkeszt.Visible = lSzerkesztLathato
        cmd_Szerkeszt.Enabled = lSzerkesztLathato
        cmd_Terfogat.Visible = lTerfogatSzamitas
        Elrendezes()
    End Sub

    ''' <summary>
    ''' A gombok jobbról balra sorakoznak, a lista a maradék szélességet kapja. A saját jelzőket nézi,
    ''' mert a Visible a még meg nem jelent szülő miatt hamisat adna.
    ''' </summary>
    Private Sub Elrendezes()
        Dim nX As Integer = Me.ClientSize.Width
        ' The two arrays are parallel and run from the right edge leftwards; the search button is
        ' always placed.
        Dim aLathato() As Boolean = {lTerfogatSzamitas, lSzerkesztLathato, lUjLathato, True}
        Dim aGombok() As Button = {cmd_Terfogat, cmd_Szerkeszt, cmd_Uj, cmd_Kereses}
        For i As Integer = 0 To UBound(aGombok)
            Dim cmd As Button = aGombok(i)
            If aLathato(i) Then
                nX -= cmd.Width
                cmd.Left = nX
                cmd.Top = cmb_Kivalaszt.Top - 1
            End If
        Next
        ' Example: width 300, only the 25-wide search button shown, combo Left 100: search at 275
        ' and combo width 275-100-2 = 173, never below 20.
        cmb_Kivalaszt.Width = Math.Max(nX - cmb_Kivalaszt.Left - 2, 20)
    End Sub

    Private Sub usr_ComboKeresovel_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Elrendezes()
    End Sub

    Private Sub usr_ComboKeresovel_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        cmb_Kivalaszt.Focus()
    End Sub

    Private Sub cmb_Kivalaszt_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_Kivalaszt.SelectedValueChanged
        ' Skips the notifications caused by Ini's rebinding.
        If lToltes Then Exit Sub
        cKivalasztashozHasznaltGyariszam = ""
        ' A real selection removes an earlier "not selected" or tax number error mark.
        If SelectedValue > 0 Then ErrorProvider1.Clear()
        RaiseEvent SelectedValueChanged(Me, e)
    End Sub

    Private Sub cmb_Kivalaszt_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmb_Kivalaszt.SelectionChangeCommitted
        KivalasztasVeglegesitve()
    End Sub

    ''' <summary>A felhasználó által végzett kiválasztás után: ügyfél megjegyzése és NAV ellenőrzés.</summary>
    Private Sub KivalasztasVeglegesitve()
        ' Only customer lists with an actual selection get the note and the tax number check.
        If Not UgyfelValaszto() Or SelectedValue <= 0 Then Exit Sub
        UgyfelreBellitottSzovegMegjelenitese(True)
        If Not lNavEllenorzesSzukseges Then Exit Sub
        ' Skipped in demo mode and when the issuer is not subject to NAV online invoicing.
        If pt.BVal(pt.lDemo) OrElse Not pt.SzamlakibocstoNavOnlineSzamlaAlanya() Then Exit Sub
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Számlázási ország],[Számlázási név],[Adószám] FROM pt_t_ugyfel WHERE [id]=? LIMIT 1", {SelectedValue}, False)
        If dt.Rows.Count = 1 Then
            Dim cUzenet As String = ""
            ' The label error is set only when the check fails and also returns a message text.
            If Not pt.UgyfelnevEsAdoszamKomplexEllenorzese(pt.Strim(dt.Rows(0)("Számlázási ország")), pt.Strim(dt.Rows(0)("Számlázási név")), pt.Strim(dt.Rows(0)("Adószám")), cUzenet, , , pt.BVal(pt.RegRead_AB("OnlineNav2018_AdoszaobvoZozesKikapcsolva", 0))) And cUzenet <> "" Then
                pt.SetError(lbl_Kivalaszt, ErrorProvider1, cUzenet)
            End If
        End If
        dt.Dispose()
    End Sub

    ''' <summary>
    ''' A begépelt szöveg feloldása: pontos egyezés a listában, tétel listán vonalkód vagy gyári szám alapján.
    ''' True, ha ennek eredményeként változott a kiválasztás.
    ''' </summary>
    Private Function BegepeltSzovegFeloldasa() As Boolean
        Dim cSzoveg As String = pt.Strim(cmb_Kivalaszt.Text)
        ' Resolution runs only for typed text that matches no selected row.
        If cSzoveg = "" Or cmb_Kivalaszt.SelectedIndex >= 0 Or IsNothing(dtLista) Then Return False
        ' FindStringExact ignores case, so "abc" selects a row shown as "ABC".
        Dim nIndex As Integer = cmb_Kivalaszt.FindStringExact(cSzoveg)
        If nIndex >= 0 Then
            cmb_Kivalaszt.SelectedIndex = nIndex
            KivalasztasVeglegesitve()
            Return True
        End If
        If Not TetelValaszto() Then Return False
        Dim lGyariszamos As Boolean = False
        Dim lGyariszamotOlvasott As Boolean = False
        ' The two Boolean flags are filled by the lookup call and tell whether a serial number was
        ' read.
        Dim nTetel_id As Integer = pt.Vonalkod2tetelId(cSzoveg, lGyariszamos, lGyariszamotOlvasott)
        If nTetel_id <= 0 Then Return False
        SelectedValue = nTetel_id
        ' The item may exist yet be filtered out of this list by the WHERE clause; then the setter
        ' selected nothing and the text was cleared.
        If SelectedValue <> nTetel_id Then Return False
        If lGyariszamotOlvasott Then cKivalasztashozHasznaltGyariszam = cSzoveg
        Return True
    End Function

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' Enter is consumed only when it changed the selection; otherwise it goes on normally, for
        ' example to the form's default button.
        If keyData = Keys.Enter AndAlso cmb_Kivalaszt.Focused AndAlso BegepeltSzovegFeloldasa() Then Return True
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub cmb_Kivalaszt_Leave(sender As Object, e As EventArgs) Handles cmb_Kivalaszt.Leave
        ' On leaving, typed text is resolved too; the result is not needed here.
        BegepeltSzovegFeloldasa()
    End Sub

    Private Sub cmd_Kereses_Click(sender As Object, e As EventArgs) Handles cmd_Kereses.Click
        If IsNothing(aMezok) Then Exit Sub
        Dim f As New frm_ComboKeresovel_KereesAdatlap
        f.aSqlMezok = aMezok
        f.cSqlTabla = cSqlTabla
        f.cWhere = cWhere
        f.cOrderBy = cOrderBy
        ' The search form gets the same fields, filter and order, so it offers the same rows as
        ' the list.
        If pt.ShowForm(f, f.ToolTip1, ParentForm, Me, True, True) = DialogResult.OK Then
            SelectedValue = f.nID
            KivalasztasVeglegesitve()
        End If
        cmb_Kivalaszt.Focus()
    End Sub

    Private Sub cmd_Uj_Click(sender As Object, e As EventArgs) Handles cmd_Uj.Click
        ' Typed text is passed on only when it does not already match a selected row.
        Dim cBegepelt As String = IIf(cmb_Kivalaszt.SelectedIndex < 0, pt.Strim(cmb_Kivalaszt.Text), "")
        ' Ha a hívó kezeli az új felvitelt, akkor csak ő.
        If UjFelviteleEvent IsNot Nothing Then
            RaiseEvent UjFelvitele(cBegepelt)
            Exit Sub
        End If
        Dim nUj_id As Integer = -1
        If UgyfelValaszto() Then
            ' nUj_id starts at -1 and Ujratoltes selects only a positive id, so a cancelled or
            ' id-less insert just reloads.
            If pt.t_UjUgyfelfelviteleVagyModositasa(ParentForm, , 0, cBegepelt, nUj_id) Then Ujratoltes(nUj_id)
        ElseIf TetelValaszto() Then
            If pt.frm_Main_ref.TetelekEsSzolgaltatasokTorzs(True, nUj_id, cBegepelt, False) = DialogResult.OK Then Ujratoltes(nUj_id)
        End If
    End Sub

    Private Sub cmd_Szerkeszt_Click(sender As Object, e As EventArgs) Handles cmd_Szerkeszt.Click
        ' NincsKivalasztva also puts the error mark on the label before leaving.
        If NincsKivalasztva() Then Exit Sub
        Dim nID As Integer = SelectedValue
        If KivalasztottSzerkeszteseEvent IsNot Nothing Then
            RaiseEvent KivalasztottSzerkesztese(nID)
            Exit Sub
        End If
        If UgyfelValaszto() Then
            If pt.t_UjUgyfelfelviteleVagyModositasa(ParentForm, pt_dic.x("Ügyfél adatainak módosítása"), nID) Then Ujratoltes(nID)
        ElseIf TetelValaszto() Then
            If pt.frm_Main_ref.TetelekEsSzolgaltatasokTorzs(False, nID, "", True) = DialogResult.OK Then Ujratoltes(nID)
        End If
    End Sub

    Private Sub Ujratoltes(nKivalasztando_id As Integer)
        ' The previous selection is not kept here because the caller's id is selected explicitly
        ' right after the reload.
        Ini(aMezok, cSqlTabla, cWhere, cOrderBy, lOsszes, lDistinct, False)
        If nKivalasztando_id > 0 Then
            SelectedValue = nKivalasztando_id
            ' Treated like a user selection; after editing the same customer the note is not
            ' repeated, since its id is still the last shown.
            KivalasztasVeglegesitve()
        End If
        cmb_Kivalaszt.Focus()
    End Sub

    Private Sub cmd_Terfogat_Click(sender As Object, e As EventArgs) Handles cmd_Terfogat.Click
        Dim f As New frm_x_TerfogatTeruletSzamitas_Adatlap
        If pt.ShowForm(f, f.ToolTip1, ParentForm, Nothing, True, False) = DialogResult.OK Then
            Dim cMegjegyzeshez As String = ""
            ' Sz*H*M alakban, a méret mértékegységével.
            If f.chk_BeszurasMegjegyzesbe.CheckState = CheckState.Checked Then
                ' "0.##" keeps at most two decimals and drops trailing zeros, using the current
                ' culture's separator: 2.50 gives "2.5", 1.234 gives "1.23", 2 gives "2".
                cMegjegyzeshez = Format(f.nud_Szelesseg.Value, "0.##") & "*" & Format(f.nud_Hosszusag.Value, "0.##") & "*" & Format(f.nud_Magassag.Value, "0.##") & " " & f.cmb_MeretMertekegyseg.Text
            End If
            ' The decimal result is narrowed to Single for the event argument.
            RaiseEvent TerfogatVagyKobmeterMegadva(cMegjegyzeshez, CSng(f.nud_Eredmeny.Value))
        End If
    End Sub

End Class
