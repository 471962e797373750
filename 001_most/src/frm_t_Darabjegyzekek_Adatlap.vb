' A dialog for creating or editing one parent/child item link with a quantity in the
' pt_t_tetel_darabjegyzek table. Before showing it, the caller sets the record id and, optionally,
' a parent item id. Once the form becomes visible, a one-shot timer sets up both item pickers and,
' for an existing record, loads its values. The OK button checks the input and rejects a duplicate
' link, then closes with DialogResult.OK. The form itself writes nothing to the database.
Option Strict Off
Option Explicit On
Public Class frm_t_Darabjegyzekek_Adatlap

    Public nPt_t_tetel_darabjegyzek_id As Integer = -1            ' Ha ennél nagyobb, akkor módosítunk egy meglévő id azonosítón lévő rekordot
    Public nPt_t_tetel_szulo_id As Integer = -1                   ' Ha ennél nagyobb, akkor egy szülői tételt kell felajánlani az üres adatlap első lépésében.

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

        ' The empty-selection check applies to the parent only while its picker is enabled, but
        ' the equality check below still compares its value.
        If cmb_Szulo.Enabled Then
            If cmb_Szulo.NincsKivalasztva Then
                Exit Sub
            End If
        End If

        If cmb_Gyermek.NincsKivalasztva Then
            Exit Sub
        End If

        If cmb_Szulo.SelectedValue = cmb_Gyermek.SelectedValue Then
            pt.SetError(cmb_Gyermek, ErrorProvider1, "A szülő és gyermek tétel nem lehet azonos!")
            Exit Sub
        End If

        ' A negative quantity passes this check; only zero is rejected.
        If nud_Mennyiseg.Value = 0 Then
            pt.SetError(nud_Mennyiseg, ErrorProvider1, "Mennyiség nem lehet nulla!")
            Exit Sub
        End If

        ' Excluding the edited record's own id lets a record be saved with its pair unchanged.
        ' With LIMIT 1, at most one row comes back, so a count of 1 means another link already
        ' joins these two items.
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_darabjegyzek WHERE [Szülő pt_t_tetel_id]=" & cmb_Szulo.SelectedValue & " AND [Gyermek pt_t_tetel_id]=" & cmb_Gyermek.SelectedValue & " AND [id]<>" & nPt_t_tetel_darabjegyzek_id & " LIMIT 1", False, Nothing)

        If dt.Rows.Count = 1 Then
            pt.SetError(cmb_Gyermek, ErrorProvider1, "Ez a szülő/gyermek összekapcsolás már létezik!")
            Exit Sub
        End If

        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frm_t_Darabjegyzekek_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_t_Darabjegyzekek_Adatlap_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            ' Setup is deferred to the timer so that it runs after the form is shown.
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is turned off first, so setup runs once each time the form becomes visible.
        tmr_Load.Enabled = False

        TabPage1.Text = Me.Text


        pt.TetelKivalasztoIni(cmb_Szulo, False, 0, False, False, 0, 1, False, False, 0)

        cmb_Szulo.lbl_Kivalaszt.Text = "Szülő tétel:"
        cmb_Szulo.SelectedValue = nPt_t_tetel_szulo_id

        pt.TetelKivalasztoIni(cmb_Gyermek, False, 0, False, False, 0, 1, False, False, 0)
        cmb_Gyermek.lbl_Kivalaszt.Text = "Gyermek tétel:"


        ' For a new record (id -1 or 0), loading stops here and the pickers and quantity keep
        ' their initial values.
        If nPt_t_tetel_darabjegyzek_id <= 0 Then
            Exit Sub
        End If

        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel_darabjegyzek WHERE [id]=" & nPt_t_tetel_darabjegyzek_id & " LIMIT 1", False, Nothing)
        cmb_Szulo.SelectedValue = dt.Rows(0)("Szülő pt_t_tetel_id")
        cmb_Gyermek.SelectedValue = dt.Rows(0)("Gyermek pt_t_tetel_id")
        nud_Mennyiseg.Value = dt.Rows(0)("Beépülő mennyiség")

    End Sub

    Private Sub cmb_Gyermek_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_Gyermek.SelectedValueChanged
        ' A selection that does not convert to a positive number clears the unit box. If the
        ' lookup finds no row, the previous unit text stays.
        If pt.Sval(cmb_Gyermek.SelectedValue) > 0 Then

            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Mértékegység] FROM pt_v_t_tetel WHERE [id]=" & cmb_Gyermek.SelectedValue & " LIMIT 1", False, Nothing)
            If dt.Rows.Count = 1 Then
                txt_GyermekMe.Text = pt.Strim(dt.Rows(0)(0), "", False)
            End If
        Else
            txt_GyermekMe.Text = ""
        End If
    End Sub

    Private Sub cmb_Szulo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_Szulo.SelectedValueChanged
        ' This mirrors the child handler, but for the parent's unit box.
        If pt.Sval(cmb_Szulo.SelectedValue) > 0 Then

            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Mértékegység] FROM pt_v_t_tetel WHERE [id]=" & cmb_Szulo.SelectedValue & " LIMIT 1", False, Nothing)

            If dt.Rows.Count = 1 Then
                txt_SzuloMe.Text = pt.Strim(dt.Rows(0)(0), "", False)
            End If
        Else
            txt_SzuloMe.Text = ""
        End If
    End Sub

End Class
