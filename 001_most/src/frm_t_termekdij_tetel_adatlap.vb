''' <summary>
''' Adds one new product-fee item. Loading fills the code-group and category combos with the
''' distinct values already in pt_t_termekdijtetelek. OK checks the required fields, rejects a code
''' group, position and code triple that already exists, then inserts the row. Every value is
''' trimmed with pt.Strim both for the duplicate lookup and for the insert, so the two compare the
''' same text.
''' </summary>
Public Class frm_t_termekdij_tetel_adatlap

    Private Sub frm_t_termekdij_tetel_adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Kódcsoport] FROM pt_t_termekdijtetelek ORDER BY [Kódcsoport]", cmb_Kodcsoport, "")
        ' Empty categories are left out of this list, unlike the code-group list.
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Kategória] FROM pt_t_termekdijtetelek WHERE [Kategória]<>'' ORDER BY [Kategória]", cmb_Kategoria, "")
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If pt.ComboBoxUres(cmb_Kodcsoport, ErrorProvider1, True, lbl_Kodcsoport) Then Exit Sub
        If pt.TextBoxUres(txt_Pozicio, ErrorProvider1) Then Exit Sub
        If pt.TextBoxUres(txt_Kod, ErrorProvider1) Then Exit Sub
        If pt.TextBoxUres(txt_Megnevezes, ErrorProvider1) Then Exit Sub

        ' Egy díjtételt a kódcsoport, a pozíció és a kód együtt azonosít.
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [id] FROM pt_t_termekdijtetelek WHERE [Kódcsoport]=? AND [Pozíció]=? AND [Kód]=? LIMIT 1",
                                                    {pt.Strim(cmb_Kodcsoport.Text), pt.Strim(txt_Pozicio.Text), pt.Strim(txt_Kod.Text)}, False)
        Dim lVanMar As Boolean = dt.Rows.Count > 0
        dt.Dispose()
        If lVanMar Then
            pt.SetError(txt_Kod, ErrorProvider1, pt_dic.x("Ilyen kódcsoport, pozíció és kód már szerepel a díjtételek között."))
            Exit Sub
        End If

        Dim t As String = "INSERT INTO pt_t_termekdijtetelek SET [Kódcsoport]=?,[Pozíció]=?,[Kód]=?,[Kategória]=?,[Megnevezés]=?"
        ' The dialog closes with OK only when the call returns 1; any other result leaves it open
        ' with the entered data.
        If pt.SQL.Sql2ExecuteP(t, {pt.Strim(cmb_Kodcsoport.Text), pt.Strim(txt_Pozicio.Text), pt.Strim(txt_Kod.Text), pt.Strim(cmb_Kategoria.Text), pt.Strim(txt_Megnevezes.Text)},
                               False, -1, True, 60, -1, "", "id") = 1 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
