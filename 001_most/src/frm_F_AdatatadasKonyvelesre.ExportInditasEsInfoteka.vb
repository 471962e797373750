' This is the form's export flow. Showing the form re-arms the load timer. The OK button checks
' the inputs in order, then locks both buttons and calls one export routine chosen by the
' accounting software combo's index, and finally closes the form. The folder link saves the chosen
' folder in the registry under a key that includes the software index. The software combo's change
' handler reads that same key back. The Infoteka routine writes a single XML file: a header, then
' one bizonylat per invoice header, each holding one kontirozas per VAT row.
Imports System.IO

Partial Public Class frm_F_AdatatadasKonyvelesre
    Inherits System.Windows.Forms.Form

    Private Sub frm_F_AdatatadasKonyvelesre_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The timer is re-enabled each time the form becomes visible. tmr_Load_Tick disables it on
        ' its first tick, so each showing triggers exactly one load pass.
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub lnk_DirKivalasztasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_DirKivalasztasa.LinkClicked
        Dim frm As New FolderBrowserDialog
        ' The browser opens at the folder currently typed in the box.
        frm.SelectedPath = txt_Dir.Text

        If frm.ShowDialog() = DialogResult.OK Then
            txt_Dir.Text = frm.SelectedPath
            ' mentjük a mappát
            pt.RegWrite(Me.Name + "_" + txt_Dir.Name + "_" & cmb_KonyveloSzoftver.SelectedIndex, txt_Dir.Text)

        End If

    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()

        ' Each check stops at the first failure and marks the failing control through
        ' ErrorProvider1. These first checks run before the wait state is set, so they need no
        ' reset.
        If pt.ComboBoxUres(cmb_KonyveloSzoftver, ErrorProvider1, False, Nothing) Then Exit Sub
        If cmb_KonyveloSzoftver.Text = "Ten-Soft Kettős könyvviteli rendszer" Then
            ' The VKOD value read from the registry must be exactly two characters long, checked
            ' only when Ten-Soft is chosen.
            If pt.RegRead_AB("TenSoft_VKOD", "", True, 0).Length <> 2 Then
                pt.SetError(lnk_Tensoft_VKOD, ErrorProvider1, "VKOD értéke nincs beállítva vagy nem két karakteres!")
                Exit Sub
            End If
        End If
        If pt.TextBoxUres(txt_Dir, ErrorProvider1, Nothing) Then Exit Sub

        pt.Dolgozom(Me, True)
        ' A missing folder is created here. If creation throws, the wait state set just above is
        ' cleared before returning.
        If Not Directory.Exists(txt_Dir.Text) Then
            Try
                System.IO.Directory.CreateDirectory(txt_Dir.Text)
            Catch ex As Exception
                pt.SetError(txt_Dir, ErrorProvider1, "A könyvtár létrehozása nem sikerült!")
                pt.Dolgozom(Me, False)
                Exit Sub
            End Try
        End If

        ' Existence is checked again after the creation attempt, because creation can complete
        ' without the folder being reachable.
        If Not Directory.Exists(txt_Dir.Text) Then
            pt.SetError(txt_Dir, ErrorProvider1, "A megadott könyvtár nem elérhető!")
            pt.Dolgozom(Me, False)
            Exit Sub
        End If

        If Not pt.IrhatoKonyvtar(txt_Dir.Text) Then
            pt.SetError(txt_Dir, ErrorProvider1, "A megadott könyvtár létezik, de nem írható. Válasszon másik könyvtárat!")
            pt.Dolgozom(Me, False)
            Exit Sub
        End If

        ' The series check runs after the wait state was switched on, so it has to clear the wait
        ' state itself when it fails.
        If pt.ComboBoxUres(cmb_SzamlaTomb, ErrorProvider1, False, Nothing) Then
            pt.Dolgozom(Me, False)
            Exit Sub
        End If

        StatuszKiir("Adatok exportálása...")
        Me.cmd_Megsem.Enabled = False
        Me.cmd_Rendben.Enabled = False
        pt.Dolgozom(Me, True)
        ' Refresh and DoEvents let the status text and the disabled buttons paint before the
        ' export blocks the UI thread.
        Me.Refresh()
        Application.DoEvents()

        ' The combo's item order decides the routine. An index outside 0 to 8 exports nothing, but
        ' the form still closes below.
        Select Case cmb_KonyveloSzoftver.SelectedIndex
            Case 0
                Call Export_RLB60()
            Case 1
                Call Export_QualitySoft()
            Case 2
                Call Export_Hessyn_Kettos()
            Case 3
                Call Export_Nivosoft()
            Case 4
                Call Export_InfotekaKontirNet()
            Case 5
                Call Export_Novitax()
            Case 6
                Call Export_Libra()
            Case 7
                Call Export_KulcsSzoft()
            Case 8
                Call Export_TenSoft()
        End Select


        StatuszKiir("")
        pt.Dolgozom(Me, False)
        ' The form closes even when the routine returned early, for example after a cancelled save
        ' dialog.
        Me.Close()
    End Sub

#Region "Infoteka Kontir.net"

    Private Sub Export_InfotekaKontirNet()

        Dim dt As DataTable, dt_afa As DataTable
        Dim R As Integer, KI As Integer
        Dim fullFN As String

        ' The suggested name carries a timestamp down to the second, so two runs in different
        ' seconds get different names.
        fullFN = Path.Combine(txt_Dir.Text, "ptmost2infoteka_" & Format(Now, "yyyyMMddHHmmss") + ".xml")
        ' beállítjuk a save-t
        Dim sfd As New SaveFileDialog
        sfd.FileName = fullFN
        ' Cancelling here writes nothing and returns to cmd_Rendben_Click, which still closes the
        ' form.
        If sfd.ShowDialog() <> DialogResult.OK Then Exit Sub
        fullFN = sfd.FileName


        dt = Get_SzamlaFejlecek()
        ' FileMode.Create overwrites an existing file of the same name. The headers are fetched
        ' before this line, so a failing query leaves no file behind.
        Dim file As FileStream = New FileStream(fullFN, FileMode.Create, FileAccess.Write)
        Dim sw As StreamWriter = New StreamWriter(file)
        ' The Finally block closes the writer even if a row throws. The exception still propagates
        ' to the caller.
        Try

        sw.WriteLine("<?xml version=""1.0"" encoding=""utf-8""?>")
        sw.WriteLine("<konyveles xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"">")
        sw.WriteLine("<program>ZaldaVik " & UCase(Application.ProductName) & "</program>")
        sw.WriteLine("<verzio>" & Application.ProductVersion & "</verzio>")
        sw.WriteLine("<feladdatum>" & pt.XmlDatum(Now) & "</feladdatum>")
        sw.WriteLine("<feladido>" & pt.XmlIdo(Now) & "</feladido>")
        sw.WriteLine("<cegnev>" & pt.XmlStr(pt.drPt_t_cegadatok("Név"), False) & "</cegnev>")
        sw.WriteLine("<felhasznalo>" & pt.XmlStr(pt.dtPt_v_t_felhasznalo.Rows(0)("Név"), False) & "</felhasznalo>")

        ' progressbar beállítása
        ToolStripProgressBar1.Value = 0
        ' The maximum equals the header count and each row adds one, so the bar ends exactly full.
        ToolStripProgressBar1.Maximum = dt.Rows.Count
        ToolStripProgressBar1.Style = ProgressBarStyle.Continuous

        For R = 0 To dt.Rows.Count - 1
            ToolStripProgressBar1.Value += 1
            ' The form repaints and pumps messages only on rows 0, 10, 20 and so on, which keeps
            ' the UI alive without repainting on every row.
            If R Mod 10 = 0 Then
                Me.Refresh()
                Application.DoEvents()
            End If

            sw.WriteLine("<bizonylat>")
            sw.WriteLine("<bizonylatszam>" & pt.XmlStr(dt.Rows(R)("Bizonylat sorszám"), False) & "</bizonylatszam>")
            sw.WriteLine("<konyv_dat>" & pt.XmlDatum(dt.Rows(R)("Kelt")) & "</konyv_dat>")
            sw.WriteLine("<teljesites_dat>" & pt.XmlDatum(dt.Rows(R)("Teljesítés dátuma")) & "</teljesites_dat>")
            sw.WriteLine("<esedekesseg_dat>" & pt.XmlDatum(dt.Rows(R)("Fizetési határidő")) & "</esedekesseg_dat>")
            sw.WriteLine("<partneradat>")
            ' The client name is cut to 40 characters before escaping. The two tax number elements
            ' are written only when their trimmed value is non-blank.
            sw.WriteLine("<nev1>" & pt.XmlStr(pt.SLeft(dt.Rows(R)("Ügyfél neve"), 40), False) & "</nev1>")
            If pt.Strim(dt.Rows(R)("Ügyfél adószám"), "", False) <> "" Then sw.WriteLine("<adoszam>" & pt.XmlStr(dt.Rows(R)("Ügyfél adószám"), False) & "</adoszam>")
            If pt.Strim(dt.Rows(R)("Ügyfél adószám közösségi"), "", False) <> "" Then sw.WriteLine("<euadoszam>" & pt.XmlStr(dt.Rows(R)("Ügyfél adószám közösségi"), False) & "</euadoszam>")
            sw.WriteLine("</partneradat>")
            ' The totals use the KV columns. For a non-HUF invoice, the raw currency totals are
            ' added as deviza_ elements.
            sw.WriteLine("<bizonylat_netto>" & pt.XmlNum(pt.Sval(dt.Rows(R)("Bizonylat nettó érték KV")), 2) & "</bizonylat_netto>")
            sw.WriteLine("<bizonylat_brutto>" & pt.XmlNum(pt.Sval(dt.Rows(R)("Bizonylat bruttó érték KV")), 2) & "</bizonylat_brutto>")
            sw.WriteLine("<devizanem>" & pt.XmlStr(dt.Rows(R)("Pénznem"), False) & "</devizanem>")
            If pt.UA(dt.Rows(R).Item("Pénznem"), -1) <> "HUF" Then
                sw.WriteLine("<deviza_bizonylat_netto>" & pt.XmlNum(dt.Rows(R)("Bizonylat nettó érték"), 2) & "</deviza_bizonylat_netto>")
                sw.WriteLine("<deviza_bizonylat_brutto>" & pt.XmlNum(dt.Rows(R)("Bizonylat bruttó érték"), 2) & "</deviza_bizonylat_brutto>")
            End If
            ' Kontírozások kiírása
            sw.WriteLine("<kontirozasok>")
            ' The VAT breakdown is queried once per invoice, and each returned row becomes one
            ' kontirozas.
            dt_afa = Get_SzamlaAfa(dt.Rows(R)("id"))
            For KI = 0 To dt_afa.Rows.Count - 1
                sw.WriteLine("<kontirozas>")
                ' These posting codes are fixed for every VAT row, whatever the rate. Only the
                ' date and the amounts change from row to row.
                sw.WriteLine("<konyveles_tipusa>3</konyveles_tipusa>")
                sw.WriteLine("<afagyujtokod>25</afagyujtokod>")
                sw.WriteLine("<tartozik>311</tartozik>")
                sw.WriteLine("<kovetel>921</kovetel>")
                sw.WriteLine("<afaszamla_jellege>K</afaszamla_jellege>")
                sw.WriteLine("<afafokszam>467</afafokszam>")
                sw.WriteLine("<afateljdat>" & pt.XmlDatum(dt.Rows(R)("Teljesítés dátuma")) & "</afateljdat>")
                ' The gross amount is net plus VAT of the same row, for example 1000 + 270 = 1270.
                sw.WriteLine("<brutto>" & pt.XmlNum(dt_afa.Rows(KI)("Tétel nettó érték") + dt_afa.Rows(KI)("Tétel ÁFA érték"), 2) & "</brutto>")
                sw.WriteLine("<afaszazalek>" & pt.XmlNum(dt_afa.Rows(KI)("ÁFA kulcs"), 2) & "</afaszazalek>")
                sw.WriteLine("<afanev>" & pt.XmlStr(dt_afa.Rows(KI)("ÁFA neve"), False) & "</afanev>")
                sw.WriteLine("<netto>" & pt.XmlNum(dt_afa.Rows(KI)("Tétel nettó érték"), 2) & "</netto>")
                sw.WriteLine("<afaertek>" & pt.XmlNum(dt_afa.Rows(KI)("Tétel ÁFA érték"), 2) & "</afaertek>")
                sw.WriteLine("</kontirozas>")
            Next
            sw.WriteLine("</kontirozasok>")
            sw.WriteLine("</bizonylat>")
        Next
        sw.WriteLine("</konyveles>")

        Finally
            ' Closing the StreamWriter flushes its buffer and also closes the FileStream it wraps.
            sw.Close()
        End Try

        ' The completion message reuses the OK button's tooltip text. Answering Yes opens the
        ' folder that holds the written file.
        If pt_MsgBox.MsgBox("Kész:" + ToolTip1.GetToolTip(Me.cmd_Rendben) + vbNewLine + pt_dic.x("Fájlt tartalmazó mappa megnyitása?"), MsgBoxStyle.Information + vbYesNo, Me.Text) = MsgBoxResult.Yes Then
            Process.Start(Path.GetDirectoryName(fullFN))
        End If
    End Sub

#End Region


End Class
