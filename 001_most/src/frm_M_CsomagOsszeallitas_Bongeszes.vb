''' <summary>
''' Lists packaging rows from a view, filtered by the date range in Usr_DatumTolIg1 and ordered by
''' id, newest first. Each time the form becomes visible, a timer is enabled, and its tick fills the
''' grid once; changing the date range refills it. The e-mail button passes the selected row's
''' pt_m_bizonylat_fej_id to pt.CsomagolasOsszesitoEmailben.
''' </summary>
Public Class frm_M_CsomagOsszeallitas_Bongeszes


    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Usr_DatumTolIg1_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.Load

    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        Fillgrid()

    End Sub

    Private Sub Fillgrid()

        Dim strsql As String = ""
        strsql = strsql & "SELECT * FROM pt_v_m_bizonylat_tetel_csomagolas "
        strsql = strsql & "WHERE " & Usr_DatumTolIg1.SqlBetween("Időpont", "") & " "
        strsql = strsql & "ORDER BY [id] DESC "

        Usr_datagridview1.lDatumotIdovelIrjaKi = True
        Usr_datagridview1.Adatfeltoltes(strsql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
    End Sub


    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is switched off first, so each showing of the form fills the grid only once
        ' rather than on every timer interval.
        tmr_Load.Enabled = False

        Fillgrid()

    End Sub

    Private Sub frm_M_CsomagOsszeallitas_Bongeszes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_M_CsomagOsszeallitas_Bongeszes_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Only becoming visible starts the fill, so a hidden form does not query the view.
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub

    Private Sub cmd_TajekoztatoEMail_Click(sender As Object, e As EventArgs) Handles cmd_TajekoztatoEMail.Click
        ' Nothing is sent when the selected row's header id is zero or less.
        If Not Usr_datagridview1.GetID("pt_m_bizonylat_fej_id") > 0 Then Exit Sub

        pt.CsomagolasOsszesitoEmailben(Usr_datagridview1.GetID("pt_m_bizonylat_fej_id"))

    End Sub
End Class
