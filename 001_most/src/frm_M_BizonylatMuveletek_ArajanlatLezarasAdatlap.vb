' Edits the closing date and closing note of one pt_m_bizonylat_fej row, whose id must be set in
' nPt_m_mizonylat_fej_id before the form loads. Load reads both columns into the date picker and
' note box. OK writes them back in a single UPDATE and returns DialogResult.OK, while Cancel
' closes with DialogResult.Cancel and writes nothing.
Imports Devart.Data.PostgreSql

Public Class frm_M_BizonylatMuveletek_ArajanlatLezarasAdatlap
    ''' <summary>
    ''' Left at 0, both the load query and the update target the row with id 0.
    ''' </summary>
    Public nPt_m_mizonylat_fej_id As Integer = 0

    Private Sub txt_ArajanlatLezarasMegjegyzes_TextChanged(sender As Object, e As EventArgs) Handles txt_BizonylatLezarasMegjegyzes.TextChanged

    End Sub

    Private Sub txt_ArajanlatLezarasMegjegyzes_GotFocus(sender As Object, e As EventArgs) Handles txt_BizonylatLezarasMegjegyzes.GotFocus
        ' While the note box has focus, Enter does not trigger the OK button; leaving the box
        ' restores it.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txt_ArajanlatLezarasMegjegyzes_LostFocus(sender As Object, e As EventArgs) Handles txt_BizonylatLezarasMegjegyzes.LostFocus
        Me.AcceptButton = cmd_Rendben
    End Sub

    Private Sub frm_M_BizonylatMuveletek_ArajanlatLezarasAdatlap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SQL_Szoveg As String = "SELECT [Bizonylat lezárva dátum],[Bizonylat lezárva megjegyzés] FROM pt_m_bizonylat_fej WHERE [id]=" & CStr(nPt_m_mizonylat_fej_id)
        Dim Tabla As DataTable = pt.SQL.Sql2DataTable(SQL_Szoveg, False, Nothing)

        ' A NULL date shows the current time but unchecked, so saving keeps it NULL unless the
        ' user ticks the picker.
        If Not IsDBNull(Tabla.Rows(0).Item("Bizonylat lezárva dátum")) Then
            dtp_BizonylatLezarasDatuma.Value = CDate(Tabla.Rows(0).Item("Bizonylat lezárva dátum"))
        Else
            dtp_BizonylatLezarasDatuma.Value = Now
            dtp_BizonylatLezarasDatuma.Checked = False
        End If

        txt_BizonylatLezarasMegjegyzes.Text = CStr(Tabla.Rows(0).Item("Bizonylat lezárva megjegyzés"))
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Dim SqlString As String = ""

        SqlString &= "UPDATE pt_m_bizonylat_fej SET "

        ' An unchecked picker stores NULL, ignoring the date it displays.
        If dtp_BizonylatLezarasDatuma.Checked Then
            SqlString &= "[Bizonylat lezárva dátum]='" & pt.SQL.SqlDatum(dtp_BizonylatLezarasDatuma.Value, False, False) & "',"
        Else
            SqlString &= "[Bizonylat lezárva dátum]=NULL,"
        End If

        SqlString &= "[Bizonylat lezárva megjegyzés]='" & pt.SqlT(txt_BizonylatLezarasMegjegyzes.Text, -1, -1) & "' "
        SqlString &= "WHERE [id]=" & CStr(nPt_m_mizonylat_fej_id)

        pt.SQL.Sql2Execute(SqlString, False, -1, True, 60, -1, "", "id")

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
