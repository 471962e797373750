Public Class frm_t_termekdij_tetel_adatlap

    Private Sub frm_t_termekdij_tetel_adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Kódcsoport] FROM pt_t_termekdijtetelek ORDER BY [Kódcsoport]", cmb_Kodcsoport, "")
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
        Dim cFeltetel As String = "[Kódcsoport]='" & pt.SqlT(cmb_Kodcsoport.Text) & "' AND [Pozíció]='" & pt.SqlT(txt_Pozicio.Text) & "' AND [Kód]='" & pt.SqlT(txt_Kod.Text) & "'"
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_termekdijtetelek WHERE " & cFeltetel & " LIMIT 1", False, Nothing)
        Dim lVanMar As Boolean = dt.Rows.Count > 0
        dt.Dispose()
        If lVanMar Then
            pt.SetError(txt_Kod, ErrorProvider1, pt_dic.x("Ilyen kódcsoport, pozíció és kód már szerepel a díjtételek között."))
            Exit Sub
        End If

        Dim t As String = "INSERT INTO pt_t_termekdijtetelek SET "
        t &= "[Kódcsoport]='" & pt.SqlT(cmb_Kodcsoport.Text) & "'"
        t &= ",[Pozíció]='" & pt.SqlT(txt_Pozicio.Text) & "'"
        t &= ",[Kód]='" & pt.SqlT(txt_Kod.Text) & "'"
        t &= ",[Kategória]='" & pt.SqlT(cmb_Kategoria.Text) & "'"
        t &= ",[Megnevezés]='" & pt.SqlT(txt_Megnevezes.Text) & "'"
        If pt.SQL.Sql2Execute(t, False, -1, True, 60, -1, "", "id") = 1 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
