''' <summary>
''' Pultos eladás zárása: fizetési mód (készpénz / bankkártya; a Tag a pt_t_fizetesimod azonosítója)
''' és bizonylat (nyugta vagy adóügyi számla) választása a fizetendő összeg mellett.
''' </summary>
Public Class frm_k_PultosEladasPenztargeppel_SzamlaVagyBlokk_Adatlap

    Private Sub frm_k_PultosEladasPenztargeppel_SzamlaVagyBlokk_Adatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        rdo_Keszpenz.Tag = FizetesiModId("Készpénz")
        rdo_Bankkartya.Tag = FizetesiModId("Bankkártya")
        ' Hiányzó fizetési mód nem választható.
        rdo_Keszpenz.Enabled = rdo_Keszpenz.Tag > 0
        rdo_Bankkartya.Enabled = rdo_Bankkartya.Tag > 0
        If rdo_Keszpenz.Enabled Then rdo_Keszpenz.Checked = True Else rdo_Bankkartya.Checked = rdo_Bankkartya.Enabled
    End Sub

    ''' <summary>
    ''' A fizetési mód a nevével vagy a megjegyzésében szereplő névvel azonosítva (mint a számlakészítésnél).
    ''' </summary>
    Private Function FizetesiModId(cNev As String) As Integer
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [id] FROM pt_t_fizetesimod WHERE [Fizetési mód] ILIKE ? OR [Megjegyzés] ILIKE ? ORDER BY [Fizetési mód] ILIKE ? DESC,[id] LIMIT 1", {pt.Strim(cNev), "%" & pt.Strim(cNev) & "%", pt.Strim(cNev)})
        If dt.Rows.Count = 0 Then Return 0
        Return dt.Rows(0)("id")
    End Function

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If Not rdo_Keszpenz.Checked And Not rdo_Bankkartya.Checked Then
            pt.SetError(grp_FizetesiMod, ErrorProvider1, pt_dic.x("Nincs kiválasztva."))
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
