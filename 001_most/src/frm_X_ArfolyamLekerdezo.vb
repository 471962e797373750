''' <summary>
''' Lets the user fetch or type an exchange rate for a chosen currency and date, then saves it to
''' the pt_arfolyam table. Initialisation runs from tmr_Load when the form becomes visible. It reads
''' the base currency and the preferred source (MNB or EKB) and fills the currency list, then runs a
''' first query automatically. The two rate boxes hold reciprocals of each other and are kept in
''' sync by their ValueChanged handlers. OK validates the input, remembers the source, stores the
''' rate for the chosen date and for today, and closes with DialogResult.OK.
''' </summary>
Public Class frm_X_ArfolyamLekerdezo
    Public cAlapPenznem As String = ""
    Private Sub frm_X_ArfolyamLekerdezo_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    ''' <summary>
    ''' Load is empty, so initialisation starts here through the timer, and again each time the form
    ''' is shown.
    ''' </summary>
    Private Sub frm_X_ArfolyamLekerdezo_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Visible = True Then
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If pt.ComboBoxUres(cmb_Penznem, ErrorProvider1, False, Nothing) Then : Exit Sub : End If
        ' A zero rate is refused; changing the currency resets the rate to zero, so a stale rate
        ' cannot be saved for the new currency.
        If nud_Arfolyam.Value = 0 Then : ErrorProvider1.SetError(lbl_Arfolyam, "Nulla értékkel nem lehet árfolyamot megadni!") : Exit Sub
        End If
        If rdo_MNB.Checked = True Then : Call pt.RegWrite_AB("ArfolyamForras", "MNB", True, 0) : End If
        If rdo_EKB.Checked = True Then : Call pt.RegWrite_AB("ArfolyamForras", "EKB", True, 0) : End If

        Call Arfolyamrogzites(dtp_Datum.Value, cmb_Penznem.Text, CSng(nud_Arfolyam.Value))
        '- a mai napi árfolyamot is lementjük mindig
        Dim dTipus As Date : dTipus = Now
        ' The same rate is also stored under today's date. If the chosen date is today, the
        ' delete-then-insert in Arfolyamrogzites replaces the row rather than duplicating it.
        Call Arfolyamrogzites(dTipus, cmb_Penznem.Text, CSng(nud_Arfolyam.Value))


        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.mnb.hu")
    End Sub

    Public Sub Arfolyamrogzites(ByVal dDatum As Date, ByVal cPenznem As String, ByVal nArfolyam As Single)
        'rögzítjük a napi árfolyamot a pt_arfolyam táblába
        pt.SQL.Sql2Execute("delete from pt_arfolyam where [Árfolyam] <=1 OR [Pénznem]='HUF'", False, -1, True, 60, -1, "", "id")
        ' Rows are written only when the bookkeeping currency is HUF, the currency is not HUF and
        ' the rate is above 1, e.g. 400 HUF per EUR. A rate of 0.0025 is skipped, as the first
        ' cleanup statement would remove it anyway.
        If pt.drPt_t_cegadatok("Könyvvezetés pénznem") = "HUF" And cPenznem <> "HUF" And nArfolyam > 1 Then
            ' Any existing row for the same date, currency and base is deleted first, so each key
            ' keeps one row.
            pt.SQL.Sql2Execute("DELETE FROM pt_arfolyam WHERE [Dátum]='" & pt.SQL.SqlDatum(dDatum, False, False) & "' AND [Pénznem]='" & pt.SqlT(cPenznem, -1, -1) & "' AND [Bázis pénznem]='" & pt.drPt_t_cegadatok("Könyvvezetés pénznem") & "' " & "", False, -1, True, 60, -1, "", "id")
            pt.SQL.Sql2Execute("INSERT INTO pt_arfolyam SET [Árfolyam]=" & pt.SqlSzam(nArfolyam, False) & ",[Dátum]='" & pt.SQL.SqlDatum(dDatum, False, False) & "',[Bázis pénznem]='" & pt.drPt_t_cegadatok("Könyvvezetés pénznem") & "'," & _
                    "[Pénznem]='" & pt.SqlT(cPenznem, -1, -1) & "'", False, -1, True, 60, -1, "", "id")
        End If
    End Sub

    ''' <summary>
    ''' Lekérdezi az árfolyamot és kiírja a nud_KonyvvezetesiArfolyam -ba 
    ''' </summary>
    Private Sub lnk_Mnblekeres_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_BankArfolyamLekeres.LinkClicked
        ' Any runtime error jumps to hiba, which clears the rate and reports Err.Description.
        On Error GoTo hiba
        ErrorProvider1.Clear()

        Call pt.Dolgozom(Me, True)
        lbl_Dolgozom.Visible = True
        pt.RegWrite(Me.Name & "_utolso_penznem", cmb_Penznem.Text)

        Dim cDatum As String : cDatum = Replace(Format(dtp_Datum.Value, "yyyy-MM-dd"), " ", "")
        Dim cValasz As String = "0"
        If rdo_MNB.Checked Then  '- MNB - nak ezzel a struktúrával adjuk át az adatokat
            cValasz = pt.ArfolyamLekeresMNB(dtp_Datum.Value, cmb_Penznem.Text, False, cAlapPenznem)
        End If

        If rdo_EKB.Checked Then
            cValasz = pt.ArfolyamLekeresEKB(dtp_Datum.Value, cmb_Penznem.Text, False)
        End If

        ' The source returns the rate as text; "0" is kept when neither option is checked. The
        ' value lands in the bookkeeping box, whose handler fills nud_Arfolyam with the
        ' reciprocal.
        Dim nArfolyam As Single = pt.Sval(cValasz)
        nud_KonyvvezetesiArfolyam.Value = nArfolyam

        ' A zero result arrives here through that reciprocal sync, since 0 maps back to 0.
        If nud_Arfolyam.Value = 0 Then
            Dim cSegitseg As String = ""
            If Format(dtp_Datum.Value, "yyyy.MM.dd") = Format(Now, "yyyy.MM.dd") Then
                ' Before noon on the current day, the hint about missing rates is appended.
                If Now.Hour < 12 Then : cSegitseg = " Általában nincs árfolyam 12:00 óra előtt és nem banki napokon."
                End If
            End If
            pt.SetError(lnk_BankArfolyamLekeres, ErrorProvider1, "Az árfolyam lekérdezése a beállított dátumra nem volt sikeres!" & cSegitseg)
        Else
            Err.Clear()
            Call pt.BuborekTipp(lnk_BankArfolyamLekeres, pt_dic.x("Sikeres árfolyam lekérés"), pt_dic.x("Infó"), ToolTipIcon.Info)
        End If

        lbl_Dolgozom.Visible = False
        Call pt.Dolgozom(Me, False)
        Exit Sub
hiba:
        Call pt.Dolgozom(Me, False)
        ' Zeroing nud_Arfolyam also zeroes the bookkeeping box through its handler, so OK will
        ' refuse to save.
        nud_Arfolyam.Value = 0
        Call pt_MsgBox.MsgBox("Az árfolyam lekérdezése nem sikerült: " & Err.Description, MsgBoxStyle.Critical, Text)
        lbl_Dolgozom.Visible = False
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False

        ' A caller may preset cAlapPenznem before showing the form; otherwise the company's
        ' bookkeeping currency is used.
        If cAlapPenznem = "" Then : cAlapPenznem = pt.UA(pt.drPt_t_cegadatok("Könyvvezetés pénznem"), -1)
        End If

        'Ha van regisztrációba tárolva hogy melyik árfolyamot szeretné használni, akkor azt állítjuk be alapértelmezettnek
        Select Case pt.RegRead_AB("ArfolyamForras", "MNB", True, 0)
            Case "MNB" : rdo_MNB.Checked = True
            Case "EKB" : rdo_EKB.Checked = True
        End Select


        ' If no base currency could be found, HUF is shown instead.
        If cAlapPenznem = "" Then
            cmb_KonyvvezetesiPenznem.Items.Add("HUF")
            cmb_KonyvvezetesiPenznem.Text = "HUF"
        Else
            cmb_KonyvvezetesiPenznem.Items.Add(cAlapPenznem)
            cmb_KonyvvezetesiPenznem.Text = cAlapPenznem
        End If

        Call pt.FormForm(Me, ErrorProvider1, Nothing)
        ' The base currency is left out of the list, as a currency against itself has no rate to
        ' fetch.
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Pénznem] FROM pt_t_penznemekesbankszamlak WHERE [Pénznem]<>'" & pt.SqlT(cAlapPenznem, -1, -1) & "' ORDER BY 1", cmb_Penznem, "", False, "", "Összes")

        Call pt.CmbSelect(cmb_Penznem, cmb_Penznem.Tag, False, False)

        Try
            ' The Tag may carry a preset date. If it cannot be assigned, the picker keeps its
            ' current value.
            dtp_Datum.Value = dtp_Datum.Tag
        Catch ex As Exception
        End Try

        ' The limit is set to the end of today, so today stays selectable whatever its time part
        ' is.
        dtp_Datum.MaxDate = New Date(Now.Year, Now.Month, Now.Day, 23, 59, 59)
        Call pt.Dolgozom(Me, True)
        ' The handler does not read e, so Nothing is passed safely.
        lnk_Mnblekeres_LinkClicked(lnk_BankArfolyamLekeres, Nothing) '- automatikusan indítsa el a háttérben, hogy ne nézzen üresen
        Call pt.Dolgozom(Me, False)
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start("https://www.mnb.hu")
    End Sub

    Private Sub cmb_Penznem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Penznem.SelectedIndexChanged
        nud_Arfolyam.Value = 0
        ErrorProvider1.Clear()
    End Sub

    Private Sub dtp_Datum_ValueChanged(sender As Object, e As EventArgs) Handles dtp_Datum.ValueChanged
        ErrorProvider1.Clear()
    End Sub

    Private Sub nud_Arfolyam_ValueChanged(sender As Object, e As EventArgs) Handles nud_Arfolyam.ValueChanged
        ErrorProvider1.Clear()
        Dim nErtek As Single = 0
        ' The reciprocal is taken, e.g. 400 becomes 0.0025. Zero stays zero to avoid division by
        ' zero.
        If nud_Arfolyam.Value <> 0 Then : nErtek = 1 / nud_Arfolyam.Value
        End If

        Call pt.SetNumericUpDownValue(nud_KonyvvezetesiArfolyam, nErtek)
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("https://www.ecb.europa.eu")
    End Sub

    Private Sub nud_KonyvvezetesiArfolyam_ValueChanged(sender As Object, e As EventArgs) Handles nud_KonyvvezetesiArfolyam.ValueChanged
        ErrorProvider1.Clear()
        Dim nErtek As Single = 0
        ' This mirrors the nud_Arfolyam handler: 0.0025 maps back to 400.
        If nud_KonyvvezetesiArfolyam.Value <> 0 Then : nErtek = 1 / nud_KonyvvezetesiArfolyam.Value
        End If

        Call pt.SetNumericUpDownValue(nud_Arfolyam, nErtek)
    End Sub
End Class
