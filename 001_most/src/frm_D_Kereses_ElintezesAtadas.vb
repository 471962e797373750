''' <summary>
''' A dialog that records the outcome for one registered document: the current user either marks it
''' settled, or hands it over to another active user with an optional note. All database changes are
''' queued on one transaction in cmd_Rendben_Click. An email goes out only after EndTransaction. The
''' caller reads DialogResult (OK or Cancel) to learn whether anything was saved.
''' </summary>
Public Class frm_D_Kereses_ElintezesAtadas
    ''' <summary>
    ''' Set by the caller before showing the form; every statement built in cmd_Rendben_Click uses
    ''' this id in its WHERE clause or insert.
    ''' </summary>
    Public nPt_doku_iktatas_id As Integer = 0

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frm_D_Kereses_ElintezesAtadas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TabPage1.Text = Me.Text

    End Sub

    Private Sub rdo_Atadva_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_Atadva.CheckedChanged
        If Me.rdo_Atadva.Checked Then
            Me.cmb_FelhasznalonakAtadva.Enabled = True
            Me.chk_EmailKuldese.Enabled = True
            With Me.cmb_FelhasznalonakAtadva
                If .Items.Count = 0 Then
                    ' The list is filled only on first selection (Items.Count = 0) and leaves out
                    ' the current user, so a document cannot be handed to oneself. The email
                    ' default is applied only at this first fill, so toggling the radio buttons
                    ' later keeps the user's choice.
                    pt.SQL.Sql2ComboBox("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE AND [id]<>" & pt.dtPt_v_t_felhasznalo.Rows(0).Item("id") & " " & "ORDER BY [Név]", Me.cmb_FelhasznalonakAtadva, Nothing, False, "", "Összes")
                    Me.chk_EmailKuldese.CheckState = IIf(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_EmailKuldeseIktataskorCimzettnek", ""), CheckState.Checked, CheckState.Unchecked)
                End If
            End With
        Else
            ' The controls are disabled but keep their values; cmd_Rendben_Click ignores them
            ' unless rdo_Atadva is checked.
            Me.cmb_FelhasznalonakAtadva.Enabled = False
            Me.chk_EmailKuldese.Enabled = False
        End If
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        '--KITÖLTÖTTSÉG ELLENŐRZŐ:
        If Me.rdo_Atadva.Checked Then
            If Not pt.Sval(Me.cmb_FelhasznalonakAtadva.SelectedValue) > 0 Then
                ' Validation applies only to a handover; the click is abandoned only when
                ' ComboBoxUres returns True.
                If pt.ComboBoxUres(Me.cmb_FelhasznalonakAtadva, Me.ErrorProvider1, False, Nothing) Then
                    Exit Sub
                End If
            End If
        End If
        pt.SQL.BeginTransaction("Elintézés rögzítése...", System.Data.IsolationLevel.ReadCommitted, Nothing)
        If Me.rdo_Elintezve.Checked Then
            pt.SQL.Add2Transaction("UPDATE pt_doku_iktatas SET [Elintézés dátuma]=NOW(), [Elintézte pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0).Item("id") & " " & "WHERE [id]=" & Me.nPt_doku_iktatas_id & " " & "LIMIT 1", -1, -1, False, "id")
        End If
        If Me.rdo_Atadva.Checked Then
            pt.SQL.Add2Transaction("INSERT INTO pt_doku_iktatas_kaptak SET [pt_doku_iktatas_id]=" & Me.nPt_doku_iktatas_id & ",[Dátum]=NOW(),[Címzett]=TRUE,[Elintézve vagy átadva]=FALSE,[pt_t_felhasznalo_id]=" & Me.cmb_FelhasznalonakAtadva.SelectedValue, -1, -1, False, "id")
        End If
        If Trim(Me.txt_Feljegyzes.Text) <> "" Then
            Dim c As String = pt.SqlT(vbCrLf & vbCrLf & pt.Snow(False, False) & ", " & pt.Strim(pt.dtPt_v_t_felhasznalo.Rows(0).Item("Név"), "", False) & ": " & vbCrLf & Me.txt_Feljegyzes.Text, -1, -1)
            pt.SQL.Add2Transaction("UPDATE pt_doku_iktatas SET [Szöveges feljegyzés]=[Szöveges feljegyzés] || '" & c & "' WHERE [id]=" & Me.nPt_doku_iktatas_id & " " & "LIMIT 1", -1, -1, False, "id")
        End If
        '--SAJÁT TRANSACTION lezárása:
        pt.SQL.Add2Transaction("UPDATE pt_doku_iktatas_kaptak SET [Elintézés vagy átadás dátuma]=NOW(),[Elintézve vagy átadva]=TRUE WHERE [pt_doku_iktatas_id]=" & Me.nPt_doku_iktatas_id & " AND [pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0).Item("id") & " " & "LIMIT 1", -1, -1, False, "id")
        ' In either case, the statement just before this sets Elintézve vagy átadva on the current
        ' user's own pt_doku_iktatas_kaptak row.
        pt.SQL.EndTransaction()
        '--Email kiküldése:
        If Me.rdo_Atadva.Checked Then
            If Me.chk_EmailKuldese.CheckState = CheckState.Checked Then
                ' Whether files are attached depends on a stored setting that is read at send
                ' time.
                pt_dokuemail.EgyDokumentumKuldeseEmailben(Me.nPt_doku_iktatas_id, "", Nothing, CBool(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_EmailKuldeseIktataskor_FileokCsatolasa", "")), False, "Dokumentum átiktatása történt további ügyintézésre.")
            End If
        End If

        '--Kilépés:
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmb_FelhasznalonakAtadva_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_FelhasznalonakAtadva.SelectedIndexChanged

    End Sub
End Class
