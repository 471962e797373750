''' <summary>
''' A dialog for entering or editing one customer-specific selling price for an item, with a
''' validity interval, net and gross unit price, and currency. Loading waits for a timer that starts
''' whenever the form becomes visible. The timer fills the controls from the customer's default
''' currency and, when an existing record id is set, from that record. Picking an item loads its
''' list prices and VAT rate, which the net and gross boxes use to recompute each other. OK closes
''' only once an item is chosen and the interval is ordered; the form writes nothing itself.
''' </summary>
Public Class frm_t_UgyfelEgyediArak_Adatlap
  ''' <summary>
  ''' A value above zero loads that existing row on the timer tick; the default of -1 means a new
  ''' entry. Set it before showing the form.
  ''' </summary>
  Public nPt_t_tetel_ugyfel_egyediarak_id As Integer = (-1)
  ''' <summary>
  ''' Must be set before showing; the tick queries this customer and reads Rows(0), so the customer
  ''' row must exist.
  ''' </summary>
  Public nPt_t_ugyfel_id As Integer = (-1)
  Dim dtPt_t_ugyfel As DataTable
  ''' <summary>
  ''' Stays False during the initial fill so that selection changes do not call TetelValasztva until
  ''' the tick finishes.
  ''' </summary>
  Dim lLoaded As Boolean = False
  Private Sub cmd_Megsem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub frm_t_UgyfelEgyediArak_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    TabPage1.Text = Me.Text
  End Sub

  Private Sub frm_t_UgyfelEgyediArak_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
    If Me.Visible Then
      tmr_Load.Enabled = True
    End If
  End Sub

  Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
    ' Disabled first so the load runs once per showing; VisibleChanged re-enables it on the next
    ' show.
    tmr_Load.Enabled = False
    TetelKivalasztoIni(Usrcmb_Tetel, False, 0, False, False, 0, 1.0, False, False, 0)

    dtp_Tol.Value = Now
    Try
      ' Falls back to 3000-01-01 if assigning MaxDate throws.
      dtp_Ig.Value = dtp_Ig.MaxDate
    Catch ex As Exception
      dtp_Ig.Value = New Date(3000, 1, 1)
    End Try

    dtPt_t_ugyfel = SQL.Sql2DataTable("SELECT [Alapértelmezett pénznem] FROM pt_v_t_ugyfel WHERE [id]=" & nPt_t_ugyfel_id & " LIMIT 1", False, Nothing)
    Penznem2Cmb(cmb_Penznem, False, "Összes")
    ' Preselects the customer's default currency only when its trimmed value has exactly three
    ' characters.
    If Strim(dtPt_t_ugyfel.Rows(0)("Alapértelmezett pénznem"), "", False).Length = 3 Then CmbSelect(cmb_Penznem, CStr(dtPt_t_ugyfel.Rows(0)("Alapértelmezett pénznem")), False, False)

    If nPt_t_tetel_ugyfel_egyediarak_id > 0 Then
      Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_ugyfel_egyediarak WHERE [id]=" & nPt_t_tetel_ugyfel_egyediarak_id & " LIMIT 1", False, Nothing)
      ' lLoaded is still False here, so the event handler skips TetelValasztva and it is called
      ' explicitly on the next line.
      Usrcmb_Tetel.SelectedValue = CInt(dt.Rows(0)("pt_t_tetel_id"))
      TetelValasztva()
      dtp_Tol.Value = CDate(dt.Rows(0)("Érvényesség első napja"))
      Try
        dtp_Ig.Value = CDate(dt.Rows(0)("Érvényesség utolsó napja"))
      Catch ex As Exception
        dtp_Ig.Value = New Date(3000, 1, 1)
      End Try
      nud_NettoEgysegar.Value = CDec(dt.Rows(0)("Eladási nettó egységár"))
      ' Applied after TetelValasztva, so the record's stored currency overrides the default it
      ' chose.
      CmbSelect(cmb_Penznem, CStr(dt.Rows(0)("Pénznem")), False, False)
    End If
    lLoaded = True
    Usrcmb_Tetel.Focus()
  End Sub

  Private Sub TetelValasztva()
    Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Eladási nettó egységár],[Eladási bruttó egységár],[ÁFA kulcs],[Pénznem] FROM pt_v_t_tetel WHERE [id]=" & CStr(Sval(Usrcmb_Tetel.SelectedValue)) & " LIMIT 1", False, Nothing)
    If dt.Rows.Count = 1 Then
      nud_TT_netto.Value = CDec(dt.Rows(0)("Eladási nettó egységár"))
      nud_TT_brutto.Value = CDec(dt.Rows(0)("Eladási bruttó egységár"))
      nud_TT_AfaKulcs.Value = CDec(dt.Rows(0)("ÁFA kulcs"))
      txt_TT_Penznem.Text = CStr(dt.Rows(0)("Pénznem"))
      ' The customer's three-character default currency takes precedence over the item's own
      ' currency.
      If Strim(dtPt_t_ugyfel.Rows(0)("Alapértelmezett pénznem"), "", False).Length = 3 Then
        CmbSelect(cmb_Penznem, CStr(dtPt_t_ugyfel.Rows(0)("Alapértelmezett pénznem")), False, False)
      Else
        CmbSelect(cmb_Penznem, CStr(dt.Rows(0)("Pénznem")), False, False)
      End If
    Else
      ' When no item row matches, the list price fields are zeroed.
      nud_TT_netto.Value = 0
      nud_TT_brutto.Value = 0
      nud_TT_AfaKulcs.Value = 0
      txt_TT_Penznem.Text = ""
    End If
    dt.Dispose()
  End Sub

  Private Sub nud_NettoEgysegar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_NettoEgysegar.ValueChanged
    ' Both price handlers use the VAT rate from the selected item, so a change to either box
    ' recomputes the other.
    NudSetValue(nud_BruttoEgysegar, Brutto(CDbl(nud_NettoEgysegar.Value), CDbl(nud_TT_AfaKulcs.Value)))
  End Sub

  Private Sub nud_BruttoEgysegar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nud_BruttoEgysegar.ValueChanged
    NudSetValue(nud_NettoEgysegar, Netto(CDbl(nud_BruttoEgysegar.Value), CDbl(nud_TT_AfaKulcs.Value)))
  End Sub

  Private Sub cmd_Rendben_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Rendben.Click
    ErrorProvider1.Clear()
    If Usrcmb_Tetel.NincsKivalasztva() Then Exit Sub
    ' A start date after the end date marks the end picker and keeps the dialog open.
    If dtp_Tol.Value > dtp_Ig.Value Then
      SetError(dtp_Ig, ErrorProvider1, "A beállított intervallum hibás.")
      Exit Sub
    End If
    Me.DialogResult = Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub

  Private Sub cmb_Tetel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    TetelValasztva()
  End Sub

  Private Sub Usrcmb_Tetel_Load(sender As Object, e As EventArgs) Handles Usrcmb_Tetel.Load

  End Sub

  Private Sub Usrcmb_Tetel_SelectedValueChanged(sender As Object, e As EventArgs) Handles Usrcmb_Tetel.SelectedValueChanged
    ' After loading, each user change of item refreshes the list prices and the currency.
    If lLoaded Then TetelValasztva()
  End Sub
End Class
