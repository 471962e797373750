''' <summary>
''' Validates a start/end value pair and a pricing choice, then closes the dialog with DialogResult
''' OK only when every check passes; Cancel closes it without any checks.
''' </summary>
Public Class frm_t_TelelTorzs_AkcioBeallitasa_AdatlapAdatlap

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Start must be strictly earlier than end, so equal values also fail.
        If dtp_Start.Value >= dtp_End.Value Then
            ' Each failed check flags its control and exits, leaving the dialog open and showing
            ' only the first problem.
            pt.SetError(dtp_Start, ErrorProvider1, pt_dic.x("A beállított kezdő és befejező értékek hibásak."))
            Exit Sub
        End If
        If rdo_EgyformaAr.Checked = False And rdo_Szazalekos.Checked = False Then
            pt.SetError(rdo_EgyformaAr, ErrorProvider1, pt_dic.x("Nincs kiválasztva árképzés módja."))
            Exit Sub
        End If


        ' Only the selected pricing mode's amount is checked for zero.
        If rdo_EgyformaAr.Checked Then
            If nud_EgyformaAr.Value = 0 Then
                pt.SetError(nud_EgyformaAr, ErrorProvider1, pt_dic.x("Az ár nem lehet nulla."))
                Exit Sub
            End If
        End If

        If rdo_Szazalekos.Checked Then
            If nud_SzazalekosKedvezmeny.Value = 0 Then
                pt.SetError(nud_SzazalekosKedvezmeny, ErrorProvider1, pt_dic.x("A kedvezmény százaléka nem lehet nulla."))
                Exit Sub
            End If
        End If




        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
