''' <summary>
''' A rögzített és nyomtatott/továbbított új bizonylat összegzése: sorszám, ügyfél, érték, NAV
''' státusz; innen másolat nyomtatható, nyomtatási kép kérhető, és a félig iktatott csatolt
''' dokumentumok iktatása befejezhető.
''' </summary>
Public Class frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_Kesz
    Public nPt_m_bizonylat_fej_id As Integer = 0

    Private Sub frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_Kesz_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [Bizonylattípus megnevezése],[Bizonylat sorszám],[Ügyfél neve],[Bizonylat bruttó érték],[Pénznem],[NAV Online Számla invoiceStatus] FROM pt_v_m_bizonylat_fej WHERE [id]=? LIMIT 1", {nPt_m_bizonylat_fej_id})
        If dt.Rows.Count = 0 Then Exit Sub
        With dt.Rows(0)
            lbl_Bizonylat.Text = pt.Strim(.Item("Bizonylattípus megnevezése")) & ": " & pt.Strim(.Item("Bizonylat sorszám"))
            lbl_Ugyfel.Text = pt_dic.x("Ügyfél") & ": " & pt.Strim(.Item("Ügyfél neve"))
            lbl_Ertek.Text = pt_dic.x("Bruttó érték") & ": " & pt.PenzKiir(pt.Sval(.Item("Bizonylat bruttó érték")), pt.Strim(.Item("Pénznem")) <> "HUF") & " " & pt.Strim(.Item("Pénznem"))
            lbl_Nav.Text = IIf(pt.Strim(.Item("NAV Online Számla invoiceStatus")) <> "", "NAV Online Számla: " & pt.Strim(.Item("NAV Online Számla invoiceStatus")), "")
        End With
    End Sub

    Private Sub cmd_Masolat_Click(sender As Object, e As EventArgs) Handles cmd_Masolat.Click
        pt.Dolgozom(Me, True)
        bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id)
        pt.Dolgozom(Me, False)
    End Sub

    Private Sub cmd_Elonezet_Click(sender As Object, e As EventArgs) Handles cmd_Elonezet.Click
        pt.Dolgozom(Me, True)
        bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id, Nothing, "", True)
        pt.Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' A csatolt fájlok iktatási adatai (pt.sIktatasAutomatizalas) már elő vannak készítve; az
    ''' iktatás az iktató adatlapon fejeződik be.
    ''' </summary>
    Private Sub pct_DokumentumFeligIktatva_Click(sender As Object, e As EventArgs) Handles pct_DokumentumFeligIktatva.Click
        Dim frm As New frm_D_Iktatas
        If pt.ShowForm(frm, ToolTip1, Me, pct_DokumentumFeligIktatva, True, True) = DialogResult.OK Then pct_DokumentumFeligIktatva.Visible = False
    End Sub

    Private Sub cmd_Bezar_Click(sender As Object, e As EventArgs) Handles cmd_Bezar.Click
        Me.Close()
    End Sub
End Class
