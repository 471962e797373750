''' <summary>
''' Bemutató (DEMO) üzemmódban a kipróbálni kívánt modulok be- és kikapcsolása. Modulonként a
''' DEMO_MODUL_BEKI_&lt;modulszám&gt; mindenkire érvényes beállítást írja ("1" be, "0" ki), ezt olvassa
''' a VanIlyenModul bemutató üzemmódban. Éles (nem bemutató) cégnél semmit nem ír.
''' </summary>
Public Class frm_x_DemoModulokBeKiKapcsolasa

    ' A modulszámok a VanIlyenModul hívásai (pt.nModul_*, menük modulszámai) szerint.
    Private ReadOnly aModulok(,) As Object = {
        {nModul_SzamlazoProgram, "Számlázó program"},
        {nModul_BejovoSzamlakKezelese, "Bejövő számlák kezelése"},
        {nModul_CsoportosSzamlazas, "Csoportos számlázás"},
        {nModul_HalozatiEsBejelentkezteto, "Hálózati és bejelentkeztető modul"},
        {30, "Házipénztár"},
        {nModul_Keszlet, "Készlet, raktár"},
        {nModul_Tura, "Túra, partneri szállításszervezés"},
        {42, "Vételi jegy"},
        {45, "Pénztárgép"},
        {nModul_DokumentumKezelo, "Dokumentumkezelő, iktató"},
        {nModul_DokumentKitolto, "Dokumentumkitöltő sablonok"},
        {53, "Szerviz"},
        {54, "Hírlevél, tömeges email küldés"},
        {55, "Gyártás"},
        {56, "Időpontfoglalás"},
        {nModul_SmsKuldo, "SMS küldés"},
        {58, "Telefon, híváskezelő"},
        {nModul_Ugyfelhivo, "Ügyfélhívó"},
        {70, "E-számla"},
        {75, "ADR, veszélyes áruk"},
        {nModul_EDI_kereskedelmi, "EDI, kereskedelmi adatcsere"},
        {nModul_Webaruhaz, "Webáruház illesztés"}}

    ''' <summary>
    ''' Bemutató üzemmód: a cég adószáma a bemutató cégé (ugyanaz a vizsgálat, mint a VanIlyenModul-ban).
    ''' </summary>
    Private Function BemutatoUzemmod() As Boolean
        If IsNothing(drPt_t_cegadatok) Then Return False
        Return UA(drPt_t_cegadatok("Adószám")) = "11111111-1-11"
    End Function

    Private Sub frm_x_DemoModulokBeKiKapcsolasa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not BemutatoUzemmod() Then
            cmd_Rendben.Enabled = False
            chklst_Modulok.Enabled = False
            lnk_Mind.Enabled = False
            lbl_Leiras.Text = pt_dic.x("A modulok be- és kikapcsolása csak a bemutató változatban lehetséges.")
            Exit Sub
        End If
        ' Az első megnyitáskor (még nincs mentett érték) a számlázó modul javasolt.
        Dim lElsoMegnyitas As Boolean = RegRead_AB("DEMO_MODUL_BEKI_" & nModul_SzamlazoProgram, "", True, 0) = ""
        For i As Integer = 0 To aModulok.GetUpperBound(0)
            Dim lBe As Boolean = RegRead_AB("DEMO_MODUL_BEKI_" & aModulok(i, 0), "0", True, 0) <> "0"
            If lElsoMegnyitas And aModulok(i, 0) = nModul_SzamlazoProgram Then lBe = True
            chklst_Modulok.Items.Add(pt_dic.x(aModulok(i, 1)), lBe)
        Next
    End Sub

    Private Sub lnk_Mind_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Mind.LinkClicked
        For i As Integer = 0 To chklst_Modulok.Items.Count - 1
            chklst_Modulok.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ' Éles cégnél semmilyen modul nem kapcsolható innen.
        If Not BemutatoUzemmod() Then Exit Sub

        For i As Integer = 0 To aModulok.GetUpperBound(0)
            RegWrite_AB("DEMO_MODUL_BEKI_" & aModulok(i, 0), IIf(chklst_Modulok.GetItemChecked(i), "1", "0"), True, 0)
            ' Az Ügyfélhívó menüt a 65-ös és az adatbázis tárhely (1000) modul együtt engedi.
            If aModulok(i, 0) = nModul_Ugyfelhivo Then RegWrite_AB("DEMO_MODUL_BEKI_" & nModul_Adatbazistarhely, IIf(chklst_Modulok.GetItemChecked(i), "1", "0"), True, 0)
        Next
        pt_MsgBox.MsgBox("A beállítás mentve. A menük a program következő indításakor igazodnak a kiválasztott modulokhoz.", MsgBoxStyle.Information, Me.Text)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
