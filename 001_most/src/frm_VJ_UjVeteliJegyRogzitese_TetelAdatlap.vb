''' <summary>
''' A dialog that adds or edits one item line of a record in pt_vetelijegy_tetel. The caller sets
''' the line id (zero for a new line) and the header id before showing it. Load fills the item
''' picker and, for an existing line, reads its stored values. Choosing an item pulls in its unit,
''' default net unit price and whole-number rule, and any change to quantity or price recomputes the
''' net total. OK writes one INSERT or UPDATE and closes with DialogResult.OK; Cancel closes without
''' writing.
''' </summary>
Public Class frm_VJ_UjVeteliJegyRogzitese_TetelAdatlap
    ''' <summary>
    ''' Zero makes save insert a new row; a positive id is loaded on open and updated on save.
    ''' </summary>
    Public nPt_vetelijegy_tetel_id As Integer = 0
    ''' <summary>
    ''' Written into every saved row as its header link, so the caller must set it before OK.
    ''' </summary>
    Public nPt_vetelijegy_fej_id As Integer

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frm_VJ_UjVeteliJegyRogzitese_TetelAdatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pt.TetelKivalasztoIni(usrcmb_Tetel, False, 0, False, True, 0, 1.0, False, False, 0)
        If nPt_vetelijegy_tetel_id > 0 Then
            Dim dt As DataTable
            ' Assumes the row exists; an empty result fails at Rows(0).
            dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_vetelijegy_tetel WHERE [id]=" & nPt_vetelijegy_tetel_id & " LIMIT 1", False, Nothing)
            ' If this raises SelectedValueChanged, the item's default price written there is
            ' overwritten by the stored price below, so this order matters.
            usrcmb_Tetel.SelectedValue = CInt(dt.Rows(0)("pt_t_tetel_id"))
            nud_Mennyiseg.Value = CDec(dt.Rows(0)("Mennyiség"))
            nud_NettoVeteliEgysegar.Value = CDec(dt.Rows(0)("Nettó egységár"))
            txt_TetelMegjegyzes.Text = CStr(dt.Rows(0)("Tétel megjegyzés"))
        End If
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Returns silently, without an error mark, when no item is chosen.
        If usrcmb_Tetel.NincsKivalasztva Then Exit Sub
        If nud_Mennyiseg.Value = 0 Then
            pt.SetError(nud_Mennyiseg, ErrorProvider1, "Mennyiség nem lehet nulla.")
            Exit Sub
        End If
        Dim sSQL As String = ""
        If nPt_vetelijegy_tetel_id = 0 Then
            ' Uses the INSERT ... SET form so both branches share the same column list.
            sSQL = sSQL & "INSERT INTO pt_vetelijegy_tetel SET "
        Else
            sSQL = sSQL & "UPDATE pt_vetelijegy_tetel SET "
        End If
        sSQL = sSQL & "[pt_vetelijegy_fej_id]=" & nPt_vetelijegy_fej_id & ","
        sSQL = sSQL & "[pt_t_tetel_id]=" & usrcmb_Tetel.SelectedValue & ","
        sSQL = sSQL & "[Mennyiség]=" & pt.SqlSzam(nud_Mennyiseg.Value, False) & ","
        sSQL = sSQL & "[Tétel megjegyzés]='" & pt.SqlT(txt_TetelMegjegyzes.Text, -1, -1) & "',"
        sSQL = sSQL & "[Nettó egységár]=" & pt.SqlSzam(nud_NettoVeteliEgysegar.Value, False) & " "
        ' Only updates get a WHERE clause; without it an UPDATE would change every row.
        If nPt_vetelijegy_tetel_id <> 0 Then sSQL = sSQL & "WHERE [id]=" & nPt_vetelijegy_tetel_id & " "
        pt.SQL.Sql2Execute(sSQL, False, -1, True, 60, -1, "", "id")
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub usrcmb_Tetel_Load(sender As Object, e As EventArgs) Handles usrcmb_Tetel.Load

    End Sub

    Private Sub usrcmb_Tetel_SelectedValueChanged(sender As Object, e As EventArgs) Handles usrcmb_Tetel.SelectedValueChanged
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Mértékegység],[Csak egész lehet],[Beszerzési nettó egységár] FROM pt_v_t_tetel WHERE [id]=" & pt.Sval(usrcmb_Tetel.SelectedValue) & " LIMIT 1", False, Nothing)
        If dt.Rows.Count = 1 Then
            txt_Mertekegyseg.Text = pt.Strim(dt.Rows(0)("Mértékegység"), "", False)
            nud_NettoVeteliEgysegar.Value = CDec(dt.Rows(0)("Beszerzési nettó egységár"))
            ' Whole-number items allow 0 decimal places, others 2.
            nud_Mennyiseg.DecimalPlaces = CInt(IIf(CBool(dt.Rows(0)("Csak egész lehet")), 0, 2))
        Else
            txt_Mertekegyseg.Text = ""
            ' DecimalPlaces keeps the previous item's setting.
            nud_NettoVeteliEgysegar.Value = 0
        End If
    End Sub

    Private Sub nud_Mennyiseg_ValueChanged(sender As Object, e As EventArgs) Handles nud_Mennyiseg.ValueChanged
        NettoErtekSzamol()
    End Sub

    Private Sub nud_NettoVeteliEgysegar_ValueChanged(sender As Object, e As EventArgs) Handles nud_NettoVeteliEgysegar.ValueChanged
        NettoErtekSzamol()
    End Sub

    Private Sub NettoErtekSzamol()
        ' For example, 2.5 × 1200 gives 3000.
        nud_NettoVeteliEgysegarErtek.Value = nud_NettoVeteliEgysegar.Value * nud_Mennyiseg.Value
    End Sub
End Class
