''' <summary>
''' A printer and tray picker dialog: each time it becomes visible it fills the printer list and
''' reselects the saved printer, each printer change refills the tray list, and the two buttons set
''' DialogResult before closing.
''' </summary>
Public Class frm_x_NyomtatoValaszto
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frm_x_NyomtatoValaszto_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub
    Private Sub frm_x_NyomtatoValaszto_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Filling happens here rather than in the empty Load handler, so the printer list is
            ' rebuilt every time the form is shown again.
            pt.PrinterList2Combo(cmb_Nyomtato, False, False, False)               ' Nyomtatók felsorolása

            ' Ez az űrlap mindig hívás előtt meg kell NYITNI:
            Dim _RegisterKulcsNev As String = "set_reg_cmb_BizonylatokNyomtatasanakHelye"
            Dim _Eredmeny As String
            _Eredmeny = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan(_RegisterKulcsNev, "")
            Call pt.CmbSelect(cmb_Nyomtato, _Eredmeny, False, False)
            ' Ennyivel egyszerű visszatölteni!

            pt.Dolgozom(Me, False)
        End If
    End Sub

    Private Sub cmb_Nyomtato_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Nyomtato.SelectedIndexChanged
        pt.Dolgozom(Me, True)
        ' Trays are listed for the printer name shown in the combo's text, between a Dolgozom call
        ' with True and one with False.
        pt.PrinterTalcaList2Combo(cmb_Nyomtato.Text, cmb_Talca)
        pt.Dolgozom(Me, False)
    End Sub
End Class
