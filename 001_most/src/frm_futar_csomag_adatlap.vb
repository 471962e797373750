''' <summary>
''' Dialog that gathers courier shipment data for one document, whose header id the caller must set
''' in nPt_m_bizonylat_fej_id before the form loads. Load fills the courier list and builds the
''' package grid with one default row. It reads the document header to show its number and to preset
''' the cash-on-delivery checkbox, and flags when a courier log entry already refers to the
''' document. The label-format list depends on the selected courier, and a per-courier default
''' format is restored from and saved to storage under a key built from the form, courier and combo
''' names. The OK handler checks the warehouse address, label format, cash-on-delivery state, pickup
''' date and grid consistency in that order, stopping at the first problem, then asks for
''' confirmation and closes with DialogResult.OK.
''' </summary>
Public Class frm_futar_csomag_adatlap
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Load builds its query from this id and reads Rows(0) directly, so an id with no matching
    ''' header row makes Load fail at that point.
    ''' </summary>
    Public nPt_m_bizonylat_fej_id As Integer = 0
    Private Sub frm_futar_csomag_adatlap_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        pt_futar.Futarszolgalatok2Combobox(cmb_FutarSzolgaltato, True)
        ' When this changes the index, SelectedIndexChanged runs CimkeFormatumokBetoltese and
        ' fills the label formats for the first courier.
        cmb_FutarSzolgaltato.SelectedIndex = 0
        ' The grid must be built first, because CsomagSorHozzaadasa exits without adding a row
        ' when the grid has no columns.
        CsomagGridLetrehozasa()
        CsomagSorHozzaadasa()

        Dim nPt_t_ugyfel_id As Integer = 0



        txt_Bizonylatok.Text = ""
        ' LIMIT 1 keeps at most one header row, and the following lines read only Rows(0).
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
        nPt_t_ugyfel_id = CInt(dt.Rows(0).Item("pt_t_ugyfel_id"))
        txt_Bizonylatok.Text &= dt.Rows(0).Item("Bizonylat sorszám")

        ' Only the existence of a row matters here, so the warning label shows when at least one
        ' pt_futar_naplo row refers to this document.
        Dim dt2 As DataTable = pt.SQL.Sql2DataTable("SELECT id FROM pt_futar_naplo WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
        If dt2.Rows.Count > 0 Then
            lbl_ErrolMárKeszultCsomagfeladas.Visible = True
        Else
            lbl_ErrolMárKeszultCsomagfeladas.Visible = False
        End If
        dt2.Dispose()

        ' For invoices, a zero gross value leaves the checkbox unchecked and editable. Any other
        ' value locks it: unchecked when the invoice is to be marked paid, checked otherwise.
        ' Other document types keep the designer state, which OK refuses while it is
        ' Indeterminate.
        If dt.Rows(0).Item("pt_x_bizonylattipus_id") = pt.Biztip.Szamla Then
            If dt.Rows(0).Item("Bizonylat bruttó érték") = 0 Then
                chk_AtvetelkorFizetendo.CheckState = CheckState.Unchecked
            Else
                chk_AtvetelkorFizetendo.Enabled = False
                If pt.BVal(dt.Rows(0).Item("Számlát állítsa kifizetettre")) Then
                    chk_AtvetelkorFizetendo.CheckState = CheckState.Unchecked
                Else
                    chk_AtvetelkorFizetendo.CheckState = CheckState.Checked
                End If
            End If

        Else 'Ha nem számla
        End If


        pt.ValaszthatoRaktarak2Cmb(cmb_CsomagfelvételiPontRaktar, False, False)

        ' The pickup date may lie from today to one month ahead, e.g. from the 10th of one month
        ' to the 10th of the next.
        dtp_CsomagFelvetelKertNapja.MinDate = Today
        dtp_CsomagFelvetelKertNapja.Value = Today
        dtp_CsomagFelvetelKertNapja.MaxDate = Today.AddMonths(1)
        ' Leaving the date unticked forces the user to choose it, because OK refuses an unchecked
        ' date.
        dtp_CsomagFelvetelKertNapja.Checked = False


    End Sub

    Private Sub cmd_Megsem_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Megsem.Click
        ' Cancel is the result whenever the dialog closes this way.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each column's Name equals its header text, and the rest of the form addresses cells by these
    ''' strings. Right alignment marks the numeric columns: EditingControlShowing attaches the digit
    ''' filter only to MiddleRight columns, so changing a column's alignment changes which cells
    ''' accept letters.
    ''' </summary>
    Private Sub CsomagGridLetrehozasa()

        dgvCsomagok.Columns.Clear()
        dgvCsomagok.Rows.Clear()
        dgvCsomagok.AllowUserToAddRows = False
        dgvCsomagok.AllowUserToDeleteRows = False
        dgvCsomagok.AllowUserToResizeRows = False
        dgvCsomagok.MultiSelect = False
        dgvCsomagok.SelectionMode = DataGridViewSelectionMode.CellSelect
        dgvCsomagok.RowHeadersVisible = False
        dgvCsomagok.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        dgvCsomagok.EditMode = DataGridViewEditMode.EditOnEnter

        Dim oszlop As New DataGridViewTextBoxColumn()
        oszlop.Name = "Megnevezés"
        oszlop.HeaderText = oszlop.Name
        oszlop.Width = 220
        dgvCsomagok.Columns.Add(oszlop)

        oszlop = New DataGridViewTextBoxColumn()
        oszlop.HeaderText = "Tömeg (kg)"
        oszlop.Name = oszlop.HeaderText
        oszlop.Width = 90
        oszlop.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCsomagok.Columns.Add(oszlop)

        oszlop = New DataGridViewTextBoxColumn()
        oszlop.HeaderText = "Hossz (cm)"
        oszlop.Name = oszlop.HeaderText
        oszlop.Width = 90
        oszlop.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCsomagok.Columns.Add(oszlop)

        oszlop = New DataGridViewTextBoxColumn()
        oszlop.HeaderText = "Szélesség (cm)"
        oszlop.Name = oszlop.HeaderText
        oszlop.Width = 95
        oszlop.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCsomagok.Columns.Add(oszlop)

        oszlop = New DataGridViewTextBoxColumn()
        oszlop.HeaderText = "Magasság (cm)"
        oszlop.Name = oszlop.HeaderText
        oszlop.Width = 95
        oszlop.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvCsomagok.Columns.Add(oszlop)

        ' A cell in this column should hold one of these items. CsomagSorHozzaadasa sets "Doboz",
        ' which is in the list.
        Dim oszlop_combobox As New DataGridViewComboBoxColumn()
        oszlop_combobox.HeaderText = "Csomagolás módja"
        oszlop_combobox.Name = oszlop_combobox.HeaderText
        oszlop_combobox.Width = 150
        oszlop_combobox.DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton
        oszlop_combobox.FlatStyle = FlatStyle.Flat
        oszlop_combobox.Items.Add("Doboz")
        oszlop_combobox.Items.Add("Henger")
        oszlop_combobox.Items.Add("Kanna")
        oszlop_combobox.Items.Add("Láda")
        oszlop_combobox.Items.Add("Raklap")
        oszlop_combobox.Items.Add("Tekercs")
        oszlop_combobox.Items.Add("Zsák")

        dgvCsomagok.Columns.Add(oszlop_combobox)

    End Sub

    Private Sub cmd_Rendben_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Rendben.Click

        ' Errors from an earlier click are cleared so that only problems found in this pass are
        ' shown.
        ErrorProvider1.Clear()
        Dim dt As DataTable

        ' When pt.ComboBoxUres returns True, the handler stops and later checks are skipped.
        If pt.ComboBoxUres(cmb_CsomagfelvételiPontRaktar, ErrorProvider1, False, Nothing) Then Exit Sub

        ' The warehouse row is read through Rows(0), so the selected value must match an existing
        ' pt_t_raktarak id.
        dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE [id]=" & pt.Sval(cmb_CsomagfelvételiPontRaktar.SelectedValue) & " LIMIT 1", False, Nothing)
        'Ellenőrizzük, hogy van-e beállítva a raktár "részletes" címe
        If dt.Rows(0).Item("pt_t_orszag_id") = 0 OrElse
            dt.Rows(0).Item("Raktár helység") = "" OrElse
            dt.Rows(0).Item("Raktár irányítószám") = "" OrElse
            dt.Rows(0).Item("Raktár közterület neve") = "" OrElse
            dt.Rows(0).Item("Raktár házszám") = "" Then
            ' A country id of 0 or an empty town, postcode, street or house number leads here, and
            ' the dialog stays open.
            pt.SetError(cmb_CsomagfelvételiPontRaktar, ErrorProvider1, "A kiválasztott raktárnak a törzsben nincs beállítva részletes címe.")
        Else
            dt.Dispose()
            If pt.ComboBoxUres(cmb_CimkeFormatum, ErrorProvider1, False, Nothing) Then Exit Sub
            ' Indeterminate means cash on delivery has not been decided, which is possible only
            ' when Load left the designer state, i.e. for non-invoices.
            If chk_AtvetelkorFizetendo.CheckState = CheckState.Indeterminate Then
                pt.SetError(chk_AtvetelkorFizetendo, ErrorProvider1, "Nincs beállítva, hogy utánvétes vagy sem.")
            Else
                If Not dtp_CsomagFelvetelKertNapja.Checked Then
                    pt.SetError(dtp_CsomagFelvetelKertNapja, ErrorProvider1, "Csomagfelvétel napja nincs megadva.")
                Else
                    '----------------------------------------------------------

                    If Not CsomagAdatokEllenorzese() Then Exit Sub

                    ' The confirmation text comes from the OK button's tooltip passed through
                    ' pt.K, so changing the tooltip changes the question. Anything other than Yes
                    ' keeps the dialog open.
                    If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(cmd_Rendben)), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK

                    Me.Close()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Weight and dimension cells start as empty strings, which VanErtek treats as no value, so a
    ''' fresh row passes CsomagAdatokEllenorzese unless another row has those values filled.
    ''' </summary>
    Private Sub CsomagSorHozzaadasa()
        If dgvCsomagok.Columns.Count = 0 Then Exit Sub
        Dim nujdonsorindex As Integer
        nujdonsorindex = dgvCsomagok.Rows.Add()
        dgvCsomagok.Rows.Item(nujdonsorindex).Cells("Megnevezés").Value = "Csomagolt áru"
        dgvCsomagok.Rows.Item(nujdonsorindex).Cells("Tömeg (kg)").Value = ""
        dgvCsomagok.Rows.Item(nujdonsorindex).Cells("Hossz (cm)").Value = ""
        dgvCsomagok.Rows.Item(nujdonsorindex).Cells("Szélesség (cm)").Value = ""
        dgvCsomagok.Rows.Item(nujdonsorindex).Cells("Magasság (cm)").Value = ""
        dgvCsomagok.Rows.Item(nujdonsorindex).Cells("Csomagolás módja").Value = "Doboz"
        CsomagDarabFrissites()

    End Sub

    Private Sub cmd_CsomagFelvitel_Click(sender As System.Object, e As System.EventArgs) Handles cmd_CsomagFelvitel.Click
        CsomagSorHozzaadasa()
    End Sub

    Private Sub CsomagSorTorlese()
        ' Because AllowUserToAddRows is False, Rows.Count holds only real packages, so the last
        ' remaining row can never be removed.
        If dgvCsomagok.Rows.Count <= 1 Then
            MessageBox.Show("Legalább egy csomagnak maradnia kell.", "Csomag törlése", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If dgvCsomagok.CurrentRow Is Nothing Then Exit Sub
        dgvCsomagok.Rows.Remove(dgvCsomagok.CurrentRow)
        CsomagDarabFrissites()
    End Sub

    Private Sub CsomagDarabFrissites()
        ' Called after every add and remove to keep the count label in step with the grid, e.g. "2
        ' db csomag".
        lbl_CsomagokSzama.Text = dgvCsomagok.Rows.Count() & " db csomag"
    End Sub

    Private Sub cmd_CsomagTorles_Click(sender As System.Object, e As System.EventArgs) Handles cmd_CsomagTorles.Click
        CsomagSorTorlese()
    End Sub

    Private Sub dgvCsomagok_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCsomagok.CellContentClick

    End Sub

    Private Sub dgvCsomagok_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvCsomagok.EditingControlShowing

        ' The grid reuses one editing TextBox across cells. Removing the handler first stops it
        ' from being attached twice and detaches it when the next cell is not numeric.
        Dim txt As TextBox = TryCast(e.Control, TextBox)
        If txt IsNot Nothing Then
            RemoveHandler txt.KeyPress, AddressOf NumericColumn_KeyPress
        End If
        If dgvCsomagok.CurrentCell.OwningColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
            If txt IsNot Nothing Then
                AddHandler txt.KeyPress, AddressOf NumericColumn_KeyPress
            End If
        End If

    End Sub

    Private Sub NumericColumn_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Only digits and control keys such as Backspace get through, so a typed '.' or ',' is
        ' dropped and only whole numbers can be entered, e.g. 2.5 becomes 25.
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The first pass only detects whether any row has any dimension or any weight. The second pass
    ''' then demands the same fields on every row. Example: row 1 has length 30 and row 2 is empty,
    ''' so the first flag is set and row 1 already fails for lacking width and height. Weight and
    ''' dimensions are checked independently, and leaving them all empty passes.
    ''' </summary>
    Private Function CsomagAdatokEllenorzese() As Boolean
        'Hosszba beírva bármelyik
        Dim hosszba_beirva_egyvalamelyik As Boolean = False
        Dim sulyba_beirva_egyvalamelyik As Boolean = False
        For Each aktsor As System.Windows.Forms.DataGridViewRow In dgvCsomagok.Rows
            ' Comparison binds tighter than OrElse, so the condition is true when any of the three
            ' dimensions has a value.
            If True = (VanErtek(aktsor.Cells.Item("Hossz (cm)").Value) OrElse VanErtek(aktsor.Cells.Item("Szélesség (cm)").Value)) OrElse
                VanErtek(aktsor.Cells.Item("Magasság (cm)").Value) Then
                hosszba_beirva_egyvalamelyik = True
            End If
            If VanErtek(aktsor.Cells.Item("Tömeg (kg)").Value) Then
                sulyba_beirva_egyvalamelyik = True
            End If
        Next

        For Each aktsor As System.Windows.Forms.DataGridViewRow In dgvCsomagok.Rows
            'Méret ellenőrzés
            If hosszba_beirva_egyvalamelyik Then
                If VanErtek(aktsor.Cells.Item("Hossz (cm)").Value) <> True OrElse
                    VanErtek(aktsor.Cells.Item("Szélesség (cm)").Value) <> True OrElse
                    VanErtek(aktsor.Cells.Item("Magasság (cm)").Value) <> True Then
                    MessageBox.Show("Ha bármelyik csomagnál méretet ad meg, akkor minden csomagnál kötelező a hossz, szélesség és magasság megadása.", "Hiányzó méretadat", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
            'súly ellenőrzés
            If sulyba_beirva_egyvalamelyik Then
                If Not VanErtek(aktsor.Cells.Item("Tömeg (kg)").Value) Then
                    MessageBox.Show("Ha bármelyik csomagnál súlyt ad meg, akkor minden csomagnál kötelező a súly megadása.", "Hiányzó súlyadat", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
        Next

        Return True
    End Function

    Private Function VanErtek(ertek As Object) As Boolean

        If ertek Is Nothing Then Return False
        ' Whitespace-only text counts as no value.
        Return (Trim(ertek.ToString) <> "")

    End Function

    Private Sub cmb_FutarSzolgaltato_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_FutarSzolgaltato.SelectedIndexChanged
        CimkeFormatumokBetoltese()
    End Sub

    Private Sub CimkeFormatumokBetoltese()

        ' Clearing first keeps formats from a previous courier from staying in the list.
        cmb_CimkeFormatum.Items.Clear()

        ' Assumes the courier list is in the same order as the eFutarSzolgalat values, with values
        ' starting at 1. The label formats are the GLS label printer types (TypeOfPrinter) that
        ' cls_futar_gls sends; for any other courier the list stays empty and OK is refused.
        Select Case cmb_FutarSzolgaltato.SelectedIndex + 1
            Case pt_futar.eFutarSzolgalat.MyGls

                cmb_CimkeFormatum.Items.Add("A4_2x2")
                cmb_CimkeFormatum.Items.Add("A4")
                cmb_CimkeFormatum.Items.Add("Thermo")
                cmb_CimkeFormatum.SelectedIndex = 0

        End Select

        ' The saved default is looked up under the form name, courier text and combo name joined
        ' by underscores, so each courier keeps its own default.
        pt.CmbSelect(cmb_CimkeFormatum, pt.RegRead_AB(Me.Name & "_" & cmb_FutarSzolgaltato.Text & "_" & cmb_CimkeFormatum.Name, "", False, 0), False, False)

    End Sub


    Private Sub lnk_AlapertelmezettCimkeFormatum_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_AlapertelmezettCimkeFormatum.LinkClicked
        ' Nothing is saved while no format is selected.
        If cmb_CimkeFormatum.SelectedIndex < 0 Then Exit Sub
        pt.RegWrite_AB(Me.Name & "_" & cmb_FutarSzolgaltato.Text & "_" & cmb_CimkeFormatum.Name, cmb_CimkeFormatum.Text, False, 0)
        pt.BuborekTipp(lnk_AlapertelmezettCimkeFormatum, "Beállítás elmentve.", lnk_AlapertelmezettCimkeFormatum.Text, ToolTipIcon.Info)
    End Sub

    Private Sub pct_BizonylatMegtekintese_Click(sender As System.Object, e As System.EventArgs) Handles pct_BizonylatMegtekintese.Click
        ' pt.Dolgozom is switched on before the preview call and off after it.
        pt.Dolgozom(Me, True)
        Dim sUzenet As String = ""
        Dim parameterek As bizonylat_nyomtatas.NyomtatasParameterei = Nothing
        ' The preview works only from nPt_m_bizonylat_fej_id and does not use the grid or the
        ' other inputs.
        bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id, parameterek, sUzenet, True, False, True, False, False, False)
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub pct_Beallitas_Click(sender As System.Object, e As System.EventArgs) Handles pct_Beallitas.Click
        ' Without a chosen courier, the error is shown on the courier label and no settings form
        ' opens.
        If pt.Sval(cmb_FutarSzolgaltato.SelectedValue) <= 0 Then
            pt.SetError(lbl_CsomagSzolgaltato, ErrorProvider1, "Nincs kiválasztva!")
            Exit Sub
        End If
        Dim f As New frm_futar_csomag_adatlap_beallitas
        ' The settings form receives the data of the selected courier, taken from the combo's
        ' SelectedValue.
        f.sFutarSzolgalatAdatok = pt_futar.FutarSzolgalatKey2FutarszolgalatAdatok(CInt(cmb_FutarSzolgaltato.SelectedValue))
        pt.ShowForm(f, ToolTip1, Me, pct_Beallitas, True, False)
    End Sub
End Class
