''' <summary>
''' Builds a temporary ADR dangerous-goods summary for the current user and then either discards it
''' or finalizes and prints it. The user picks a date range and document types, which fill the
''' customer list; checked customers fill the document combo when it gets focus. Adding a document
''' copies its UN-numbered lines under the user's header row with tmp=TRUE, and FillGrid shows those
''' lines with their total. Closing with confirmation deletes that header, while printing gives it
''' the next ADR serial and clears tmp. lLoaded must be set by tmr_Load_Tick before the fill and
''' save handlers do anything, and nPt_m_adr_fej_id holds the header id that all later steps use.
''' </summary>
Public Class frm_ADR_Veszelyes_aruk_osszesito_riport
    ''' <summary>
    ''' Stays False until tmr_Load_Tick has restored the checkbox states, so the CheckedChanged
    ''' events raised by that restore neither write back to the registry nor query the database.
    ''' </summary>
    Private lLoaded As Boolean = False
    ''' <summary>
    ''' True once cmb_Bizonylatok holds documents for the current customer selection; the customer
    ''' list's Click and SelectedIndexChanged handlers reset it so the next focus rebuilds the
    ''' combo.
    ''' </summary>
    Private lcmb_Bizonylatok_feltoltve As Boolean = False
    ''' <summary>
    ''' Id of the user's temporary ADR header; it is 0 until FillGrid finds one or Bizonylat2Adr
    ''' sets it.
    ''' </summary>
    Private nPt_m_adr_fej_id As Integer

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' With an empty grid the form just closes; otherwise the temporary header is deleted only
        ' after a Yes, and a No leaves the form open.
        If Usr_datagridview1.DataGridView1.Rows.Count > 0 Then
            If pt_MsgBox.MsgBox(K(ToolTip1.GetToolTip(sender)), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) = vbYes Then

                SQL.Sql2Execute("DELETE FROM pt_m_adr_fej WHERE [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("id") & " " & _
                    "AND [tmp]=TRUE " & _
                    "LIMIT 1", False, -1, True, 60, -1, "", "id")
                Close()
            End If
        Else
            Close()
        End If
    End Sub

    Private Sub chk_Biztipusok_Click(sender As Object, e As EventArgs)

        FillUgyfelek()

    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Disabled first so the load runs once per showing; VisibleChanged enables the timer again
        ' the next time the form becomes visible.
        tmr_Load.Enabled = False


        ' Each state is read under the key form name + "_" + checkbox name, the key the
        ' CheckedChanged handlers write; 0 is the default when nothing is stored.
        chk_Szamla.CheckState = RegRead(Name & "_" & chk_Szamla.Name, 0)
        chk_SzallitoLevel.CheckState = RegRead(Name & "_" & chk_SzallitoLevel.Name, 0)


        ' Set only after the restore, then the customers and grid are filled with the restored
        ' filters.
        lLoaded = True

        FillUgyfelek()
        FillGrid()

    End Sub

    Public Sub FillUgyfelek()

        If lLoaded = False Then Exit Sub

        Dim sBizonylattipus As String = ""

        ' With both types unchecked, "AND 1=2" matches no row, so the customer list is emptied.
        ' With both checked the filter becomes "AND ([pt_x_bizonylattipus_id]=2 OR
        ' [pt_x_bizonylattipus_id]=<Biztip.Szamla> ) ".
        If chk_SzallitoLevel.CheckState = CheckState.Unchecked And chk_Szamla.CheckState = CheckState.Unchecked Then
            sBizonylattipus = "AND 1=2 "

        Else

            If chk_SzallitoLevel.CheckState = CheckState.Checked Then
                sBizonylattipus &= "[pt_x_bizonylattipus_id]=" & 2 & " "
            End If

            If chk_Szamla.CheckState = CheckState.Checked Then
                ' "OR " is prefixed only when the delivery-note condition is already in the
                ' string.
                sBizonylattipus &= IIf(sBizonylattipus <> "", "OR ", "") & "[pt_x_bizonylattipus_id]=" & Biztip.Szamla & " "
            End If


            sBizonylattipus = "AND (" & sBizonylattipus & ") "

        End If

        ' Lists each customer once if they have a document of the chosen types dated inside the
        ' selected range.
        SQL.Sql2CheckedListBox("SELECT DISTINCT [Ügyfél neve],[pt_t_ugyfel_id] FROM pt_v_m_bizonylat_fej WHERE " & Usr_DatumTolIg1.SqlBetween("Kelt", "") & " " & _
            sBizonylattipus & " " & _
            "ORDER BY [Ügyfél neve]", chk_Ugyfelek, False)

        ' Drops the documents listed for the previous customer set.
        cmb_Bizonylatok.DataSource = Nothing


    End Sub


    Private Sub frm_ADR_Veszelyes_aruk_osszesito_riport_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub frm_ADR_Veszelyes_aruk_osszesito_riport_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The actual loading is deferred to tmr_Load_Tick.
        If Visible Then tmr_Load.Enabled = True
    End Sub

    Private Sub chk_SzallitoLevel_CheckedChanged(sender As Object, e As EventArgs) Handles chk_SzallitoLevel.CheckedChanged
        If lLoaded = False Then Exit Sub
        ' Saves under the same key tmr_Load_Tick reads, then refreshes the customers for the new
        ' type filter.
        RegWrite(Name & "_" & chk_SzallitoLevel.Name, chk_SzallitoLevel.CheckState)
        FillUgyfelek()
    End Sub

    Private Sub chk_Szamla_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Szamla.CheckedChanged
        If lLoaded = False Then Exit Sub
        RegWrite(Name & "_" & chk_Szamla.Name, chk_Szamla.CheckState)
        FillUgyfelek()
    End Sub

    Private Sub cmb_Bizonylatok_GotFocus(sender As Object, e As EventArgs) Handles cmb_Bizonylatok.GotFocus

        ErrorProvider1.Clear()

        ' Skipping the query keeps repeated focus changes from refilling the combo until the
        ' customer selection changes.
        If lcmb_Bizonylatok_feltoltve = True Then Exit Sub

        Dim sAnd As String = "AND 1=2 "

        ' Without a checked customer, an error is shown and the flag stays False, so the next
        ' focus tries again.
        If chk_Ugyfelek.CheckedItems.Count > 0 Then

            Dolgozom(Me, True)

            ' For checked customers A and B the loop builds "AND ([Ügyfél neve]='A' OR [Ügyfél
            ' neve]='B' OR ", and cutting the last four characters plus adding ") " gives "AND
            ' ([Ügyfél neve]='A' OR [Ügyfél neve]='B') ".
            sAnd = "AND ("
            For N As Integer = 0 To chk_Ugyfelek.CheckedItems.Count - 1
                sAnd &= "[Ügyfél neve]='" & SqlT(chk_Ugyfelek.CheckedItems(N), -1, -1) & "' OR "
            Next
            sAnd = SLeft(sAnd, sAnd.Length - 4) & ") "


            ' Only documents with tmp=FALSE that are dated in the same range as the customer list
            ' are offered.
            SQL.Sql2ComboBox("SELECT [Bizonylat sorszám],[id] FROM pt_m_bizonylat_fej WHERE " & Usr_DatumTolIg1.SqlBetween("Kelt", "") & " AND [tmp]=FALSE " & sAnd, cmb_Bizonylatok, Nothing, False, "", "Összes")


            Dolgozom(Me, False)

            lcmb_Bizonylatok_feltoltve = True

        Else
            SetError(chk_Ugyfelek, ErrorProvider1, x("Nincs kiválasztva egy ügyfél sem."))
        End If

    End Sub

    Private Sub cmb_Bizonylatok_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Bizonylatok.SelectedIndexChanged

    End Sub

    Private Sub chk_Ugyfelek_Click(sender As Object, e As EventArgs) Handles chk_Ugyfelek.Click
        lcmb_Bizonylatok_feltoltve = False
    End Sub

    Private Sub chk_Ugyfelek_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chk_Ugyfelek.SelectedIndexChanged
        lcmb_Bizonylatok_feltoltve = False
    End Sub

    Private Sub cmd_ADR_riportra_feltesz_Click(sender As Object, e As EventArgs) Handles cmd_ADR_riportra_feltesz.Click

        ' Nothing is copied when ComboBoxUres reports the document combo as empty.
        If ComboBoxUres(cmb_Bizonylatok, ErrorProvider1, False, Nothing) Then Exit Sub

        Bizonylat2Adr(cmb_Bizonylatok.SelectedValue)
        FillGrid()

    End Sub


    ''' <summary>
    ''' Shows the current user's temporary ADR lines in id order, adopts the header id if it is
    ''' still 0, and recomputes the total through AdrOsszErtek.
    ''' </summary>
    Public Sub FillGrid()
        Dim sSql As String

        sSql = "SELECT [Bizonylat sorszám],[Ügyfél neve],[Tétel megnevezés],[Mennyiség],[Mértékegység],[UN-szám],[UN szerinti megnevezés],[UN osztály],[ADR egység súlya (kg vagy liter)]," & _
             "[ADR szorzó],[ADR szállítási kategória],[ADR érték],[ADR tétel megjegyzés],[id] " & _
             "FROM pt_v_m_adr_tetel WHERE [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("id") & " " & _
             "AND [tmp]=TRUE " & _
             "ORDER BY [id] "

        Usr_datagridview1.Adatfeltoltes(sSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)


        If nPt_m_adr_fej_id = 0 Then
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT id FROM pt_m_adr_fej WHERE [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("id") & " " & _
                "AND [tmp]=TRUE " & _
                "", False, Nothing)
            ' The id is adopted only when exactly one temporary header exists; with none or
            ' several it stays 0.
            If dt.Rows.Count = 1 Then nPt_m_adr_fej_id = dt.Rows(0).Item("id")
            dt.Dispose()
        End If


        txt_AdrSzorzoOsszertek.Text = PenzKiir(AdrOsszErtek(nPt_m_adr_fej_id), False)

    End Sub


    ''' <summary>
    ''' Copies every line of the given document that has a positive UN-number id into pt_m_adr_tetel
    ''' under the user's temporary header, and creates that header when it is missing; all inserts
    ''' run inside one transaction.
    ''' </summary>
    Public Sub Bizonylat2Adr(ByVal nPt_m_bizonylat_fej_id As Integer)

        Dim dt1 As DataTable
        Dim dt2 As DataTable
        Dim N As Integer

        ErrorProvider1.Clear()


        dt2 = SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " " &
          "AND [pt_t_adr_un_szamok_id]>0 ORDER BY [Sorrend]", False, Nothing)

        ' When no line qualifies, an error is shown and no transaction is opened.
        If dt2.Rows.Count = 0 Then
            SetError(cmb_Bizonylatok, ErrorProvider1, x("A kiválasztott bizonylaton nincs egyetlen UN-számmal ellátott tétel."))
            Exit Sub
        End If

        SQL.BeginTransaction(x("ADR riportra feltesz."), IsolationLevel.ReadCommitted, Nothing)


        dt1 = SQL.Sql2DataTable("SELECT * FROM pt_m_adr_fej WHERE [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("id") & " " & _
            "AND [tmp]=TRUE " & _
            "LIMIT 1", False, Nothing)

        ' nPt_m_adr_fej_id goes to Add2Transaction with the header insert, and every line insert
        ' below builds its header id from this variable.
        If dt1.Rows.Count = 0 Then
            SQL.Add2Transaction("INSERT INTO pt_m_adr_fej SET [Kelt]=NOW(),[pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0).Item("id") & "," & _
                  "[tmp]=TRUE", nPt_m_adr_fej_id, -1, False, "id")
        Else
            nPt_m_adr_fej_id = dt1.Rows(0).Item("id")
        End If


        ' Text values pass through SqlT and numbers through SqlSzam; some source columns are
        ' renamed, such as "Szorzó" to [ADR szorzó] and "Szállítási kategória" to [ADR szállítási
        ' kategória].
        For N = 0 To dt2.Rows.Count - 1

            SQL.Add2Transaction("INSERT INTO pt_m_adr_tetel SET [pt_m_adr_fej_id]=" & nPt_m_adr_fej_id & ",[pt_t_tetel_id]=" & dt2.Rows(N).Item("pt_t_tetel_id") & "," & _
               "[pt_m_bizonylat_fej_id]=" & dt2.Rows(N).Item("pt_m_bizonylat_fej_id") & "," & _
                "[pt_m_bizonylat_tetel_id]=" & dt2.Rows(N).Item("id") & "," & _
                "[pt_t_ugyfel_id]=" & dt2.Rows(N).Item("pt_t_ugyfel_id") & "," & _
                "[Mennyiség]=" & SqlSzam(dt2.Rows(N).Item("Mennyiség"), False) & "," & _
                 "[Tétel megnevezés]='" & SqlT(dt2.Rows(N).Item("Tétel megnevezés"), -1, -1) & "'," & _
                  "[Mértékegység]='" & SqlT(dt2.Rows(N).Item("Mértékegység"), -1, -1) & "'," & _
                  "[ADR szállítási kategória]='" & SqlT(dt2.Rows(N).Item("Szállítási kategória"), -1, -1) & "'," & _
                  "[ADR szorzó]=" & SqlSzam(dt2.Rows(N).Item("Szorzó"), False) & "," & _
                  "[UN-szám]='" & SqlT(dt2.Rows(N).Item("UN-szám"), -1, -1) & "'," & _
              "[ADR egység súlya (kg vagy liter)]=" & SqlSzam(dt2.Rows(N).Item("ADR egység súlya (kg vagy liter)"), False) & "," & _
                  "[UN szerinti megnevezés]='" & SqlT(dt2.Rows(N).Item("UN szerinti megnevezés"), -1, -1) & "'," & _
                  "[UN osztály]='" & SqlT(dt2.Rows(N).Item("UN osztály"), -1, -1) & "'", -1, -1, False, "id")

        Next

        SQL.EndTransaction()

    End Sub


    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        FillUgyfelek()
    End Sub

    Private Sub cmd_BizonylatElonezet_Click(sender As Object, e As EventArgs) Handles cmd_BizonylatElonezet.Click

        If Usr_datagridview1.DataGridView1.Rows.Count = 0 Then
            SetError(sender, ErrorProvider1, x("A lista üres."))
            Exit Sub
        End If

        AdrNyomtat(nPt_m_adr_fej_id)

    End Sub

    Private Sub Usr_datagridview1_SorTorolve(nToroltSorIdErteke As Integer) Handles Usr_datagridview1.SorTorolve
        ' Keeps the total in step after a grid row is deleted, using the same header id.
        txt_AdrSzorzoOsszertek.Text = PenzKiir(AdrOsszErtek(nPt_m_adr_fej_id), False)
    End Sub

    Private Sub cmd_BizonylatNyomtatása_Click(sender As Object, e As EventArgs) Handles cmd_BizonylatNyomtatása.Click

        If Usr_datagridview1.DataGridView1.Rows.Count = 0 Then
            SetError(sender, ErrorProvider1, x("A lista üres."))
            Exit Sub
        End If

        Dim N As Integer
        Dim dt As DataTable

        If pt_MsgBox.MsgBox(K(ToolTip1.GetToolTip(sender)), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) = vbYes Then


            ' N starts from the stored first serial, default 1, and is replaced by MAX+1 when any
            ' header already has a non-zero serial. For example, a maximum of 57 gives 58.
            N = RegRead_AB("ELSO_ADR_SORSZAMA", 1, True, 0)


            dt = SQL.Sql2DataTable("SELECT MAX([ADR sorszám]) FROM pt_m_adr_fej", False, Nothing)

            If Sval(dt.Rows(0).Item(0)) = 0 Then
            Else
                N = Sval(dt.Rows(0).Item(0)) + 1
            End If


            ' Finalizes the header: the date is reset to now, the serial is set and tmp is
            ' cleared, so it is no longer the user's temporary header; it is then printed and the
            ' form closes.
            SQL.Sql2Execute("UPDATE pt_m_adr_fej SET [Kelt]=NOW(),[ADR sorszám]=" & SqlSzam(N, False) & ",[tmp]=FALSE WHERE [id]=" & nPt_m_adr_fej_id & " AND [tmp]=TRUE LIMIT 1", False, -1, True, 60, -1, "", "id")


            AdrNyomtat(nPt_m_adr_fej_id)
            Close()

        End If

    End Sub

    Private Sub Usr_datagridview1_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub cmd_Megjegyzes_Click(sender As Object, e As EventArgs) Handles cmd_Megjegyzes.Click

        ' Acts only when the grid returns a non-zero id for the current row.
        If Usr_datagridview1.GetID("id") <> 0 Then

            Dim dt As DataTable = SQL.Sql2DataTable("SELECT [ADR tétel megjegyzés] FROM pt_m_adr_tetel WHERE [id]=" & Usr_datagridview1.GetID("id") & " LIMIT 1", False, Nothing)
            Dim sLastErtek As String
            sLastErtek = Strim(dt.Rows(0).Item(0), "", False)

            Dim sValue As String = InputBox(ToolTip1.GetToolTip(cmd_Megjegyzes) & ControlChars.CrLf & x("A megjegyzés törlése egy -, azaz egy kötőjel karakter."), R(cmd_Megjegyzes.Text), sLastErtek)

            ' An empty answer, which is also what InputBox returns on Cancel, leaves the note
            ' unchanged; "-" clears it, and the stored text is cut to 100 characters before the
            ' grid is refreshed.
            If sValue <> "" Then

                If sValue = "-" Then sValue = ""

                SQL.Sql2Execute("UPDATE pt_m_adr_tetel SET [ADR tétel megjegyzés]='" & SqlT(SLeft(sValue, 100), -1, -1) & "' WHERE [id]=" & Usr_datagridview1.GetID("id") & " LIMIT 1", False, -1, True, 60, -1, "", "id")
                Usr_datagridview1.AdatFrissites(False)

            End If

        End If

    End Sub
End Class
