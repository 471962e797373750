''' <summary>
''' A dialog that shows download links for one electronic invoice, chosen by the header id the
''' caller sets before showing it. On load it reads that invoice's header row, raises an error if
''' the row is missing or not marked as an electronic invoice, and otherwise fills in the serial
''' number, the customer name and two links built by cls_ZaldaVikEszamla. Two buttons copy either
''' link to the clipboard, and Cancel closes with a Cancel result.
''' </summary>
Public Class frm_x_ElektronikusSzamlaLetoltesiLinkek

    ''' <summary>
    ''' Set this before the form is shown, because Load reads it once to build its query.
    ''' </summary>
    Public nPt_m_bizonylat_fej_id As Integer = 0

    ''' <summary>
    ''' Each load error puts this text first, then a new line and the specific reason.
    ''' </summary>
    Private Const cHibaUzAlap = "Letöltési linkek generálása közben nem várt hiba történt."

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frm_x_ElektronikusSzamlaLetoltesiLinkek_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As DataTable
        Dim cmd_string As String
        Dim ptESzamla As cls_ZaldaVikEszamla

        With pt.SQL
            ' LIMIT 1 returns at most one row, and only row 0 is read afterwards.
            cmd_string = "SELECT * FROM pt_v_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1"
            dt = .Sql2DataTable(cmd_string)
            If dt.Rows.Count = 0 Then
                Err.Raise(1, , cHibaUzAlap & vbNewLine & "Bizonylatot nem találta.")
            Else
                ' The E-számla column is used as a Boolean, and a false value raises an error
                ' instead of filling the links.
                If Not dt.Rows(0).Item("E-számla") Then
                    Err.Raise(1, , cHibaUzAlap & vbNewLine & "A kiválasztott számla NEM elektronikus számla.")
                Else
                    txt_BizonylatSorszam.Text = dt.Rows(0).Item("Bizonylat sorszám")
                    txt_UgyfelNeve.Text = dt.Rows(0).Item("Ügyfél neve")
                    ptESzamla = New cls_ZaldaVikEszamla

                    txt_EgySzamlaLetöltesiLinkje.Text = pt.Strim(ptESzamla.BizonylatSorszam2LetoltesLink(dt.Rows(0).Item("Bizonylat sorszám")))
                    ' The all-invoices link is built from the header id, not the serial number,
                    ' and it is not passed through pt.Strim.
                    txt_OsszesSzamlaLetöltesiLinkje.Text = ptESzamla.OsszesSzamlaLetoltesiLink(nPt_m_bizonylat_fej_id)

                End If

            End If
        End With

    End Sub

    Private Sub cmd_CopyOsszesSzamlaLinkje_Click(sender As Object, e As EventArgs) Handles cmd_CopyOsszesSzamlaLinkje.Click
        Clipboard.SetText(txt_OsszesSzamlaLetöltesiLinkje.Text)
        ' The balloon tip reuses the clicked button's own tooltip text after "Kész: ".
        pt.BuborekTipp(sender, "Kész: " & ToolTip1.GetToolTip(sender), "Súgó", ToolTipIcon.Warning)
    End Sub

    Private Sub cmd_CopyEgySzamlaLinkje_Click(sender As Object, e As EventArgs) Handles cmd_CopyEgySzamlaLinkje.Click
        Clipboard.SetText(txt_EgySzamlaLetöltesiLinkje.Text)
        pt.BuborekTipp(sender, "Kész: " & ToolTip1.GetToolTip(sender), "Súgó", ToolTipIcon.Warning)

    End Sub

End Class
