' A user control that records the items received for one reported fault. The user picks an item
' and can add a serial number, quantity, date and note; each addition is inserted into
' pt_sz_bejelentetthiba_atvetttetelek, and the grid then reloads from that table. The public id
' field is state shared by every query here: the grid query, the duplicate check, the insert and
' the delete all filter on it. Entering a serial number looks up earlier records for it,
' preselects their item and enables the history link. While the serial box has focus, the parent
' form's accept button is detached, so Enter starts the lookup instead.
Option Explicit On

Public Class usr_sz_AtvettTetelek
    ''' <summary>
    ''' Id that the rows belong to. Zero means none yet, and cmd_tetelFelfesz_Click replaces zero
    ''' with a random negative id that no row uses.
    ''' </summary>
    Public nPt_sz_bejelentetthiba_id As Integer

    ''' <summary>
    ''' Holds the parent form's AcceptButton while the serial box has focus, so LostFocus can put it
    ''' back.
    ''' </summary>
    Private cmd_AcceptButton As Button = Nothing

    Private Sub lnk_GyariszamElozmenyek_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_GyariszamElozmenyek.LinkClicked
        If (txt_AtvettTetelGyariszama.Text = "") Then Exit Sub
        ' Lists every record with this serial across all fault reports, newest first, titled with
        ' the label text followed by the serial.
        pt.SqlMutat("SELECT [Kelt],[Bejelentés időpontja],[Hibajegy sorszáma],[Megjegyzés átvett tételhez]," & "[Számlázási név],[Feljegyzésa],[Javítás kész időpontja]" & " FROM pt_v_sz_bejelentetthiba_es_atvetttetelek" & " WHERE [Gyári szám]='" & pt.SqlT(txt_AtvettTetelGyariszama.Text, -1, -1) & "'" & " ORDER BY [Kelt] DESC", lbl_Gyariszam.Text & " " & txt_AtvettTetelGyariszama.Text, False, False, "", "", Nothing)

    End Sub

    Private Sub Usr_ComboKeresovel_AtvettTetel_Load(sender As Object, e As EventArgs) Handles Usr_ComboKeresovel_AtvettTetel.Load

    End Sub

    Private Sub Usr_ComboKeresovel_AtvettTetel_UjFelvitele(ByVal cEddigBegepelve As String) Handles Usr_ComboKeresovel_AtvettTetel.UjFelvitele
        ' Opens the item master to add a new entry; the text typed so far is not passed on.
        pt.frm_Main_ref.TetelekEsSzolgaltatasokTorzs(True, 0, "", False)
        Exit Sub
    End Sub

    Private Sub txt_AtvettTetelGyariszama_GotFocus(sender As Object, e As EventArgs) Handles txt_AtvettTetelGyariszama.GotFocus
        ' The button is saved before it is cleared, otherwise it would be lost; with no accept
        ' button, Enter reaches KeyUp and starts the lookup.
        cmd_AcceptButton = CType(CType(Me.ParentForm, System.Windows.Forms.Form).AcceptButton, Button)
        CType(Me.ParentForm, System.Windows.Forms.Form).AcceptButton = Nothing

    End Sub

    Private Sub txt_AtvettTetelGyariszama_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_AtvettTetelGyariszama.KeyUp
        If e.KeyCode = Keys.Enter Then
            TetelElozmenyKeresesGyariszamAlapjan()
        End If
    End Sub

    Public Sub Adatfeltoltes()
        FillGrid_Atvetttetelek()
    End Sub


    Private Sub txt_AtvettTetelGyariszama_LostFocus(sender As Object, e As EventArgs) Handles txt_AtvettTetelGyariszama.LostFocus
        ' Puts back whatever GotFocus saved, which may be Nothing.
        CType(Me.ParentForm, System.Windows.Forms.Form).AcceptButton = CType(cmd_AcceptButton, System.Windows.Forms.Button)
    End Sub

    Private Sub txt_AtvettTetelGyariszama_TextChanged(sender As Object, e As EventArgs) Handles txt_AtvettTetelGyariszama.TextChanged
        ' While a serial is entered, the quantity is forced to 1 and locked; clearing the serial
        ' unlocks it but leaves the value at 1.
        If txt_AtvettTetelGyariszama.Text = "" Then
            nud_AtvettTetelMennyiseg.Enabled = True
        Else
            nud_AtvettTetelMennyiseg.Enabled = False
            nud_AtvettTetelMennyiseg.Value = 1
        End If
    End Sub

    Private Sub TetelElozmenyKeresesGyariszamAlapjan()
        ErrorProvider1.Clear()
        If (txt_AtvettTetelGyariszama.Text = "") Then Exit Sub
        Dim dt As DataTable
        ' Searches all fault reports, not only the current id.
        dt = pt.SQL.Sql2DataTable("" &
            "SELECT [pt_t_tetel_id]" &
            " FROM pt_sz_bejelentetthiba_atvetttetelek" &
            " WHERE [Gyári szám]='" & pt.SqlT(txt_AtvettTetelGyariszama.Text, -1, -1) & "'", False, Nothing)
        If dt.Rows.Count > 0 Then
            lnk_GyariszamElozmenyek.Enabled = True
            ' Takes the item of the first returned row; there is no ORDER BY, so which row comes
            ' first is up to the database.
            Usr_ComboKeresovel_AtvettTetel.SelectedValue = CType(dt.Rows(0)("pt_t_tetel_id"), Integer)
            ' The count comes from the number of rows, e.g. 3 rows gives "3 alkalommal
            ' szervizben".
            pt.BuborekTipp(lnk_GyariszamElozmenyek, CType(dt.Rows.Count, String) & " " & pt_dic.x("alkalommal szervizben"), "Szerviz adat", ToolTipIcon.Info)
        Else
            pt.BuborekTipp(lbl_Gyariszam, pt_dic.x("Ismeretlen gyári szám."), "Infó", ToolTipIcon.Info)
            lnk_GyariszamElozmenyek.Enabled = False
        End If
    End Sub

    Private Sub cmd_tetelFelfesz_Click(sender As Object, e As EventArgs) Handles cmd_tetelFelfesz.Click
        ErrorProvider1.Clear()
        If Usr_ComboKeresovel_AtvettTetel.NincsKivalasztva() Then Exit Sub

        ' Duplicates are checked only within the current id, and only for a non-empty serial, so
        ' several rows without a serial are allowed.
        If txt_AtvettTetelGyariszama.Text <> "" Then
            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_sz_bejelentetthiba_atvetttetelek WHERE [Gyári szám]='" & pt.SqlT(txt_AtvettTetelGyariszama.Text, -1, -1) & "' AND [pt_sz_bejelentetthiba_id]=" & nPt_sz_bejelentetthiba_id, False, Nothing)
            If dt.Rows.Count > 0 Then
                pt.SetError(lbl_Gyariszam, ErrorProvider1, pt_dic.x("Ez a gyári szám már szerepel a listán!"))
                Exit Sub
            End If
        End If


        ' The loop repeats until it finds a free value. For example, if VeletlenSzam returns 37,
        ' the id becomes -37; if a row already has -37, the id is reset to 0 and another value is
        ' drawn.
        While nPt_sz_bejelentetthiba_id = 0
            nPt_sz_bejelentetthiba_id = pt.VeletlenSzam(1, 100) * -1
            Dim dt2 As DataTable = pt.SQL.Sql2DataTable("SELECT [pt_sz_bejelentetthiba_id] FROM pt_sz_bejelentetthiba_atvetttetelek WHERE [pt_sz_bejelentetthiba_id]=" & nPt_sz_bejelentetthiba_id & " LIMIT 1", False, Nothing)
            If dt2.Rows.Count = 1 Then nPt_sz_bejelentetthiba_id = 0
        End While

        ' Text values pass through SqlT, and the item id comes from the combo's selected value.
        pt.SQL.Sql2Execute("" &
            "INSERT INTO pt_sz_bejelentetthiba_atvetttetelek" &
            " SET [pt_sz_bejelentetthiba_id]=" & nPt_sz_bejelentetthiba_id &
            ",[Tétel átvétel dátuma]='" & pt.SQL.SqlDatum(dtp_AtvetelDatuma.Value, False, True) & "'" &
            ",[Gyári szám]='" & pt.SqlT(txt_AtvettTetelGyariszama.Text, -1, -1) & "'" &
            ",[pt_t_tetel_id]=" & CStr(Usr_ComboKeresovel_AtvettTetel.SelectedValue) &
            ",[Mennyiség]=" & pt.SqlSzam(nud_AtvettTetelMennyiseg.Value, False) &
            ",[Megjegyzés átvett tételhez]='" & pt.SqlT(txt_AtvettTetelMegjegyzes.Text, -1, -1) & "'", False, -1, True, 60, -1, "", "id")
        FillGrid_Atvetttetelek()
    End Sub

    Public Sub FillGrid_Atvetttetelek()
        ' The LEFT JOIN keeps received rows whose item is absent from pt_v_t_tetel. The id column
        ' is what lnk_EgyTetelTorlese reads through GetID("id").
        Dim cSQL As String = "" &
            "SELECT pt_sz_bejelentetthiba_atvetttetelek.[Gyári szám]" &
            ",pt_v_t_tetel.[Megnevezés]" &
            ",pt_v_t_tetel.[Mértékegység]" &
            ",pt_sz_bejelentetthiba_atvetttetelek.[Mennyiség]" &
            ",pt_sz_bejelentetthiba_atvetttetelek.[Megjegyzés átvett tételhez]" &
            ",[Tétel átvétel dátuma]" &
            ",pt_sz_bejelentetthiba_atvetttetelek.[id]" &
            " FROM pt_sz_bejelentetthiba_atvetttetelek" &
            " LEFT JOIN pt_v_t_tetel ON pt_v_t_tetel.id=pt_sz_bejelentetthiba_atvetttetelek.pt_t_tetel_id" &
            " WHERE [pt_sz_bejelentetthiba_id]=" & nPt_sz_bejelentetthiba_id &
            " ORDER BY pt_sz_bejelentetthiba_atvetttetelek.id "

        Usrgrd_AtvettTetelek.Adatfeltoltes(cSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)

    End Sub

    Private Sub usr_sz_AtvettTetelek_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The date is set before the connection check, so it gets a default even when offline.
        dtp_AtvetelDatuma.Value = Now()
        If IsNothing(pt.SQL.PGcon) Then Exit Sub
        If (pt.SQL.PGcon.State = ConnectionState.Open) Then
            ' The combo lists only items with [Szolgáltatás]=FALSE, ordered by name.
            Usr_ComboKeresovel_AtvettTetel.Ini({"Megnevezés", "id"}, "pt_t_tetel", "[Szolgáltatás]=FALSE", "[Megnevezés]", False, False, False)
            FillGrid_Atvetttetelek()
            Usrgrd_AtvettTetelek.TorlesMegengedett = True
        End If
    End Sub

    Private Sub lnk_EgyTetelTorlese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EgyTetelTorlese.LinkClicked
        Dim nId As Integer = Usrgrd_AtvettTetelek.GetID("id")
        ' Skips the delete when no valid row is selected.
        If nId <= 0 Then Exit Sub

        ' Filtering on the current id as well means only rows of this report can be deleted.
        pt.SQL.Sql2Execute("DELETE FROM pt_sz_bejelentetthiba_atvetttetelek WHERE [id]=" & nId & " AND [pt_sz_bejelentetthiba_id]=" & nPt_sz_bejelentetthiba_id, False, -1, True, 60, -1, "", "id")
        FillGrid_Atvetttetelek()

    End Sub
End Class
