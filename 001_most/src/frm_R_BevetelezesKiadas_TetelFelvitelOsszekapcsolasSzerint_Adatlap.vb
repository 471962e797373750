''' <summary>
''' Dialog that collects a parent item, a quantity and, for items that need it, one expiry/lot row,
''' then closes with OK or Cancel for its owner form. Choosing a parent turns the lot grid on or
''' off, reloads it for the source selected on the owner form, and sets the unit text and allowed
''' decimals. OK checks, in order: a parent is chosen, the quantity is nonzero, at most one lot row
''' is selected, and the quantity does not exceed that row's stock. The owner must be a
''' frm_r_BevetelezesKiadas, because Load casts Owner to it. The grid's focus events clear the
''' accept button so Enter inside the grid does not close the dialog.
''' </summary>
Public Class frm_R_BevetelezesKiadas_TetelFelvitelOsszekapcsolasSzerint_Adatlap

  Private frmOwner_r_BevetelezesKiadas As frm_r_BevetelezesKiadas

  Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click

    DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()

  End Sub

  Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

    ErrorProvider1.Clear()

    ' A missing parent shows no error message; the click just returns.
    If Me.UsrCmb_Szulotetel.NincsKivalasztva Then
      Exit Sub
    End If

    If nud_Mennyiseg.Value = 0 Then
      pt.SetError(Me.lbl_Mennyiseg, ErrorProvider1, pt_dic.x("Mennyiség megadása kötelező."))
      Exit Sub
    End If

    ' The grid is enabled only for parents that track expiry or lot, so the stock check runs only
    ' for them.
    If Me.UsrGrd_LejaratEsLotKivalasztasa.Enabled Then

      If Me.UsrGrd_LejaratEsLotKivalasztasa.DataGridView1.SelectedRows.Count > 1 Then
        pt.SetError(Me.lbl_LejaratEsLotKivalasztasa, ErrorProvider1, pt_dic.x("Csak egy sort lehet kiválasztani!"))
        Exit Sub
      End If

      ' This makes sure a row is selected when the grid has one row, so the stock cell read below
      ' refers to a row.
      Me.UsrGrd_LejaratEsLotKivalasztasa.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()

      Dim szNev As String = "Mennyiség"
      ' Example: a stock cell of 5 with quantity 7 is rejected, while quantity 5 passes.
      Dim nRaktarkeszlet As Double = CDbl(pt.Sval(Me.UsrGrd_LejaratEsLotKivalasztasa.GetCellaSzoveg(szNev, True)))
      If CDbl(Me.nud_Mennyiseg.Value) > nRaktarkeszlet Then
        pt.SetError(Me.lbl_Mennyiseg, ErrorProvider1, pt_dic.x("A megadott mennyiség nem áll rendelkezésre."))
        Exit Sub
      End If

    End If

    DialogResult = Windows.Forms.DialogResult.OK

    Me.Close()

  End Sub

  Private Sub frm_R_BevetelezesKiadas_TetelFelvitelOsszekapcsolasSzerint_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    frmOwner_r_BevetelezesKiadas = Owner

    lbl_LejaratEsLotKivalasztasa.Enabled = False
    UsrGrd_LejaratEsLotKivalasztasa.Enabled = False

    ' The grid stays off until a parent selection turns it on.
    Me.UsrCmb_Szulotetel.Ini(New String() {"Szülő megnevezés", "Szülő pt_t_tetel_id"}, "pt_v_t_tetel_darabjegyzek", "", "Szülő megnevezés", False, True, False)

  End Sub

  Private Sub lnk_OsszekapcsolasiListaMegtekintese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_OsszekapcsolasiListaMegtekintese.LinkClicked

    ErrorProvider1.Clear()

    ' A value of 0 or less counts as no selection.
    If Me.UsrCmb_Szulotetel.SelectedValue > 0 Then
      pt.TetelOsszekapcsolasiListaMegtekintese(Me.UsrCmb_Szulotetel.SelectedValue)
    Else
      pt.SetError(sender, ErrorProvider1, "Nincs kiválasztva egy szülő tétel sem.")
    End If

  End Sub

  Private Sub UsrCmb_Szulotetel_Load(sender As Object, e As EventArgs) Handles UsrCmb_Szulotetel.Load

  End Sub

  Private Sub UsrCmb_Szulotetel_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_Szulotetel.SelectedValueChanged

    ErrorProvider1.Clear()

    If pt_raktar.TetelKezelLejaratiDatumotVagyLotot(Me.UsrCmb_Szulotetel.SelectedValue) Then
      lbl_LejaratEsLotKivalasztasa.Enabled = True
      UsrGrd_LejaratEsLotKivalasztasa.Enabled = True
      pt_raktar.TetelLejaratEsLotverzioi2UsrGrd(frmOwner_r_BevetelezesKiadas.usrcmb_Forras.SelectedValue, Me.UsrCmb_Szulotetel.SelectedValue, UsrGrd_LejaratEsLotKivalasztasa)
    Else
      lbl_LejaratEsLotKivalasztasa.Enabled = False
      UsrGrd_LejaratEsLotKivalasztasa.Enabled = False
      ' The ids are -1 here because the item keeps no expiry or lot.
      pt_raktar.TetelLejaratEsLotverzioi2UsrGrd(-1, -1, UsrGrd_LejaratEsLotKivalasztasa)
    End If

    If Me.UsrCmb_Szulotetel.SelectedValue > 0 Then

      Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Mértékegység],[Csak egész lehet] FROM pt_v_t_tetel WHERE [id]=" & CStr(Me.UsrCmb_Szulotetel.SelectedValue) & " LIMIT 1", False, Nothing)
      ' If no item row comes back, the unit and decimals keep their previous values.
      If dt.Rows.Count = 1 Then
        txt_Mertekegyseg.Text = CStr(dt.Rows(0)("Mértékegység"))
        If CBool(dt.Rows(0)("Csak egész lehet")) Then
          Me.nud_Mennyiseg.DecimalPlaces = 0
        Else
          Me.nud_Mennyiseg.DecimalPlaces = pt.nMennyisegTizedeseinekSzáma
        End If
      End If

    Else
      txt_Mertekegyseg.Text = ""
    End If

  End Sub

  Private Sub UsrGrd_LejaratEsLotKivalasztasa_LostFocus_control() Handles UsrGrd_LejaratEsLotKivalasztasa.LostFocus_control

    ' Once focus leaves the grid, Enter accepts the dialog again.
    Me.AcceptButton = Me.cmd_Rendben

  End Sub

  Private Sub UsrGrd_LejaratEsLotKivalasztasa_GotFocus_control() Handles UsrGrd_LejaratEsLotKivalasztasa.GotFocus_control

    Me.AcceptButton = Nothing

  End Sub

End Class
