''' <summary>
''' Handles one reminder row from pt_emlekezteto. It relies on nKovetkezoFeladat_pt_emlekezteto_id
''' and cKovetkezoFeladat_CegNeve being set before the form becomes visible, because both pick the
''' row and the database it lives in. On each show the form loads that row's time and text. The user
''' can delete the row, reschedule it with a new time and text, or cancel. Delete and save both
''' reset the id to 0 and close with OK, while cancel closes with Cancel and leaves the id
''' unchanged.
''' </summary>
Public Class frm_EgyFeladatElintezese
    Private Sub cmd_Megsem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub lnk_Torles_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_Torles.LinkClicked
        ' Deletes by the shared id in the company's database. The id is cleared only after the
        ' statement has run.
        Sql2Execute("DELETE FROM pt_emlekezteto WHERE id=" & nKovetkezoFeladat_pt_emlekezteto_id, _
             aAdatbazisok(Ceg2Index(cKovetkezoFeladat_CegNeve)).PGcon, False, True)
        nKovetkezoFeladat_pt_emlekezteto_id = 0
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frm_EgyFeladatElintezese_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = Application.ProductName
    End Sub

    Private Sub frm_EgyFeladatElintezese_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            ' If the stored value differs from the current one, setting CheckState raises
            ' CheckedChanged, which writes the same value straight back.
            chk_EmlekeztetoBuborekHelyettAzonnalForm.CheckState = RegRead("chk_EmlekeztetoBuborekHelyettAzonnalForm", 0)
            ' Feltöltés.
            Dim DT As DataTable
            DT = Sql2DataTable("SELECT * FROM pt_emlekezteto " & _
                               "WHERE id=" & nKovetkezoFeladat_pt_emlekezteto_id, _
                               aAdatbazisok(Ceg2Index(cKovetkezoFeladat_CegNeve)).PGcon)
            ' The controls are filled only when exactly one row matches. Otherwise they keep
            ' whatever values they held before.
            If DT.Rows.Count = 1 Then
                dtp_Mikor.Value = DT.Rows(0)("Figyelmeztetés időpontja")
                ' MinDate and Value are both set to the moment of showing. cmd_Rogzit treats them
                ' still being equal as no new time chosen. For example, shown at 10:00 both read
                ' 10:00, and lnk_EgyOraMulva moves Value to 11:00.
                dtp_MikorUjra.MinDate = Now()
                dtp_MikorUjra.Value = dtp_MikorUjra.MinDate()
                txt_Szoveg.Text = DT.Rows(0)("Figyelmeztetés szövege")
            End If
        End If
    End Sub

    Private Sub lnk_EgyOraMulva_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_EgyOraMulva.LinkClicked
        dtp_MikorUjra.Value = DateAdd(DateInterval.Hour, 1, Now())
    End Sub
    Private Sub lnk_Holnap_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk_Holnap.LinkClicked
        dtp_MikorUjra.Value = DateAdd(DateInterval.Day, 1, Now())
    End Sub


    Private Sub cmd_Rogzit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Rogzit.Click
        ErrorProvider1.Clear()


        ' A new time is accepted only when it differs from the MinDate set at load.
        If dtp_MikorUjra.MinDate = dtp_MikorUjra.Value Then
            ErrorProvider1.SetError(lbl_UjIdopont, "Adjon meg egy új időpontot.")
            Exit Sub
        End If

        If txt_Szoveg.Text = "" Then
            ErrorProvider1.SetError(lbl_Szoveg, "Szöveg nem lehet üres.")
            Exit Sub
        End If

        ' Overwrites the time and text of the same row instead of inserting a new one.
        Sql2Execute("UPDATE pt_emlekezteto " & _
                    "SET [Figyelmeztetés időpontja]='" & SqlDatum(dtp_MikorUjra.Value) & _
                    "',[Figyelmeztetés szövege]='" & SqlT(txt_Szoveg.Text) & "' " & _
                    "WHERE id=" & nKovetkezoFeladat_pt_emlekezteto_id, _
                    aAdatbazisok(Ceg2Index(cKovetkezoFeladat_CegNeve)).PGcon, False, True)

        nKovetkezoFeladat_pt_emlekezteto_id = 0
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub chk_EmlekeztetoBuborekHelyettAzonnalForm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_EmlekeztetoBuborekHelyettAzonnalForm.CheckedChanged
        RegWrite(chk_EmlekeztetoBuborekHelyettAzonnalForm.Name, chk_EmlekeztetoBuborekHelyettAzonnalForm.CheckState)
    End Sub

    Private Sub txt_Szoveg_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Szoveg.GotFocus
        ' Clearing AcceptButton while typing keeps Enter from triggering cmd_Rogzit. Leave
        ' restores it.
        Me.AcceptButton = Nothing
    End Sub
    Private Sub txt_Szoveg_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Szoveg.Leave
        Me.AcceptButton = cmd_Rogzit
    End Sub
    Private Sub txt_Szoveg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Szoveg.TextChanged

    End Sub
End Class
