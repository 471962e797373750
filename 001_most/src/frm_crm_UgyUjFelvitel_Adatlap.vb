' Collects a new CRM case and saves it as three linked rows: the case, its first subprocess and an
' opening note. The customer is either picked in Usr_cmbUgyfel or typed as name, email and phone.
' Two radio buttons record which of these modes is active, and focusing the matching inputs
' switches them. The combos are filled by a timer that starts each time the form becomes visible.
' cmd_Rendben checks the inputs, asks for confirmation and then runs all three inserts in one
' transaction, closing with OK only if that transaction ends successfully.
Imports Devart.Data.PostgreSql

Public Class frm_crm_UgyUjFelvitel_Adatlap
  ''' <summary>
  ''' Focusing the customer picker selects the picked-customer mode, so cmd_Rendben then requires a
  ''' selection instead of the typed contact fields.
  ''' </summary>
  Private Sub Usr_cmbUgyfel_GotFocus(sender As Object, e As EventArgs) Handles Usr_cmbUgyfel.GotFocus
    rdo_UfTorzsNelkul_Alapjan.Checked = True
  End Sub

  Private Sub Usr_cmbUgyfel_Load(sender As Object, e As EventArgs) Handles Usr_cmbUgyfel.Load

  End Sub

  ''' <summary>
  ''' Focusing any contact field (email here, phone and name below) selects the typed-contact mode.
  ''' </summary>
  Private Sub txt_Email_GotFocus(sender As Object, e As EventArgs) Handles txt_Email.GotFocus
    rdo_UfTorzsNelkul.Checked = True
  End Sub

  Private Sub txt_Email_TextChanged(sender As Object, e As EventArgs) Handles txt_Email.TextChanged

  End Sub

  Private Sub txt_Telefon_GotFocus(sender As Object, e As EventArgs) Handles txt_Telefon.GotFocus
    rdo_UfTorzsNelkul.Checked = True
  End Sub

  Private Sub txt_Telefon_TextChanged(sender As Object, e As EventArgs) Handles txt_Telefon.TextChanged

  End Sub

  Private Sub txt_Nev_GotFocus(sender As Object, e As EventArgs) Handles txt_Nev.GotFocus
    rdo_UfTorzsNelkul.Checked = True
  End Sub

  Private Sub txt_Nev_TextChanged(sender As Object, e As EventArgs) Handles txt_Nev.TextChanged

  End Sub

  Private Sub frm_crm_UjUgy_Adatlap_Load(sender As Object, e As EventArgs) Handles Me.Load

  End Sub

  ''' <summary>
  ''' Visible turns True on every showing, so the combos are reloaded each time the form is shown,
  ''' after it appears rather than inside Load.
  ''' </summary>
  Private Sub frm_crm_UjUgy_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
    If Me.Visible Then
      tmr_Load.Enabled = True
    End If
  End Sub

  Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
    ' Disabled first so the loading runs once per showing, not on every interval.
    tmr_Load.Enabled = False
    pt.FillUgyfelCombo(Usr_cmbUgyfel, False, "", "")

    SQL.Sql2ComboBox("SELECT [Főfolyamat elnevezése],[id] FROM pt_crm_fofolyamat WHERE [Aktív]=TRUE ORDER BY [Főfolyamat elnevezése]", cmb_Fofolyamat, Nothing, False, "", "Összes")

    ' The same group query feeds two combos: Fo (responsible for the case) and Al (responsible for
    ' the subprocess). Each one reloads its own user combo when its selection changes.
    SQL.Sql2ComboBox("SELECT [Felhasználó csoport elnevezése],[id] FROM pt_t_felhasznalocsoportok WHERE [Aktív]=TRUE", cmb_FelFelhasznaloCsoportFo, Nothing, True, "", "Mindegy")
    SQL.Sql2ComboBox("SELECT [Felhasználó csoport elnevezése],[id] FROM pt_t_felhasznalocsoportok WHERE [Aktív]=TRUE", cmb_FelFelhasznaloCsoportAl, Nothing, True, "", "Mindegy")
    ' The deadline starts as now but unchecked, so the inserts leave out [Határidő] unless the
    ' user ticks it.
    dtp_Hatarido.Value = Now()
    dtp_Hatarido.Checked = False

  End Sub

  Private Sub cmb_FelFelhasznaloCsoport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_FelFelhasznaloCsoportFo.SelectedIndexChanged
    ' Index 0 adds no group condition, so every active user is listed. Any other index limits the
    ' users to the selected group's id.
    SQL.Sql2ComboBox("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE " & IIf(cmb_FelFelhasznaloCsoportFo.SelectedIndex = 0, "", "AND [pt_t_felhasznalocsoportok_id]=" & pt.Sval(cmb_FelFelhasznaloCsoportFo.SelectedValue)), cmb_FelFelhasznaloFo, Nothing, True, "", "Mindegy")
  End Sub

  Private Sub cmd_Rendben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Rendben.Click

    If rdo_UfTorzsNelkul.Checked Then
      ' When both fields are blank, the error is shown on lbl_Email. Otherwise the email text is
      ' still passed through EmailErvenyes, with True as its second argument, before a name is
      ' required.
      If pt.Strim(txt_Email.Text, "", False) = "" And pt.Strim(txt_Telefon.Text, "", False) = "" Then
        pt.SetError(lbl_Email, ErrorProvider1, pt_dic.x("Email vagy telefonszám megadása kötelező."))
        Exit Sub
      Else
        If pt.EmailErvenyes(txt_Email.Text, True) = False Then
          pt.SetError(lbl_Email, ErrorProvider1, pt_dic.x("A begépelt email formátuma hibás."))
          Exit Sub
        End If
      End If
      If pt.TextBoxUres(txt_Nev, ErrorProvider1, Nothing) Then Exit Sub
    End If

    If rdo_UfTorzsNelkul_Alapjan.Checked Then
      ' In picked-customer mode, only a selection is needed. The typed fields are not validated.
      If Usr_cmbUgyfel.NincsKivalasztva Then Exit Sub
    End If


    ' These checks apply in both modes.
    If pt.ComboBoxUres(cmb_Fofolyamat, ErrorProvider1, False, Nothing) Then Exit Sub
    If pt.ComboBoxUres(cmb_Alfolyamat, ErrorProvider1, False, lbl_Alfolyamat) Then Exit Sub
    If pt.TextBoxUres(txt_Jegyzet, ErrorProvider1, Nothing) Then Exit Sub

    ' The prompt text is the button's tooltip. Any answer other than Yes stops before a
    ' transaction is opened.
    If pt_MsgBox.MsgBox(K(ToolTip1.GetToolTip(cmd_Rendben)), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, cmd_Rendben.Text) <> MsgBoxResult.Yes Then Exit Sub

    ' Id goes to the first Add2Transaction call and is then concatenated into the next two inserts
    ' as [pt_crm_ugy_id]. The case insert must therefore stay first. The other two calls pass -1
    ' in that position.
    Dim Id As Integer = 0
    SQL.BeginTransaction(ToolTip1.GetToolTip(sender), IsolationLevel.ReadCommitted, Nothing)

    ' Each optional fragment ends with its own comma, so the fixed final column [pt_t_ugyfel_id]
    ' always closes the SET list. The deadline is included only when checked, and the responsible
    ' user or group only when its value is above 0. The creator comes from the first row of
    ' dtPt_v_t_felhasznalo.
    SQL.Add2Transaction("INSERT INTO pt_crm_ugy SET [Kelt]=NOW()," &
                        "[pt_crm_fofolyamat_id]=" & cmb_Fofolyamat.SelectedValue & "," &
                        IIf(dtp_Hatarido.Checked, "[Határidő]='" & SQL.SqlDatum(dtp_Hatarido.Value, True, False) & "',", "") &
                        "[Létrehozta pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("id") & "," &
                        IIf(cmb_FelFelhasznaloFo.SelectedValue > 0, "[Felelős pt_t_felhasznalo_id]=" & cmb_FelFelhasznaloFo.SelectedValue & ",", "") &
                        IIf(cmb_FelFelhasznaloCsoportFo.SelectedValue > 0, "[Felelős csoport pt_t_felhasznalocsoportok_id]=" & cmb_FelFelhasznaloCsoportFo.SelectedValue & ",", "") &
                        "[Telefonszám]='" & SqlT(txt_Telefon.Text, -1, -1) & "'," &
                        "[Email]='" & SqlT(txt_Email.Text, -1, -1) & "'," &
                        "[pt_t_ugyfel_id]=" & Usr_cmbUgyfel.SelectedValue,
                        Id, -1, False, "id")

    ' The subprocess row takes its responsible user and group from the Al combos, which Button1
    ' can copy from the Fo combos.
    SQL.Add2Transaction("INSERT INTO pt_crm_ugy_alfolyamat SET [pt_crm_ugy_id]=" & Id & ",[Kelt]=NOW()," &
                        IIf(dtp_Hatarido.Checked, "[Határidő]='" & SQL.SqlDatum(dtp_Hatarido.Value, True, False) & "',", "") &
                        "[Létrehozta pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("id") & "," &
                        IIf(cmb_FelFelhasznaloAl.SelectedValue > 0, "[Felelős pt_t_felhasznalo_id]=" & cmb_FelFelhasznaloAl.SelectedValue & ",", "") &
                        IIf(cmb_FelFelhasznaloCsoportAl.SelectedValue > 0, "[Felelős csoport pt_t_felhasznalocsoportok_id]=" & cmb_FelFelhasznaloCsoportAl.SelectedValue & ",", "") &
                        "[pt_crm_alfolyamat_id]=" & pt.Sval(cmb_Alfolyamat.SelectedValue) &
                        "", -1, -1, False, "id")

    SQL.Add2Transaction("INSERT INTO pt_crm_jegyzet SET [pt_crm_ugy_id]=" & Id & ",[Kelt]=NOW()," &
                        "[Létrehozta pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("id") & "," &
                        "[Jegyzet]='" & SqlT(txt_Jegyzet.Text, -1, -1) & "'" &
                        "", -1, -1, False, "id")

    ' If EndTransaction does not return True, the form stays open with everything still entered.
    If SQL.EndTransaction Then
      DialogResult = DialogResult.OK
      Me.Close()
    End If
  End Sub

  Private Sub cmd_Megsem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
    DialogResult = DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub cmb_Fofolyamat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Fofolyamat.SelectedIndexChanged
    ' A positive main-process id reloads its subprocesses, ordered by [Sorrend], and preselects
    ' the first one. Otherwise the subprocess list is cleared.
    If pt.Sval(cmb_Fofolyamat.SelectedValue) > 0 Then
      SQL.Sql2ComboBox("SELECT [Alfolyamat elnevezése],[id] FROM pt_crm_alfolyamat WHERE [Aktív]=TRUE AND [pt_crm_fofolyamat_id]=" & pt.Sval(cmb_Fofolyamat.SelectedValue) & " ORDER BY [Sorrend]", cmb_Alfolyamat, Nothing, False, "", "Összes")
      If cmb_Alfolyamat.Items.Count > 0 Then
        cmb_Alfolyamat.SelectedIndex = 0
      End If
    Else
      cmb_Alfolyamat.DataSource = Nothing
    End If
  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    ' The group is copied before the user. Changing the group index fires the Al handler, which
    ' reloads cmb_FelFelhasznaloAl. Setting the user first would let that reload replace the list
    ' afterwards.
    cmb_FelFelhasznaloCsoportAl.SelectedValue = cmb_FelFelhasznaloCsoportFo.SelectedValue
    cmb_FelFelhasznaloAl.SelectedValue = cmb_FelFelhasznaloFo.SelectedValue
  End Sub

  Private Sub cmb_FelFelhasznaloCsoportAl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_FelFelhasznaloCsoportAl.SelectedIndexChanged
    SQL.Sql2ComboBox("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE " & IIf(cmb_FelFelhasznaloCsoportAl.SelectedIndex = 0, "", "AND [pt_t_felhasznalocsoportok_id]=" & pt.Sval(cmb_FelFelhasznaloCsoportAl.SelectedValue)), cmb_FelFelhasznaloAl, Nothing, True, "", "Mindegy")
  End Sub

  Private Sub HolnapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HolnapToolStripMenuItem.Click
    ' Quick-deadline items count from the current moment, not from the picker's value. For
    ' example, EgyHónap uses AddMonths(1), so 31 January becomes the last day of February.
    dtp_Hatarido.Value = Now.AddDays(1)
  End Sub

  Private Sub EgyHétToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EgyHétToolStripMenuItem.Click
    dtp_Hatarido.Value = Now.AddDays(7)

  End Sub

  Private Sub KétHétToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KétHétToolStripMenuItem.Click
    dtp_Hatarido.Value = Now.AddDays(14)

  End Sub

  Private Sub HáromHétToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HáromHétToolStripMenuItem.Click
    dtp_Hatarido.Value = Now.AddDays(21)

  End Sub

  Private Sub EgyHónapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EgyHónapToolStripMenuItem.Click
    dtp_Hatarido.Value = Now.AddMonths(1)

  End Sub

  Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
    ' Opens cmnu_Gyorsatum, whose items are the quick-deadline handlers, for the clicked link.
    GombhozTartozoMenuMegjelenitese(sender, cmnu_Gyorsatum, True)
  End Sub

  Private Sub txt_Jegyzet_GotFocus(sender As Object, e As EventArgs) Handles txt_Jegyzet.GotFocus
    ' While the note has focus, Enter does not trigger cmd_Rendben. Leaving the note restores it
    ' as the accept button.
    AcceptButton = Nothing
  End Sub

  Private Sub txt_Jegyzet_LostFocus(sender As Object, e As EventArgs) Handles txt_Jegyzet.LostFocus
    AcceptButton = cmd_Rendben
  End Sub

  Private Sub txt_Jegyzet_TextChanged(sender As Object, e As EventArgs) Handles txt_Jegyzet.TextChanged

  End Sub

  Private Sub Usr_cmbUgyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles Usr_cmbUgyfel.SelectedValueChanged
    ' Every customer selection overwrites email, name and phone with that customer's stored
    ' values, and only when exactly one row is found. The copied email and phone then reach the
    ' case insert.
    Dim DT As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & Usr_cmbUgyfel.SelectedValue & " LIMIT 1", False, Nothing)
    If DT.Rows.Count = 1 Then
      txt_Email.Text = pt.Strim(DT.Rows(0).Item("Email"), "", False)
      txt_Nev.Text = pt.Strim(DT.Rows(0).Item("Számlázási név"), "", False)
      txt_Telefon.Text = pt.Strim(DT.Rows(0).Item("Telefon"), "", False)
    End If
  End Sub
End Class
