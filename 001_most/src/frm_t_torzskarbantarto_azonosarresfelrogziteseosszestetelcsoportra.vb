''' <summary>
''' Sets one margin percentage for a chosen active price category on every item group at once. The
''' category list is ordered by display weight, then by name, and carries the id as the selected
''' value. OK updates the existing group-category rows and inserts the missing ones in a single
''' transaction. For example, with five item groups of which two already have a row for the
''' category, two rows are updated and three are added.
''' </summary>
Public Class frm_t_torzskarbantarto_azonosarresfelrogziteseosszestetelcsoportra

    Private Sub frm_t_torzskarbantarto_azonosarresfelrogziteseosszestetelcsoportra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pt.SQL.Sql2ComboBox("SELECT [Árkategória],[id] FROM pt_t_arkategoria_csoport WHERE [Aktív]=TRUE ORDER BY [Súly a megjelenítéshez],1", cmb_Arkategoria, "")
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If pt.ComboBoxUres(cmb_Arkategoria, ErrorProvider1, False, lbl_Arkategoria) Then Exit Sub

        Dim nArkategoria As Integer = CInt(cmb_Arkategoria.SelectedValue)
        Dim nArres As Decimal = nud_ArresSzazalek.Value
        pt.Dolgozom(Me, True)
        pt.SQL.BeginTransaction(Me.Text, IsolationLevel.ReadCommitted, Nothing)
        ' A már meglévő tételcsoport-árkategória párok módosulnak, a hiányzók felvitelre kerülnek.
        pt.SQL.Add2TransactionP("UPDATE pt_t_tetel_csoport_es_pt_t_arkategoria_csoport_arres SET [Árrés százalék]=? WHERE [pt_t_arkategoria_csoport_id]=?", {nArres, nArkategoria}, -1, -1, False, "id")
        ' Parameters follow placeholder order: the category id and the margin for the selected
        ' columns, then the category id again for the NOT EXISTS test.
        pt.SQL.Add2TransactionP("INSERT INTO pt_t_tetel_csoport_es_pt_t_arkategoria_csoport_arres ([pt_t_tetel_csoport_id],[pt_t_arkategoria_csoport_id],[Árrés százalék]) SELECT cs.[id],?,? FROM pt_t_tetel_csoport cs WHERE NOT EXISTS (SELECT 1 FROM pt_t_tetel_csoport_es_pt_t_arkategoria_csoport_arres a WHERE a.[pt_t_tetel_csoport_id]=cs.[id] AND a.[pt_t_arkategoria_csoport_id]=?)", {nArkategoria, nArres, nArkategoria}, -1, -1, False, "id")
        Dim lSikeres As Boolean = pt.SQL.EndTransaction()
        pt.Dolgozom(Me, False)

        ' If EndTransaction reports failure, the dialog stays open.
        If lSikeres Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
