''' <summary>
''' Lets the user set a new stock quantity and supporting data, which the caller then uses. Load
''' formats the previous quantity from nud_KeszletMennyiseg.Tag, loads the active users (defaulting
''' to the current one) and offers earlier modification remarks. The net and gross unit-price fields
''' mirror each other through pt.Brutto and pt.Netto with the rate in txt_AfaNeve.Tag. Only the
''' field the user is typing in drives the other. OK is refused when the quantity is unchanged and
''' row deletion is not requested.
''' </summary>
Public Class frm_R_Keszlet_MennyisegModositasa_Adatlap_2
    ' A hívó tölti a mezőket: nud_KeszletMennyiseg.Tag a módosítás előtti készlet, txt_AfaNeve.Tag
    ' az ÁFA kulcs. A készletmozgást Rendben után a hívó rögzíti.

    Private Sub frm_R_Keszlet_MennyisegModositasa_Adatlap_2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        nud_NettoEgysegar.DecimalPlaces = pt.nEgységárTizedesekSzáma
        nud_BruttoEgysegar.DecimalPlaces = pt.nEgységárTizedesekSzáma
        txt_EddigiKeszlet.Text = Format(pt.Sval(nud_KeszletMennyiseg.Tag), "N" & nud_KeszletMennyiseg.DecimalPlaces)
        pt.SQL.Sql2ComboBox("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE ORDER BY [Név]", cmb_Felhasznalo, Nothing, False, "", "Összes")
        ' Preselects the user from the first row of pt.dtPt_v_t_felhasznalo.
        cmb_Felhasznalo.SelectedValue = pt.dtPt_v_t_felhasznalo.Rows(0)("id")
        ' Korábbi módosítások megjegyzései választhatók (a hívó "Módosítás. " előtagot tesz eléjük).
        pt.SQL.Sql2ComboBox("SELECT DISTINCT SUBSTRING([Bizonylat megjegyzés] FROM 12) AS [Megjegyzés] FROM pt_raktar_mozgas_fej WHERE [Bizonylat megjegyzés] LIKE 'Módosítás. _%' ORDER BY 1", cmb_Megjegyzes, "")
    End Sub

    Private Sub frm_R_Keszlet_MennyisegModositasa_Adatlap_2_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        nud_KeszletMennyiseg.Focus()
        ' Selecting the whole text lets the first keystroke replace the old value.
        nud_KeszletMennyiseg.Select(0, nud_KeszletMennyiseg.Text.Length)
    End Sub

    Private Sub nud_NettoEgysegar_ValueChanged(sender As Object, e As EventArgs) Handles nud_NettoEgysegar.ValueChanged
        ' Setting the gross field raises its own ValueChanged. That field is not focused, so it
        ' exits without writing back, which prevents a loop.
        If Not nud_NettoEgysegar.Focused Then Exit Sub
        pt.NudSetValue(nud_BruttoEgysegar, pt.Brutto(nud_NettoEgysegar.Value, pt.Sval(txt_AfaNeve.Tag)))
    End Sub

    Private Sub nud_BruttoEgysegar_ValueChanged(sender As Object, e As EventArgs) Handles nud_BruttoEgysegar.ValueChanged
        If Not nud_BruttoEgysegar.Focused Then Exit Sub
        pt.NudSetValue(nud_NettoEgysegar, pt.Netto(nud_BruttoEgysegar.Value, pt.Sval(txt_AfaNeve.Tag)))
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        ' An indeterminate checkbox also counts as not unchecked, so in that state an unchanged
        ' quantity is accepted.
        If nud_KeszletMennyiseg.Value = pt.Sval(nud_KeszletMennyiseg.Tag) And chk_KeszletSorTorlese.CheckState = CheckState.Unchecked Then
            pt.SetError(nud_KeszletMennyiseg, ErrorProvider1, pt_dic.x("Az új készlet mennyiség megegyezik a jelenlegivel."))
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
