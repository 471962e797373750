' Dialog for a technical annulment of a report sent to NAV, collecting an annulment code and a
' detail text. Load fills the read-only guidance, Shown fills the code list, and the two buttons
' close the form with OK or Cancel. OK is blocked while the detail check fails.
Imports OnlineSzamla

Public Class frm_M_BizonylatMuveletek_NavTechnikaiErvenytelenites

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' Cancel tells the caller that no annulment was requested.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frm_M_BizonylatMuveletek_NavTechnikaiErvenytelenites_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The group box caption mirrors the form title.
        GroupBox1.Text = Me.Text

        txt_Info.Text = ""
        txt_Info.AppendText("1. A technikai érvénytelenítés a NAV részére beküldött, technikailag hibás adatszolgáltatás érvénytelenítésére szolgál. Ez nem azonos a számla érvénytelenítésével vagy sztornózásával, és a számlát nem módosítja." & vbCrLf)
        txt_Info.AppendText(vbCrLf)
        txt_Info.AppendText("2. A technikai érvénytelenítést az Online Számla rendszerében, megfelelő jogosultsággal rendelkező felhasználóként, a 'Nyilatkozatok / Adatszolgáltatás érvénytelenítése' menüpontban jóvá kell hagyni." & vbCrLf)
        txt_Info.AppendText(vbCrLf)
        txt_Info.AppendText("3. A sikeres jóváhagyást követően a MOST programban le kell futtatni a 'NAV Online Számla / Összes nyitott számla státuszának frissítése' menüpontot.")

    End Sub

    Private Sub frm_M_BizonylatMuveletek_NavTechnikaiErvenytelenites_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        With cmb_AnnulmentCode.Items
            ' Each item pairs an AnnulmentCodeType key with its Hungarian label.
            .Add(New KeyValuePair(Of AnnulmentCodeType, String)(AnnulmentCodeType.ERRATIC_DATA, "Hibás adatok"))
            .Add(New KeyValuePair(Of AnnulmentCodeType, String)(AnnulmentCodeType.ERRATIC_INVOICE_ISSUE_DATE, "Hibás számlakiállítási dátum"))
            .Add(New KeyValuePair(Of AnnulmentCodeType, String)(AnnulmentCodeType.ERRATIC_INVOICE_NUMBER, "Hibás számlaszám"))
        End With

        ' The list shows the label (Value) of each pair.
        cmb_AnnulmentCode.DisplayMember = "Value"
        cmb_AnnulmentCode.ValueMember = "Key"

        ' Index 0 preselects ERRATIC_DATA, so a code is always chosen.
        cmb_AnnulmentCode.SelectedIndex = 0

        cmb_AnnulmentCode.Focus()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()

        ' If the check returns True, the handler exits and the dialog stays open.
        If pt.TextBoxUres(txt_Reszletes, ErrorProvider1, lbl_Reszletes) Then Exit Sub

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
