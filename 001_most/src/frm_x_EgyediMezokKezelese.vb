''' <summary>
''' Manages the user-defined fields of the base table named in cAlapTablaNeve. Each field is a row
''' in pt_x_egyedimezo plus a physical column on the companion table, which is named cAlapTablaNeve
''' with "_egyedimezo" appended. When the form becomes visible, FillGrid lists that table's
''' definitions and, for two base tables, turns on the print-on-document option, which
''' TablatolFuggoDolgokBeallitasaAdatlapon then passes to the detail form. Adding inserts a
''' definition and adds a column in one transaction, deleting removes both, and modifying updates
''' only the definition row. A successful add or delete sets pt.lEgyediMezoModositasTortent; Load
''' clears it and FormClosing checks it before calling NezetekLetrehozasaFrissitese.
''' </summary>
Public Class frm_x_EgyediMezokKezelese

    Public cAlapTablaNeve As String = ""
    ''' <summary>
    ''' FillGrid sets this to True only for pt_m_bizonylat_fej and pt_t_ugyfel, and nothing in the
    ''' class sets it back to False.
    ''' </summary>
    Private lBizonylatonLegyenKinyomtatvaOpcioLehetseges As Boolean = False

    ''' <summary>
    ''' The checkbox state copies the flag set by FillGrid, so it is correct only after the grid has
    ''' been filled for the current cAlapTablaNeve.
    ''' </summary>
    Private Sub TablatolFuggoDolgokBeallitasaAdatlapon(ByRef f As frm_x_EgyediMezokKezelese_Adatlap)
        f.chk_BizonylatonKinyomtatni.Enabled = lBizonylatonLegyenKinyomtatvaOpcioLehetseges
        Select Case cAlapTablaNeve
            Case "pt_m_bizonylat_fej"
        End Select
    End Sub

    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        Dim f As New frm_x_EgyediMezokKezelese_Adatlap
        TablatolFuggoDolgokBeallitasaAdatlapon(f)
        ' Nothing is written unless the detail form returns OK.
        If pt.ShowForm(f, ToolTip1, Me, sender, True, True) = DialogResult.OK Then
            pt.Dolgozom(Me, True)

            ' The definition insert and the column change are queued together, so they are
            ' committed or abandoned as one unit. The type id is looked up in
            ' pt_crm.aEgyediMezoTipusok by the combo's SelectedIndex, so the combo items must
            ' match that array one-to-one.
            pt.SQL.BeginTransaction("Mező létrehozása...", IsolationLevel.ReadCommitted, Nothing)

            'Sort felvisszük
            pt.SQL.Add2Transaction("INSERT INTO pt_x_egyedimezo SET" & _
                                   " [Tábla neve]='" & pt.SqlT(cAlapTablaNeve, -1, -1) & "'" & _
                                   ",[Mező neve]='" & pt.SqlT(f.txt_Elnevezes.Text, -1, -1) & "'" & _
                                   ",[Mező megjegyzés]='" & pt.SqlT(f.txt_Megjegyzes.Text, -1, -1) & "'" & _
                                   ",[Mező típusa id]='" & pt_crm.aEgyediMezoTipusok(f.cmb_AdatTipus.SelectedIndex).nId & "'" & _
                                   ",[Kötelező]=" & IIf(f.chk_Kotelezo.CheckState = CheckState.Checked, "TRUE", "FALSE") & "," & _
                                   "[Egyedi]=" & IIf(f.chk_Egyedi.CheckState = CheckState.Checked, "TRUE", "FALSE") & "," & _
                                   "[Felsorolás értékei]='" & pt.SqlT(f.txt_FelsorolasErtekei.Text, -1, -1) & "'," & _
                                   "[Bizonylaton legyen kinyomtatva]=" & IIf(f.chk_BizonylatonKinyomtatni.CheckState = CheckState.Checked, "TRUE", "FALSE") & " " & _
                                   "", -1, -1, False, "id")

            'Fizikailag létrehozzuk a mezőt a táblán..
            Dim cTabla As String = cAlapTablaNeve & "_egyedimezo"
            ' A column is added only if none with that name exists yet. For base table pt_t_ugyfel
            ' and name Szín, the check is against pt_t_ugyfel_egyedimezo, and if the column is
            ' absent it is added as [Szín].
            If pt.SQL.MezoTablabanLetezik(cTabla, f.txt_Elnevezes.Text) = False Then
                Dim cMezo As String = MezoAzonosito(f.txt_Elnevezes.Text)
                ' Each type id picks a column type and default. An id outside 10, 20, 21, 30, 40
                ' and 50 adds no column, but the definition row is still inserted.
                Select Case pt_crm.aEgyediMezoTipusok(f.cmb_AdatTipus.SelectedIndex).nId
                    Case 10 'Logikai
                        pt.SQL.Add2Transaction("ALTER TABLE " & cTabla & " ADD COLUMN " & cMezo & " INTEGER DEFAULT 0", -1, -1, False, "id")
                    Case 20 'Szöveg
                        pt.SQL.Add2Transaction("ALTER TABLE " & cTabla & " ADD COLUMN " & cMezo & " VARCHAR(100) DEFAULT ''", -1, -1, False, "id")
                    Case 21 'Hosszú szöveg
                        pt.SQL.Add2Transaction("ALTER TABLE " & cTabla & " ADD COLUMN " & cMezo & " TEXT DEFAULT ''", -1, -1, False, "id")
                    Case 30 'Dátum
                        pt.SQL.Add2Transaction("ALTER TABLE " & cTabla & " ADD COLUMN " & cMezo & " DATE DEFAULT NULL", -1, -1, False, "id")
                    Case 40
                        pt.SQL.Add2Transaction("ALTER TABLE " & cTabla & " ADD COLUMN " & cMezo & " BOOLEAN DEFAULT FALSE", -1, -1, False, "id")
                    Case 50
                        pt.SQL.Add2Transaction("ALTER TABLE " & cTabla & " ADD COLUMN " & cMezo & " VARCHAR(100) DEFAULT ''", -1, -1, False, "id")
                End Select
            End If
            ' The change flag is set only when the commit succeeds; the grid below is refreshed
            ' either way.
            If pt.SQL.EndTransaction() Then pt.lEgyediMezoModositasTortent = True

            pt.Dolgozom(Me, False)

            Usr_datagridview1.AdatFrissites(False)
        End If


    End Sub

    Private Sub frm_x_EgyediMezokKezelese_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Views are rebuilt once on close, and only if an add or delete committed while the form
        ' was open.
        If pt.lEgyediMezoModositasTortent Then
            pt.Dolgozom(Me, True)
            pt.SQL.NezetekLetrehozasaFrissitese(False)
            pt.Dolgozom(Me, False)
        End If
    End Sub

    Private Sub frm_x_EgyediMezokKezelese_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Clears the shared flag so that only changes made in this session trigger a rebuild on
        ' close.
        pt.lEgyediMezoModositasTortent = False
    End Sub


    Private Sub frm_x_EgyediMezokKezelese_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Re-initialises the type list and reloads the grid every time the form is shown, so
            ' the list follows whatever cAlapTablaNeve holds at that moment.
            pt_crm.Ini()
            FillGrid()
        End If
    End Sub

    Private Sub FillGrid()
        Dim cSql As String = ""

        ' The print-on-document column is selected only for the two tables that allow it. The id
        ' column comes last, and the delete and modify handlers read it from the grid.
        cSql += "SELECT [Mező neve],[Mező megjegyzés],[Kötelező],[Egyedi],[Felsorolás értékei],"
        Select Case cAlapTablaNeve
            Case "pt_m_bizonylat_fej", "pt_t_ugyfel"
                cSql += "[Bizonylaton legyen kinyomtatva],"
                lBizonylatonLegyenKinyomtatvaOpcioLehetseges = True
        End Select
        cSql += "[id] "

        cSql += "FROM pt_x_egyedimezo "

        cSql += "WHERE [Tábla neve]='" & pt.SqlT(cAlapTablaNeve, -1, -1) & "' "

        cSql += "ORDER BY [Mező neve] "
        Usr_datagridview1.Adatfeltoltes(cSql, Nothing, "", Nothing, Nothing, "", pt_dic.x("Egyedi adatmezők létrehozása és törlése."), "", "", False)
    End Sub

    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        ' Any error, including the one raised after a failed commit, jumps to hiba, which cancels
        ' the transaction and reports the error.
        On Error GoTo hiba
        Dim id As Integer = Usr_datagridview1.GetID
        If id > 0 Then

            ' The stored field name is reread so it can be shown in the prompt and used to drop
            ' the column. If the row no longer exists, Rows(0) fails and control goes to hiba.
            Dim t As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_x_egyedimezo WHERE [id]=" & id)
            If pt_MsgBox.MsgBox("Az egyedi mező törlésével a mezőben tárolt adatok is véglegesen törlődnek." & vbLf & _
                                pt_dic.x("Mező neve") & ": " & pt.Strim(t.Rows(0)("Mező neve")) & vbLf & vbLf & _
                                pt.K(ToolTip1.GetToolTip(sender)) _
                                , MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                pt.Dolgozom(Me)

                pt.SQL.BeginTransaction("Mező definíció és tartalmának törlése.")

                pt.SQL.Add2Transaction("DELETE FROM pt_x_egyedimezo WHERE [id]=" & id)
                ' IF EXISTS lets the delete go through even when the physical column is already
                ' gone.
                pt.SQL.Add2Transaction("ALTER TABLE " & cAlapTablaNeve & "_egyedimezo DROP COLUMN IF EXISTS " & MezoAzonosito(pt.Strim(t.Rows(0)("Mező neve"))) & " CASCADE", True)

                If pt.SQL.EndTransaction Then
                    pt.lEgyediMezoModositasTortent = True
                    Usr_datagridview1.AdatFrissites()
                Else
                    ' Raising the error sends a failed commit down the same cancel-and-report path
                    ' as any other error.
                    Err.Raise(1, , "SQL adatmező törlése nem sikerült")
                End If

                pt.Dolgozom(Me, False)

            End If
        End If
        Exit Sub

hiba:
        pt.SQL.CancelTransaction()
        pt.Dolgozom(Me, False)
        pt.HibaUz("Az egyedi mező törlése közben hiba történt.", Err.GetException())
    End Sub

    ''' <summary>
    ''' Wraps the name in brackets and doubles any closing bracket inside it. For example, A]B
    ''' becomes [A]]B].
    ''' </summary>
    Private Function MezoAzonosito(ByVal cNev As String) As String
        Return "[" & CStr(cNev).Replace("]", "]]") & "]"
    End Function

    Private Sub Usr_datagridview1_Load(sender As Object, e As EventArgs) Handles Usr_datagridview1.Load

    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()

    End Sub

    Private Sub cmd_Modositas_Click(sender As Object, e As EventArgs) Handles cmd_Modositas.Click
        Dim id As Integer = Usr_datagridview1.GetID("id")
        ' A value of 0 means no row is selected.
        If id = 0 Then Exit Sub
        Dim f As New frm_x_EgyediMezokKezelese_Adatlap
        f.nID = id
        TablatolFuggoDolgokBeallitasaAdatlapon(f)

        If pt.ShowForm(f, ToolTip1, Me, sender, True, True) = DialogResult.OK Then
            pt.Dolgozom(Me, True)

            ' The name and type are not changed here, so the physical column is left as it is.
            ' This update runs outside a transaction and does not set the change flag.
            pt.SQL.Sql2Execute("UPDATE pt_x_egyedimezo SET" & _
                               " [Mező megjegyzés]='" & pt.SqlT(f.txt_Megjegyzes.Text, -1, -1) & "'" & _
                               ",[Kötelező]=" & IIf(f.chk_Kotelezo.CheckState = CheckState.Checked, "TRUE", "FALSE") & "," & _
                               "[Egyedi]=" & IIf(f.chk_Egyedi.CheckState = CheckState.Checked, "TRUE", "FALSE") & "," & _
                               "[Felsorolás értékei]='" & pt.SqlT(f.txt_FelsorolasErtekei.Text, -1, -1) & "'," & _
                               "[Bizonylaton legyen kinyomtatva]=" & IIf(f.chk_BizonylatonKinyomtatni.CheckState = CheckState.Checked, "TRUE", "FALSE") & " " & _
                               "WHERE [id]=" & id _
                               , False, -1, True, 60, -1, "", "id")

            Usr_datagridview1.AdatFrissites(False)

            pt.Dolgozom(Me, False)
        End If

    End Sub



End Class
