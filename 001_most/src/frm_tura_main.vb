''' <summary>
''' Túra (mozgó értékesítés) üzemmód kezdőképernyője (TURA_UZEMMOD=1, frm_Main.Shown): kapcsolódik
''' a KOZPONTI_SZERVER / KOZPONTI_ADATBAZIS beállítású központi adatbázishoz (hiba esetén a
''' frm_tura_kozpontiadatbazis-ban javítható), bejelentkeztet (frm_tura_login), majd a túra gépkocsi
''' raktárára nyitja a kiadást, a készletet és a bizonylatokat. A megnyitott képernyők ennek az
''' ablaknak a gyermekei, így ParentForm-juk neve "_tura_"-t tartalmaz.
''' </summary>
Public Class frm_tura_main

    Private Sub frm_tura_main_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Az indítás a megjelenés után fut, hogy a párbeszédek az ablak fölött jelenjenek meg.
        tmr_Load.Enabled = True
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        Indulas()
    End Sub

    Private Sub Indulas()
        Do
            Dolgozom(Me, True)
            Dim lKapcsolodott As Boolean = SQL.Kapcsolodas(RegRead("KOZPONTI_SZERVER", ""), "", RegRead("KOZPONTI_ADATBAZIS", ""), SQL.GetPw(SQL.secPgMostPasswordLocal), False, "")
            Dolgozom(Me, False)
            If lKapcsolodott Then Exit Do
            Dim fKozponti As New frm_tura_kozpontiadatbazis
            If ShowForm(fKozponti, ToolTip1, Me, cmd_KozpontiAdatbazis, True, False) <> DialogResult.OK Then Kilepes()
        Loop

        ' A bejelentkezés Mégsem gombja maga lép ki a programból.
        Dim fLogin As New frm_tura_login
        If fLogin.ShowDialog(Me) <> DialogResult.OK Then Kilepes()

        RegRead_AB_gyorstar_ini()
        drPt_t_cegadatok_ini()
        If Not VanIlyenModul(nModul_Tura, True) Then
            pt_MsgBox.MsgBox("A túra üzemmódhoz a Túra modul szükséges.", MsgBoxStyle.Exclamation, Me.Text)
            Kilepes()
        End If

        Me.Text = cTermekMegnevezeseVerzioszammal & " - " & pt_dic.x("Túra")
        tsl_Felhasznalo.Text = Strim(drPt_v_t_felhasznalo_akt("Név"))
        tsl_Adatbazis.Text = SQL.PGcon.Database & " (" & SQL.PGcon.Host & ")"

        SQL.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE [Aktív]=TRUE AND [Túra gépkocsi készlete]=TRUE ORDER BY [Raktár elnevezése]", cmb_Raktar, Nothing, False, "", "Összes")
        If cmb_Raktar.Items.Count > 0 Then
            cmb_Raktar.SelectedValue = CInt(Sval(RegRead("TURA_pt_t_raktarak_id", 0)))
            If cmb_Raktar.SelectedIndex < 0 Then cmb_Raktar.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmb_Raktar_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmb_Raktar.SelectionChangeCommitted
        RegWrite("TURA_pt_t_raktarak_id", Sval(cmb_Raktar.SelectedValue))
    End Sub

    Private Function TuraRaktar() As Integer
        ErrorProvider1.Clear()
        If Sval(cmb_Raktar.SelectedValue) <= 0 Then
            SetError(cmb_Raktar, ErrorProvider1, "Nincs kiválasztva a túra gépkocsi raktára (Törzsadatok / Raktárak: Túra gépkocsi készlete).")
            Return 0
        End If
        Return CInt(Sval(cmb_Raktar.SelectedValue))
    End Function

    ''' <summary>
    ''' Gyermekablakként nyitja meg a képernyőt; ha az már nyitva van, azt hozza előre.
    ''' </summary>
    Private Sub Megnyit(f As Form, cmd As Button)
        For Each fNyitott As Form In Me.MdiChildren
            If fNyitott.GetType Is f.GetType Then
                f.Dispose()
                fNyitott.BringToFront()
                Exit Sub
            End If
        Next
        f.Text = R(cmd.Text)
        pt_dic.FormFordit(f, ToolTip1)
        f.MdiParent = Me
        f.Show()
        f.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub cmd_KiadasUgyfelnek_Click(sender As Object, e As EventArgs) Handles cmd_KiadasUgyfelnek.Click
        Dim nRaktar As Integer = TuraRaktar()
        If nRaktar = 0 Then Exit Sub
        Dim f As New frm_tura_keszbizonylat_alapjan_kiadas_ugyfelnek
        f.nTura_pt_t_raktarak_id = nRaktar
        ShowForm(f, ToolTip1, Me, sender, True, True)
    End Sub

    Private Sub cmd_Keszlet_Click(sender As Object, e As EventArgs) Handles cmd_Keszlet.Click
        Dim nRaktar As Integer = TuraRaktar()
        If nRaktar = 0 Then Exit Sub
        Dim f As New frm_R_Keszlet
        f.nTura_pt_t_raktarak_id = nRaktar
        Megnyit(f, sender)
    End Sub

    Private Sub cmd_Bizonylatok_Click(sender As Object, e As EventArgs) Handles cmd_Bizonylatok.Click
        Megnyit(New frm_M_BizonylatMuveletek, sender)
    End Sub

    Private Sub cmd_KozpontiAdatbazis_Click(sender As Object, e As EventArgs) Handles cmd_KozpontiAdatbazis.Click
        ShowForm(New frm_tura_kozpontiadatbazis, ToolTip1, Me, sender, True, False)
    End Sub

    Private Sub cmd_Kilepes_Click(sender As Object, e As EventArgs) Handles cmd_Kilepes.Click
        Me.Close()
    End Sub

    Private Sub frm_tura_main_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Kilepes()
    End Sub

    ''' <summary>
    ''' A rejtett főablak miatt a program csak így áll le (mint a frm_tura_login Mégsem gombja).
    ''' </summary>
    Private Sub Kilepes()
        Try
            If Not IsNothing(SQL.PGcon) AndAlso SQL.PGcon.State = ConnectionState.Open Then SQL.PGcon.Close()
        Catch ex As Exception
        End Try
        Environment.Exit(0)
    End Sub
End Class
