''' <summary>
''' A törzskarbantartó (frm_t_Torzskarbantarto) adatlapja. A beviteli mezőket a hívó
''' Formepites_Fules-e rakja fel a k_mind alapján ("input_" &amp; index nevű vezérlők). Az adatlap
''' betölti a rekordot (nID, másolásnál nID_klone), ellenőriz, és Rendben-re maga menti a nézet
''' (cSqlTableName) mögötti táblába; felvitelnél az új rekord azonosítója az nLastInsertedId.
''' </summary>
Public Class frm_t_Torzskarbantarto_Adatlap

    ''' <summary>
    ''' Holds -1 until the caller sets it. A value above 0 means an existing record is loaded and
    ''' then updated. A value of 0 or below means a new record. The value 1 also disables fields
    ''' flagged lNemModosithatoMezoHaIdEgyenloEgy.
    ''' </summary>
    Public nID As Integer = -1
    ''' <summary>
    ''' Load uses this id only when nID is not positive. The fields are then filled from that
    ''' record, but because nID stays 0 or below, saving inserts a new row.
    ''' </summary>
    Public nID_klone As Integer = 0
    ''' <summary>
    ''' Set by cmd_Rendben_Click. Plain and group updates set it to nID. Plain and versioned inserts
    ''' set it to the new row's id. The cross-reference and "Alapértelmezett" steps also use it as
    ''' the record id.
    ''' </summary>
    Public nLastInsertedId As Integer = 0
    ''' <summary>
    ''' Load reads from this view name. pt.View2TableName turns it into the table that saving writes
    ''' to. The value "pt_v_t_tetel" also turns on the cross-reference loading and saving.
    ''' </summary>
    Public cSqlTableName As String = ""
    ''' <summary>
    ''' On a plain insert this text is appended as one more SET item, without parameters. A
    ''' non-empty value therefore has to be a complete "[column]=value" fragment.
    ''' </summary>
    Public cSqlTableName_InsertInto As String = ""
    ''' <summary>
    ''' In group mode only fields whose "chk_modositasra_jelolve_" box is ticked are saved, and to
    ''' every row selected in the owner grid. Unique checks, booking checks, language fields,
    ''' cross-references and the single-default rule are skipped.
    ''' </summary>
    Public lCsoportosModositas As Boolean = False
    ''' <summary>
    ''' Shown compares this text with cText through MezoIndex. An empty string leaves the focus
    ''' where the form puts it.
    ''' </summary>
    Public cFocustTegyeErreMezore As String = ""
    ''' <summary>
    ''' Element i belongs to the control named "input_" &amp; i. When it is Nothing, both Load and
    ''' Rendben return at once.
    ''' </summary>
    Public k_mind() As frm_t_Torzskarbantarto.FormInputElem = Nothing

    ''' <summary>
    ''' Stays False while Load fills the controls, so the price and VAT handlers do nothing during
    ''' loading. Ar_ValueChanged also sets it to False for a moment so that writing the partner
    ''' field does not start a second recalculation.
    ''' </summary>
    Private lBetoltve As Boolean = False
    ''' <summary>
    ''' Maps each net field to its gross field. dBruttoNetto holds the same pairs reversed, so
    ''' Ar_ValueChanged can tell from the sender alone which way to convert.
    ''' </summary>
    Private ReadOnly dNettoBrutto As New Dictionary(Of NumericUpDown, NumericUpDown)
    Private ReadOnly dBruttoNetto As New Dictionary(Of NumericUpDown, NumericUpDown)
    ''' <summary>
    ''' Set in Load to the combo whose id target is pt_t_afakulcs_id. If several match, the last one
    ''' wins. It stays Nothing when the form has no VAT list, and AfaKulcs then returns -1.
    ''' </summary>
    Private cmbAfa As ComboBox = Nothing

    Private Function InputElem(i As Integer) As Control
        ' Searches all child controls recursively, including tab pages and containers. It returns
        ' the first match, or Nothing when no control has that name.
        Dim a() As Control = Me.Controls.Find("input_" & CStr(i), True)
        If a.Length = 0 Then Return Nothing
        Return a(0)
    End Function

    ''' <summary>
    ''' Compares cText exactly, so case matters. It returns the first matching index, or -1 when
    ''' nothing matches or k_mind is Nothing.
    ''' </summary>
    Private Function MezoIndex(cText As String) As Integer
        If IsNothing(k_mind) Then Return -1
        For i As Integer = 0 To UBound(k_mind)
            If k_mind(i).cText = cText Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' A választó azonosítójának célmezője. A hívók egy FormInputElem-et töltenek újra mezőről mezőre, így
    ''' egy későbbi választó a korábbi célmezőjét is örökölheti (pl. a tételtörzs Pénznem mezője, amelynek
    ''' listája azonosító nélküli): a cél csak a lista saját táblájának azonosítója lehet, különben a szöveg mentődik.
    ''' </summary>
    Private Function IdCel(i As Integer) As String
        ' When the target is empty, or the field has no SQL command, the target is returned
        ' unchanged. Example: target "pt_t_afakulcs_id" with a command whose table name is
        ' "pt_t_afakulcs" ends with "pt_t_afakulcs" & "_id", so it is kept. Any other table gives
        ' "", and callers then load and save the displayed text instead.
        Dim cIdMezo As String = pt.Strim(k_mind(i).cComboBox_SqlIdCel)
        If cIdMezo = "" OrElse pt.Strim(k_mind(i).cComboBox_SqlCommand) = "" Then Return cIdMezo
        Return IIf(cIdMezo.EndsWith(pt.SQL.TablaNeve(k_mind(i).cComboBox_SqlCommand) & "_id"), cIdMezo, "")
    End Function

    Private Sub frm_t_Torzskarbantarto_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ErrorProvider1.Clear()
        If IsNothing(k_mind) Then Exit Sub
        ' Meglévő rekordnál nincs nyitó készlet (a Modositas az nID-t a felépítés után adja meg).
        If nID > 0 AndAlso TabControl1.TabPages.Contains(tp_KeszletMegadasaUjTetelFelvitelekor) Then TabControl1.TabPages.Remove(tp_KeszletMegadasaUjTetelFelvitelekor)

        ' Monón a letiltott (csak olvasható) adatkötött választó lista nélkül marad, bár az adatforrása él: újrakötés.
        For i As Integer = 0 To UBound(k_mind)
            ' Skips controls that are not combos, have no data source, already list items, or
            ' whose bound source is empty. Only bound combos that show nothing are rebuilt.
            Dim cmb As ComboBox = TryCast(InputElem(i), ComboBox)
            If IsNothing(cmb) OrElse IsNothing(cmb.DataSource) OrElse cmb.Items.Count > 0 OrElse cmb.BindingContext(cmb.DataSource).Count = 0 Then Continue For
            Dim ds As Object = cmb.DataSource, cDm As String = cmb.DisplayMember, cVm As String = cmb.ValueMember
            ' Clearing DataSource and assigning it again, with the display and value members
            ' restored first, makes the combo rebuild its item list from the same source.
            cmb.DataSource = Nothing : cmb.DisplayMember = cDm : cmb.ValueMember = cVm : cmb.DataSource = ds
        Next

        ' Loads the edited record when nID is positive, otherwise the clone source. When both are
        ' 0 or below, the list defaults are applied instead.
        Dim nBetoltendo As Integer = IIf(nID > 0, nID, nID_klone)
        If nBetoltendo > 0 Then
            ' If the query does not return exactly one row, the controls keep their built state,
            ' and no defaults are applied either.
            Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT * FROM " & cSqlTableName & " WHERE [id]=? LIMIT 1", {nBetoltendo}, False)
            If dt.Rows.Count = 1 Then
                For i As Integer = 0 To UBound(k_mind)
                    ErtekBetoltese(i, dt)
                Next
                ' The same TabPage2 and "ENG" conditions decide whether Rendben saves the language
                ' fields, so loading and saving stay matched.
                If Not TabPage2.IsDisposed AndAlso dt.Columns.Contains("ENG") Then pt.Dt2IdegenNyelvuMezok(dt, Usr_NyelvfuggoSzovegekBekerese1)
            End If
            ' Uses nBetoltendo, so a clone also copies the source item's cross-references. Rendben
            ' then saves them under the new id.
            If cSqlTableName = "pt_v_t_tetel" And Not lCsoportosModositas Then KeresztreferenciakBetoltese(nBetoltendo)
        Else
            For i As Integer = 0 To UBound(k_mind)
                AlapertekBeallitasa(i)
            Next
        End If

        ' Runs for both new and loaded records. It hides, disables and wires the controls only
        ' after their values are set.
        For i As Integer = 0 To UBound(k_mind)
            Dim c As Control = InputElem(i)
            If IsNothing(c) Then Continue For
            If k_mind(i).lNemModosithatoMezoHaIdEgyenloEgy And nID = 1 Then c.Enabled = False
            ' Az adatlapon rejtett mező vezérlője is elkészül (értéke olvasható), de nem látszik.
            ' Az "id" mező (a kulcs) vezérlője is elkészül (cKontroll nélkül MaskedTextBox), de nem látszik és nem mentődik.
            If k_mind(i).lElrejteniAdatlapon Or UCase(k_mind(i).cText) = "ID" Then c.Visible = False
            ' The VAT combo is recognised by its id target, not by its caption. Its change event
            ' recalculates every gross price from its net price.
            If TypeOf c Is ComboBox AndAlso pt.Strim(k_mind(i).cComboBox_SqlIdCel) = "pt_t_afakulcs_id" Then
                cmbAfa = c
                AddHandler cmbAfa.SelectedIndexChanged, AddressOf Afa_SelectedIndexChanged
            End If
            ' An item picker is wired so that choosing an item copies that item's VAT rate, but
            ' only while the VAT combo is disabled.
            If TypeOf c Is usr_ComboKeresovel AndAlso pt.Strim(k_mind(i).cComboBox_SqlIdCel) = "pt_t_tetel_id" Then
                AddHandler CType(c, usr_ComboKeresovel).SelectedValueChanged, AddressOf Tetel_SelectedValueChanged
            End If
        Next
        ' Price pairs are wired after all values are loaded. lBetoltve turns on only afterwards,
        ' so loading the prices caused no recalculation.
        ArParokIni()
        lBetoltve = True
    End Sub

    Private Sub frm_t_Torzskarbantarto_Adatlap_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Runs on Shown, after Load. A field that is hidden, disabled or missing is quietly
        ' ignored.
        If cFocustTegyeErreMezore = "" Then Exit Sub
        Dim i As Integer = MezoIndex(cFocustTegyeErreMezore)
        If i < 0 Then Exit Sub
        Dim c As Control = InputElem(i)
        If IsNothing(c) OrElse Not c.Enabled OrElse Not c.Visible Then Exit Sub
        LapraLep(c)
        c.Focus()
    End Sub

    Private Sub LapraLep(c As Control)
        ' Walks up the parent chain to the first TabPage owned by TabControl1 and selects it.
        ' Pages of any other tab control are passed over. A control outside TabControl1 changes
        ' nothing.
        Dim p As Control = c.Parent
        Do Until IsNothing(p)
            If TypeOf p Is TabPage AndAlso TabControl1.TabPages.Contains(p) Then
                TabControl1.SelectedTab = p
                Exit Do
            End If
            p = p.Parent
        Loop
    End Sub

    ''' <summary>A nézet sorából az i. mező vezérlőjébe tölti az értéket (azonosítós választónál az id-t).</summary>
    Private Sub ErtekBetoltese(i As Integer, dt As DataTable)
        Dim c As Control = InputElem(i)
        If IsNothing(c) Then Exit Sub
        Dim r As DataRow = dt.Rows(0)
        Dim cMezo As String = k_mind(i).cText
        Dim cIdMezo As String = IdCel(i)

        ' An address spans four view columns named field & " ország", " irányítószám", "
        ' település" and " cím". Each is filled only if its column exists.
        If TypeOf c Is usr_CimAdat Then
            Dim ca As usr_CimAdat = c
            If dt.Columns.Contains(cMezo & " ország") Then ca.txt_Orszag.Text = pt.Strim(r(cMezo & " ország"))
            If dt.Columns.Contains(cMezo & " irányítószám") Then ca.txt_Iranyitoszam.Text = pt.Strim(r(cMezo & " irányítószám"))
            If dt.Columns.Contains(cMezo & " település") Then ca.txt_Telepules.Text = pt.Strim(r(cMezo & " település"))
            If dt.Columns.Contains(cMezo & " cím") Then ca.txt_Cim.Text = pt.Strim(r(cMezo & " cím"))
        ElseIf TypeOf c Is usr_ComboKeresovel Then
            Dim u As usr_ComboKeresovel = c
            ' The id column wins when it is in the row. Otherwise the picker is matched by the
            ' text column.
            If cIdMezo <> "" AndAlso dt.Columns.Contains(cIdMezo) Then
                u.SelectedValue = CInt(pt.Sval(r(cIdMezo)))
            ElseIf dt.Columns.Contains(cMezo) Then
                u.Text = pt.Strim(r(cMezo))
            End If
        ElseIf TypeOf c Is ComboBox Then
            Dim cmb As ComboBox = c
            ' The id is selected only when the combo is bound. If that id is not in the list,
            ' SelectedIndex stays below 0, and the combo falls back to an exact match on the
            ' stored display text.
            If cIdMezo <> "" AndAlso dt.Columns.Contains(cIdMezo) AndAlso Not IsNothing(cmb.DataSource) Then
                cmb.SelectedValue = CInt(pt.Sval(r(cIdMezo)))
                If cmb.SelectedIndex < 0 AndAlso dt.Columns.Contains(cMezo) Then cmb.SelectedIndex = cmb.FindStringExact(pt.Strim(r(cMezo)))
            ElseIf dt.Columns.Contains(cMezo) Then
                Dim n As Integer = cmb.FindStringExact(pt.Strim(r(cMezo)))
                ' With no list match, only editable combo styles take the stored text as free
                ' text. A DropDownList combo is left unselected.
                If n >= 0 Then cmb.SelectedIndex = n Else If cmb.DropDownStyle <> ComboBoxStyle.DropDownList Then cmb.Text = pt.Strim(r(cMezo))
            End If
        ElseIf Not dt.Columns.Contains(cMezo) Then
            Exit Sub
        ElseIf TypeOf c Is usr_HtmlEditor Then
            CType(c, usr_HtmlEditor).txt_Szerkesztes.Text = pt.Strim(r(cMezo))
        ElseIf TypeOf c Is usr_RichTextBox Then
            ' An empty stored value leaves the editor as it was built. pt.Sql2Rtf here and
            ' pt.Rtf2Sql in MezoErtekei convert between the stored form and RTF.
            If pt.Strim(r(cMezo)) <> "" Then CType(c, usr_RichTextBox).RichTextBox1.Rtf = pt.Sql2Rtf(pt.Strim(r(cMezo)))
        ElseIf TypeOf c Is CheckBox Then
            CType(c, CheckBox).Checked = pt.BVal(r(cMezo))
        ElseIf TypeOf c Is NumericUpDown Then
            pt.NudSetValue(c, CDbl(pt.Sval(r(cMezo))))
        ElseIf TypeOf c Is DateTimePicker Then
            Dim d As DateTimePicker = c
            ' A null date unticks the picker only when it shows a checkbox. Otherwise the picker
            ' keeps its current value.
            If IsDBNull(r(cMezo)) Then
                If d.ShowCheckBox Then d.Checked = False
            Else
                d.Value = CDate(r(cMezo))
                If d.ShowCheckBox Then d.Checked = True
            End If
        ElseIf TypeOf c Is TextBoxBase Then
            ' Password fields are read through pt.DecryptData, the counterpart of the
            ' pt.EncryptData call in MezoErtekei.
            c.Text = If(TitkosMezo(i), pt.DecryptData(r(cMezo)), pt.Strim(r(cMezo)))
        End If
    End Sub

    ''' <summary>Az adatlapon megadható jelszó EncryptData formában tárolódik, ahogy olvasója (pl. frm_Telefon) visszafejti.</summary>
    Private Function TitkosMezo(i As Integer) As Boolean
        ' Matches "JELSZÓ" anywhere in the upper-cased caption. Hidden fields do not count, so
        ' they are read and written as plain text.
        Return InStr(UCase(k_mind(i).cText), "JELSZÓ") > 0 And Not k_mind(i).lElrejteniAdatlapon
    End Function

    ''' <summary>Új rekordnál a választók alapértéke: a forrástábla Alapértelmezett sora, vagy a cAlapertelmezett szöveg.</summary>
    Private Sub AlapertekBeallitasa(i As Integer)
        Dim cmb As ComboBox = TryCast(InputElem(i), ComboBox)
        If IsNothing(cmb) Then Exit Sub
        ' Clearing comes first. The default-row lookup and then cAlapertelmezett may still select
        ' an item afterwards.
        If k_mind(i).lComboBox_NeValasszaKiAzEgyLehetsegesElemet Then cmb.SelectedIndex = -1
        If k_mind(i).lCombobox_AlapertelmezettMezoFigyelese AndAlso pt.Strim(k_mind(i).cComboBox_SqlCommand) <> "" AndAlso Not IsNothing(cmb.DataSource) Then
            Dim cTabla As String = pt.SQL.TablaNeve(k_mind(i).cComboBox_SqlCommand)
            ' Reads only the schema (LIMIT 0) to make sure the list table has both
            ' "Alapértelmezett" and "id" columns before filtering on them.
            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM " & cTabla & " LIMIT 0", True, Nothing)
            If Not IsNothing(dt) AndAlso dt.Columns.Contains("Alapértelmezett") AndAlso dt.Columns.Contains("id") Then
                ' If several rows are flagged as default, ORDER BY [id] picks the one with the
                ' lowest id.
                dt = pt.SQL.Sql2DataTable("SELECT [id] FROM " & cTabla & " WHERE [Alapértelmezett]=TRUE ORDER BY [id] LIMIT 1", False, Nothing)
                If dt.Rows.Count = 1 Then cmb.SelectedValue = CInt(dt.Rows(0)("id"))
            End If
        End If
        ' Runs last, so a cAlapertelmezett text found in the list overrides the default row chosen
        ' above.
        If pt.Strim(k_mind(i).cAlapertelmezett) <> "" Then
            Dim n As Integer = cmb.FindStringExact(pt.Strim(k_mind(i).cAlapertelmezett))
            If n >= 0 Then cmb.SelectedIndex = n
        End If
    End Sub

    Private Sub KeresztreferenciakBetoltese(nPt_t_tetel_id As Integer)
        ' At most 20 rows, in id order. Row n goes to controls with the two-digit suffix n+1; for
        ' example row 0 goes to "_01". The loop stops at the first missing part-number box, and
        ' the brand and note controls are expected to exist with the same suffix.
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT * FROM pt_t_tetel_keresztreferencia_cikkszam WHERE [pt_t_tetel_id]=? ORDER BY [id] LIMIT 20", {nPt_t_tetel_id}, False)
        For n As Integer = 0 To dt.Rows.Count - 1
            Dim a() As Control = Me.Controls.Find("txt_KeresztreferenciaCikkszam_" & Format(n + 1, "00"), True)
            If a.Length = 0 Then Exit For
            a(0).Text = pt.Strim(dt.Rows(n)("Keresztreferencia cikkszám"))
            Me.Controls.Find("cmb_KeresztreferenciaGyartmany_" & Format(n + 1, "00"), True)(0).Text = pt.Strim(dt.Rows(n)("Keresztreferencia gyártmány"))
            Me.Controls.Find("txt_KeresztreferenciaMegjegyzes_" & Format(n + 1, "00"), True)(0).Text = pt.Strim(dt.Rows(n)("Keresztreferencia megjegyzés"))
        Next
    End Sub

#Region "Nettó és bruttó ár összekapcsolása"
    Private Sub ArParokIni()
        ' Each pair is {net caption, gross caption}. A pair is skipped unless both fields exist
        ' and are NumericUpDown controls.
        Dim aParok(,) As String = {{"Eladási nettó egységár", "Eladási bruttó egységár"}, {"Akciós ár nettó", "Akciós ár bruttó"}}
        For p As Integer = 0 To aParok.GetUpperBound(0)
            Dim nudN As NumericUpDown = TryCast(InputElem(MezoIndex(aParok(p, 0))), NumericUpDown)
            Dim nudB As NumericUpDown = TryCast(InputElem(MezoIndex(aParok(p, 1))), NumericUpDown)
            If IsNothing(nudN) Or IsNothing(nudB) Then Continue For
            ' Indexer assignment, so wiring a pair a second time overwrites the entry instead of
            ' throwing.
            dNettoBrutto(nudN) = nudB
            dBruttoNetto(nudB) = nudN
            AddHandler nudN.ValueChanged, AddressOf Ar_ValueChanged
            AddHandler nudB.ValueChanged, AddressOf Ar_ValueChanged
        Next
    End Sub

    ''' <summary>A kiválasztott ÁFA kulcs (százalék); -1, ha nincs ÁFA választó vagy nincs kiválasztva.</summary>
    Private Function AfaKulcs() As Double
        ' Queries the rate on every call. It returns -1 when there is no VAT combo, nothing is
        ' selected, or the selected id has no row.
        If IsNothing(cmbAfa) OrElse cmbAfa.SelectedIndex < 0 Then Return -1
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [ÁFA kulcs] FROM pt_t_afakulcs WHERE [id]=? LIMIT 1", {CInt(pt.Sval(cmbAfa.SelectedValue))}, False)
        If dt.Rows.Count = 0 Then Return -1
        Return CDbl(pt.Sval(dt.Rows(0)(0)))
    End Function

    Private Sub Ar_ValueChanged(sender As Object, e As EventArgs)
        ' Does nothing during Load and during its own write. Setting the partner field raises
        ' ValueChanged again, and this guard stops that from looping.
        If Not lBetoltve Then Exit Sub
        Dim nAfa As Double = AfaKulcs()
        ' With no usable rate, the net and gross fields stay independent of each other.
        If nAfa < 0 Then Exit Sub
        lBetoltve = False
        Dim nud As NumericUpDown = sender
        If dNettoBrutto.ContainsKey(nud) Then
            ' The result is rounded to the partner field's DecimalPlaces. For example, a computed
            ' 1270.004 shown with 2 decimals becomes 1270.00.
            pt.NudSetValue(dNettoBrutto(nud), Math.Round(pt.Brutto(nud.Value, nAfa), dNettoBrutto(nud).DecimalPlaces))
        Else
            pt.NudSetValue(dBruttoNetto(nud), Math.Round(pt.Netto(nud.Value, nAfa), dBruttoNetto(nud).DecimalPlaces))
        End If
        lBetoltve = True
    End Sub

    Private Sub Afa_SelectedIndexChanged(sender As Object, e As EventArgs)
        If Not lBetoltve Then Exit Sub
        ' A VAT change always recalculates gross from net, so net prices stay fixed and gross
        ' prices follow.
        For Each nudN As NumericUpDown In dNettoBrutto.Keys.ToList() ' a NudSetValue ByRef paramétere visszaírja a szótár elemét
            Ar_ValueChanged(nudN, EventArgs.Empty)
        Next
    End Sub

    ''' <summary>Ha az ÁFA nem választható (csak olvasható), a kiválasztott tétel ÁFA kulcsa kerül bele.</summary>
    Private Sub Tetel_SelectedValueChanged(sender As Object, e As EventArgs)
        ' An enabled VAT combo belongs to the user, so it is never overwritten here. A
        ' SelectedValue of 0 or below means no item is chosen.
        If IsNothing(cmbAfa) OrElse cmbAfa.Enabled Then Exit Sub
        Dim u As usr_ComboKeresovel = sender
        If u.SelectedValue <= 0 Then Exit Sub
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [pt_t_afakulcs_id] FROM pt_t_tetel WHERE [id]=? LIMIT 1", {u.SelectedValue}, False)
        If dt.Rows.Count = 1 Then cmbAfa.SelectedValue = CInt(pt.Sval(dt.Rows(0)(0)))
    End Sub
#End Region

#Region "Ellenőrzés és mentés"
    ''' <summary>Az i. mező oszlop-érték párjai ({oszlop, paraméterként kötendő érték}); címadatnál négy pár.</summary>
    Private Function MezoErtekei(i As Integer, c As Control) As List(Of Object())
        ' Returns one pair for most fields and four for an address. For example, a field "Cím"
        ' yields "Cím ország", "Cím irányítószám", "Cím település" and "Cím cím". Both saving and
        ' validation use these pairs.
        Dim l As New List(Of Object())
        Dim cMezo As String = k_mind(i).cText
        Dim cIdMezo As String = IdCel(i)
        If TypeOf c Is usr_CimAdat Then
            Dim ca As usr_CimAdat = c
            l.Add({cMezo & " ország", pt.Strim(ca.txt_Orszag.Text)})
            l.Add({cMezo & " irányítószám", pt.Strim(ca.txt_Iranyitoszam.Text)})
            l.Add({cMezo & " település", pt.Strim(ca.txt_Telepules.Text)})
            l.Add({cMezo & " cím", pt.Strim(ca.txt_Cim.Text)})
        ElseIf TypeOf c Is usr_ComboKeresovel Then
            Dim u As usr_ComboKeresovel = c
            ' With an id target the picker's SelectedValue is saved as it is. Without one, its
            ' trimmed text is saved.
            If cIdMezo <> "" Then l.Add({cIdMezo, u.SelectedValue}) Else l.Add({cMezo, pt.Strim(u.Text)})
        ElseIf TypeOf c Is ComboBox Then
            Dim cmb As ComboBox = c
            If cIdMezo <> "" Then
                ' An unselected id combo saves 0, not null.
                l.Add({cIdMezo, IIf(cmb.SelectedIndex < 0, 0, CInt(pt.Sval(cmb.SelectedValue)))})
            Else
                l.Add({cMezo, pt.Strim(cmb.Text)})
            End If
        ElseIf TypeOf c Is usr_HtmlEditor Then
            l.Add({cMezo, pt.Strim(CType(c, usr_HtmlEditor).txt_Szerkesztes.Text)})
        ElseIf TypeOf c Is usr_RichTextBox Then
            l.Add({cMezo, pt.Rtf2Sql(CType(c, usr_RichTextBox).RichTextBox1.Rtf)})
        ElseIf TypeOf c Is CheckBox Then
            l.Add({cMezo, CType(c, CheckBox).Checked})
        ElseIf TypeOf c Is NumericUpDown Then
            l.Add({cMezo, CType(c, NumericUpDown).Value})
        ElseIf TypeOf c Is DateTimePicker Then
            Dim d As DateTimePicker = c
            ' An unticked optional date is saved as null.
            If d.ShowCheckBox And Not d.Checked Then
                l.Add({cMezo, DBNull.Value})
            Else
                ' The time is kept only for custom formats containing "H" (a 24-hour hour). For
                ' example, "yyyy.MM.dd HH:mm" keeps it, while every other format saves midnight of
                ' that day.
                l.Add({cMezo, IIf(d.Format = DateTimePickerFormat.Custom AndAlso InStr(d.CustomFormat, "H") > 0, d.Value, d.Value.Date)})
            End If
        ElseIf TypeOf c Is TextBoxBase Then
            l.Add({cMezo, If(TitkosMezo(i), pt.EncryptData(pt.Strim(c.Text)), pt.Strim(c.Text))})
        End If
        Return l
    End Function

    ''' <summary>Mentendő-e az i. mező: van vezérlője, és csoportos módosításnál módosításra jelölték.</summary>
    Private Function Mentendo(i As Integer, c As Control) As Boolean
        ' The "id" field, fields hidden for group modification, and indexes without a control are
        ' never saved.
        If IsNothing(c) Or k_mind(i).lCsoportosModositasMiattElrejtve Or UCase(k_mind(i).cText) = "ID" Then Return False
        ' Rejtett mező csak új rekordba, és csak megadott alapértékkel kerül (pl. új felhasználó kezdő jelszava).
        If k_mind(i).lElrejteniAdatlapon Then Return nID <= 0 And Not lCsoportosModositas And pt.Strim(k_mind(i).cAlapertelmezett) <> ""
        If lCsoportosModositas Then
            ' In group mode a field counts only if its own "chk_modositasra_jelolve_" & index box
            ' exists and is ticked.
            Dim a() As Control = Me.Controls.Find("chk_modositasra_jelolve_" & CStr(i), True)
            If a.Length = 0 OrElse Not CType(a(0), CheckBox).Checked Then Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Always returns True, so callers can write Return Hiba(...). The message goes through
    ''' pt_dic.x before it is shown.
    ''' </summary>
    Private Function Hiba(c As Control, cUzenet As String) As Boolean
        LapraLep(c)
        pt.SetError(c, ErrorProvider1, pt_dic.x(cUzenet))
        c.Focus()
        Return True
    End Function

    Private Function Hibas(i As Integer, c As Control, cTabla As String, dtTabla As DataTable) As Boolean
        If k_mind(i).lKotelezo Then
            If TypeOf c Is usr_ComboKeresovel Then
                ' For the searching picker only the tab is switched. No error icon is set and
                ' focus does not move.
                If CType(c, usr_ComboKeresovel).NincsKivalasztva Then LapraLep(c) : Return True
            ElseIf TypeOf c Is ComboBox Then
                Dim cmb As ComboBox = c
                ' Monón a beírt, listában nem szereplő szöveg nem törli a kiválasztást: az is hiányzó választás.
                If IIf(IdCel(i) <> "", cmb.SelectedIndex < 0 OrElse (cmb.DropDownStyle <> ComboBoxStyle.DropDownList AndAlso cmb.FindStringExact(cmb.Text) < 0), pt.Strim(c.Text) = "") Then Return Hiba(c, "Kötelező adat hiányzik.")
            ElseIf TypeOf c Is usr_CimAdat Then
                Dim ca As usr_CimAdat = c
                If pt.Strim(ca.txt_Orszag.Text) = "" Or pt.Strim(ca.txt_Iranyitoszam.Text) = "" Or pt.Strim(ca.txt_Telepules.Text) = "" Or pt.Strim(ca.txt_Cim.Text) = "" Then Return Hiba(c, "Kötelező adat hiányzik.")
            ElseIf TypeOf c Is usr_HtmlEditor Then
                If pt.Strim(CType(c, usr_HtmlEditor).txt_Szerkesztes.Text) = "" Then Return Hiba(c, "Kötelező adat hiányzik.")
            ElseIf TypeOf c Is usr_RichTextBox Then
                If pt.Strim(CType(c, usr_RichTextBox).RichTextBox1.Text) = "" Then Return Hiba(c, "Kötelező adat hiányzik.")
            ElseIf TypeOf c Is TextBoxBase Then
                If pt.Strim(c.Text) = "" Then Return Hiba(c, "Kötelező adat hiányzik.")
            End If
        End If
        ' The minimum length applies only to non-empty text. An empty value passes unless the
        ' field is also required.
        If TypeOf c Is TextBoxBase AndAlso k_mind(i).nTextBox_Minlength > 0 AndAlso pt.Strim(c.Text) <> "" AndAlso Len(pt.Strim(c.Text)) < k_mind(i).nTextBox_Minlength Then
            Return Hiba(c, "Legalább " & k_mind(i).nTextBox_Minlength & " karakter szükséges.")
        End If
        ' Egyedi érték: a táblában más rekord nem lehet ugyanezzel az értékkel (üres érték nem számít).
        If k_mind(i).lEgyediErtek And Not lCsoportosModositas Then
            For Each p As Object() In MezoErtekei(i, c)
                ' Skips pairs whose column is not in the table, null, empty, or non-text values
                ' for which pt.SqlSzam gives "0", such as an unselected id of 0. These never count
                ' as duplicates.
                If Not dtTabla.Columns.Contains(p(0)) OrElse IsDBNull(p(1)) OrElse Equals(p(1), "") OrElse (Not TypeOf p(1) Is String AndAlso pt.SqlSzam(p(1)) = "0") Then Continue For
                ' Excludes the record itself. For a new record nID is -1, so every row is
                ' compared.
                Dim cW As String = "[" & p(0) & "]=? AND [id]<>?"
                ' The versioned flag is read from k_mind(0) as a table-wide setting. Only rows not
                ' marked "Módosítva" are compared, so older versions of the same record do not
                ' block saving.
                If k_mind(0).lModositasEsetenUjRekordotHozzonletre And dtTabla.Columns.Contains("Módosítva") Then cW &= " AND [Módosítva]=FALSE"
                If pt.SQL.Sql2DataTableP("SELECT [id] FROM " & cTabla & " WHERE " & cW & " LIMIT 1", {p(1), nID}, False).Rows.Count > 0 Then
                    Return Hiba(c, "Egyedi értéket vár, ez az érték már szerepel egy másik rekordban.")
                End If
            Next
        End If
        Return False
    End Function

    ''' <summary>
    ''' Időpontfoglalás (pt_i_foglalas), ha nincs lemondva: óó:pp idők, a felhasználó nyújtja a szolgáltatást, a nap munkanap
    ''' (pt_i_munkanap), az idő a felhasználó aznapi munkabeosztásán belül van és más, le nem mondott foglalásával nem ütközik.
    ''' </summary>
    Private Function FoglalasHibas() As Boolean
        ' Helpers that look up a field by caption. Ertek returns the first pair's value, which is
        ' the id for id-target combos.
        Dim c = Function(cMezo As String) InputElem(MezoIndex(cMezo))
        Dim Ertek = Function(cMezo As String) MezoErtekei(MezoIndex(cMezo), c(cMezo))(0)(1)
        ' A cancelled booking skips every check below.
        If Ertek("Lemondva") Then Return False
        Dim d As Date = Ertek("Dátum"), cKezd As String = Ertek("Kezdés időpont"), cVeg As String = Ertek("Befejezés időpont"), nFelh As Integer = Ertek("Felhasználó")
        If Not (cKezd Like "##:##" AndAlso IsDate(cKezd)) Then Return Hiba(c("Kezdés időpont"), "Érvénytelen adat!")
        ' Fixed "##:##" strings compare correctly as text. For example, "09:30" < "10:00", so an
        ' end time of "10:00" after a start of "09:30" passes, while an equal or earlier end
        ' fails.
        If Not (cVeg Like "##:##" AndAlso IsDate(cVeg)) OrElse cVeg <= cKezd Then Return Hiba(c("Befejezés időpont"), "Érvénytelen adat!")
        If pt.SQL.Sql2DataTableP("SELECT [id] FROM pt_t_felhasznalo_szolgaltatas WHERE [pt_t_felhasznalo_id]=? AND [pt_t_tetel_id]=? LIMIT 1", {nFelh, Ertek("Szolgáltatás")}).Rows.Count = 0 Then Return Hiba(c("Felhasználó"), "A felhasználó nem nyújtja ezt a szolgáltatást.")
        If pt.SQL.Sql2DataTableP("SELECT [id] FROM pt_i_munkanap WHERE [Dátum]=? LIMIT 1", {d}).Rows.Count = 0 Then Return Hiba(c("Dátum"), "Ez a nap nem munkanap.")
        ' The booking must fit inside one roster entry for that user and day: the roster starts at
        ' or before the booking start and ends at or after the booking end.
        If pt.SQL.Sql2DataTableP("SELECT [id] FROM pt_i_munkabeosztas WHERE [Dátum]=? AND [pt_t_felhasznalo_id]=? AND [Kezdés időpont]<=? AND [Befejezés időpont]>=? LIMIT 1", {d, nFelh, cKezd, cVeg}).Rows.Count = 0 Then
            Return Hiba(c("Kezdés időpont"), "Az időpont kívül esik a felhasználó munkabeosztásán.")
        End If
        ' Two bookings overlap when the other starts before this one ends and ends after this one
        ' starts. Back-to-back bookings, such as one ending at "10:00" and the next starting at
        ' "10:00", do not conflict.
        If pt.SQL.Sql2DataTableP("SELECT [id] FROM pt_i_foglalas WHERE [Dátum]=? AND [pt_t_felhasznalo_id]=? AND [Lemondva]=FALSE AND [id]<>? AND [Kezdés időpont]<? AND [Befejezés időpont]>? LIMIT 1", {d, nFelh, nID, cVeg, cKezd}).Rows.Count > 0 Then
            Return Hiba(c("Kezdés időpont"), "Az időpont ütközik a felhasználó egy másik foglalásával.")
        End If
        Return False
    End Function

    ''' <summary>
    ''' Uses the ids of all rows selected in the owner's grid. With no owner grid or no selection,
    ''' only nID is used.
    ''' </summary>
    Private Function CsoportosIdk() As Integer()
        Dim fo As frm_t_Torzskarbantarto = TryCast(Me.Owner, frm_t_Torzskarbantarto)
        If Not IsNothing(fo) AndAlso fo.Usr_datagridview1.DataGridView1.SelectedRows.Count > 0 Then Return fo.Usr_datagridview1.GetIDFromAllSelectedRows("id")
        Return {nID}
    End Function

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If IsNothing(k_mind) Then Exit Sub
        Dim cTabla As String = pt.View2TableName(cSqlTableName)
        ' Reads only the table schema, which decides which value pairs are real table columns.
        Dim dtTabla As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM " & cTabla & " LIMIT 0", False, Nothing)

        For i As Integer = 0 To UBound(k_mind)
            Dim c As Control = InputElem(i)
            ' Hidden fields are not validated. The first error stops the save, with its control
            ' focused.
            If Not Mentendo(i, c) Or k_mind(i).lElrejteniAdatlapon Then Continue For
            If Hibas(i, c, cTabla, dtTabla) Then Exit Sub
        Next
        If TabControl1.TabPages.Contains(tp_KeszletMegadasaUjTetelFelvitelekor) AndAlso nud_KeszletAdatok_Mennyiseg.Value > 0 AndAlso cmb_KeszletAdatok_Raktar.SelectedIndex < 0 Then
            Hiba(cmb_KeszletAdatok_Raktar, "Nincs kiválasztva raktár a nyitó készlethez.")
            Exit Sub
        End If
        ' Booking rules are checked only on that table and only for single-record saves.
        If cTabla = "pt_i_foglalas" AndAlso Not lCsoportosModositas AndAlso FoglalasHibas() Then Exit Sub

        ' SET lista: csak a tábla saját oszlopai (a nézet csatolt mezői nem), az egyedi mezők külön táblába mennek.
        Dim aSet As New List(Of String)
        Dim aSetErtekek As New List(Of Object)
        For i As Integer = 0 To UBound(k_mind)
            Dim c As Control = InputElem(i)
            ' Fields flagged lEgyediMezo are left out here and saved with the "egyedimezo" page
            ' below. Pairs whose column is not in the table, such as columns joined in by the
            ' view, are dropped.
            If Not Mentendo(i, c) Or k_mind(i).lEgyediMezo Then Continue For
            For Each p As Object() In MezoErtekei(i, c)
                If dtTabla.Columns.Contains(p(0)) Then aSet.Add("[" & p(0) & "]=?") : aSetErtekek.Add(p(1))
            Next
        Next
        ' The language fragment is added as raw SQL with no parameters, so aSetErtekek gets no
        ' matching value.
        If Not TabPage2.IsDisposed And Not lCsoportosModositas AndAlso dtTabla.Columns.Contains("ENG") Then aSet.Add(Trim(pt.IdegenNyelvuMezok2Sql(Usr_NyelvfuggoSzovegekBekerese1)))

        Dim nEid As Integer = 0
        ' The existing eid is read before the transaction starts, so the versioned copy can keep
        ' it.
        If nID > 0 And k_mind(0).lModositasEsetenUjRekordotHozzonletre AndAlso dtTabla.Columns.Contains("eid") Then nEid = pt.ID2EID(cTabla, nID)

        pt.Dolgozom(Me, True)
        ' Every branch below ends with the busy flag cleared, and the transaction either committed
        ' or cancelled.
        pt.SQL.BeginTransaction(Me.Text, IsolationLevel.ReadCommitted, Nothing)
        Dim lOk As Boolean = True
        Dim aIdk() As Integer
        If lCsoportosModositas Then
            aIdk = CsoportosIdk()
            ' The same SET values go to every selected id. nLastInsertedId stays nID.
            If aSet.Count > 0 Then lOk = pt.SQL.Add2TransactionP("UPDATE " & cTabla & " SET " & String.Join(",", aSet) & " WHERE [id] IN " & pt.SQL.Array2WhereInhez(aIdk), aSetErtekek.ToArray, -1, -1, True, "id")
            nLastInsertedId = nID
        ElseIf nID > 0 And Not k_mind(0).lModositasEsetenUjRekordotHozzonletre Then
            aIdk = {nID}
            ' The parameter order is the SET values followed by nID, matching the order of the "?"
            ' placeholders.
            If aSet.Count > 0 Then lOk = pt.SQL.Add2TransactionP("UPDATE " & cTabla & " SET " & String.Join(",", aSet) & " WHERE [id]=?", aSetErtekek.Concat({nID}).ToArray, -1, -1, True, "id")
            nLastInsertedId = nID
        Else
            Dim nUj As Integer = 0
            ' A versioned update copies every column except id into a new row, whose id comes back
            ' in nUj. The edited values and the old eid are then written onto that row, and the
            ' old row is flagged "Módosítva".
            If nID > 0 Then
                ' Verziózott törzsnél (lModositasEsetenUjRekordotHozzonletre) a módosítás a régi sor
                ' másolatából új sort hoz létre ugyanazzal az eid-vel, a régi sor Módosítva jelet kap.
                Dim aOszlopok As New List(Of String)
                For Each oszlop As DataColumn In dtTabla.Columns
                    If oszlop.ColumnName <> "id" Then aOszlopok.Add("[" & oszlop.ColumnName & "]")
                Next
                lOk = pt.SQL.Add2TransactionP("INSERT INTO " & cTabla & " (" & String.Join(",", aOszlopok) & ") SELECT " & String.Join(",", aOszlopok) & " FROM " & cTabla & " WHERE [id]=?", {nID}, nUj, -1, True, "id")
                If nEid > 0 Then aSet.Add("[eid]=?") : aSetErtekek.Add(nEid)
                If lOk And aSet.Count > 0 Then lOk = pt.SQL.Add2TransactionP("UPDATE " & cTabla & " SET " & String.Join(",", aSet) & " WHERE [id]=?", aSetErtekek.Concat({nUj}).ToArray, -1, -1, True, "id")
                If lOk Then lOk = pt.SQL.Add2TransactionP("UPDATE " & cTabla & " SET [Módosítva]=TRUE WHERE [id]=?", {nID}, -1, -1, True, "id")
            Else
                If cSqlTableName_InsertInto <> "" Then aSet.Add(cSqlTableName_InsertInto)
                ' With no SET items the row is inserted with DEFAULT VALUES.
                lOk = pt.SQL.Add2TransactionP("INSERT INTO " & cTabla & IIf(aSet.Count > 0, " SET " & String.Join(",", aSet), " DEFAULT VALUES"), aSetErtekek.ToArray, nUj, -1, True, "id")
                ' Verziózott tábla új sora a saját eid-je.
                If lOk AndAlso dtTabla.Columns.Contains("eid") Then lOk = pt.SQL.Add2TransactionP("UPDATE " & cTabla & " SET [eid]=? WHERE [id]=?", {nUj, nUj}, -1, -1, True, "id")
            End If
            nLastInsertedId = nUj
            aIdk = {nUj}
        End If

        If lOk AndAlso TabControl1.TabPages.ContainsKey("egyedimezo") Then
            For Each nId_ As Integer In aIdk
                ' Runs once for each affected id. Success is then judged only by whether the
                ' transaction is still active.
                pt_crm.EgyediMezokKiiasaAdatbazisba(cTabla, nId_, TabControl1.TabPages("egyedimezo"), lCsoportosModositas)
            Next
            lOk = pt.SQL.lTransactionActive
        End If
        ' Uses nLastInsertedId: the new id after an insert or versioned copy, and nID after a
        ' plain update.
        If lOk And cSqlTableName = "pt_v_t_tetel" And Not lCsoportosModositas Then lOk = KeresztreferenciakMentese(nLastInsertedId)
        ' Az "Alapértelmezett" jelölés egyszerre csak egy rekordon lehet (bizonylattípusonként külön, ahol a tábla típushoz kötött).
        Dim nAlap As Integer = MezoIndex("Alapértelmezett")
        ' Applies only when this record's default box is ticked. Example: if record 7 of document
        ' type 3 becomes default, every other type-3 row is cleared. Without the type column,
        ' every other row is cleared.
        If lOk And nAlap >= 0 And Not lCsoportosModositas AndAlso dtTabla.Columns.Contains("Alapértelmezett") AndAlso TypeOf InputElem(nAlap) Is CheckBox AndAlso CType(InputElem(nAlap), CheckBox).Checked Then
            Dim lTipusonkent As Boolean = dtTabla.Columns.Contains("pt_x_bizonylattipus_id")
            lOk = pt.SQL.Add2TransactionP("UPDATE " & cTabla & " SET [Alapértelmezett]=FALSE WHERE [id]<>?" & IIf(lTipusonkent, " AND [pt_x_bizonylattipus_id]=(SELECT [pt_x_bizonylattipus_id] FROM " & cTabla & " WHERE [id]=?)", ""),
                                          IIf(lTipusonkent, New Object() {nLastInsertedId, nLastInsertedId}, New Object() {nLastInsertedId}), -1, -1, True, "id")
        End If
        ' Price history is refreshed for each affected id, including every row of a group update.
        If lOk And cTabla = "pt_t_tetel" Then pt.ArtortenetRekordokAktualizalasa(aIdk)

        ' Commits only if every step succeeded and the transaction is still open. On success the
        ' dialog closes with OK. Otherwise it cancels and the form stays open for correction.
        If lOk AndAlso pt.SQL.lTransactionActive AndAlso pt.SQL.EndTransaction() Then
            pt.Dolgozom(Me, False)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            If pt.SQL.lTransactionActive Then pt.SQL.CancelTransaction()
            pt.Dolgozom(Me, False)
        End If
    End Sub

    ''' <summary>A keresztreferencia fül 20 sorát írja a tételhez (a régieket lecseréli).</summary>
    Private Function KeresztreferenciakMentese(nPt_t_tetel_id As Integer) As Boolean
        ' Without the cross-reference controls there is nothing to write, and the save counts as
        ' successful.
        If Me.Controls.Find("txt_KeresztreferenciaCikkszam_01", True).Length = 0 Then Return True
        ' Deletes all of the item's rows first. Only boxes with a part number are written back, so
        ' empty rows in between disappear and the rest move up on the next load.
        If Not pt.SQL.Add2TransactionP("DELETE FROM pt_t_tetel_keresztreferencia_cikkszam WHERE [pt_t_tetel_id]=?", {nPt_t_tetel_id}, -1, -1, True, "id") Then Return False
        For n As Integer = 1 To 20
            Dim cCikkszam As String = pt.Strim(Me.Controls.Find("txt_KeresztreferenciaCikkszam_" & Format(n, "00"), True)(0).Text)
            If cCikkszam = "" Then Continue For
            If Not pt.SQL.Add2TransactionP("INSERT INTO pt_t_tetel_keresztreferencia_cikkszam SET [pt_t_tetel_id]=?,[Keresztreferencia cikkszám]=?,[Keresztreferencia gyártmány]=?,[Keresztreferencia megjegyzés]=?",
                                          {nPt_t_tetel_id, cCikkszam, pt.Strim(Me.Controls.Find("cmb_KeresztreferenciaGyartmany_" & Format(n, "00"), True)(0).Text),
                                           pt.Strim(Me.Controls.Find("txt_KeresztreferenciaMegjegyzes_" & Format(n, "00"), True)(0).Text)}, -1, -1, True, "id") Then Return False
        Next
        Return True
    End Function
#End Region

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' Closes without saving. Nothing in the database has been touched at this point.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
