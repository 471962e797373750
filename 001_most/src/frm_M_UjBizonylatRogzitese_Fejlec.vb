' Holds the header-side logic of the new-document form: writing the header's delivery address,
' validating the header, detecting that another user has saved or taken over the same document,
' adding an item through a modal item form, and reloading the item grid with its totals.
' cmd_Felvitel_Click drives the main path: it runs the concurrency check, then FejlecOk, may offer
' the customer's open items, and opens frm_M_UjBizonylatRogzitese_TetelAdatlap. On OK it calls
' FejlecLetrehozasaVagyModositasa, TetelRogzitVagyModosit and TeteleketMutat, in that order. Every
' query keys on the shared header id nPt_m_bizonylat_fej_id, and Dolgozom(Me, True/False) brackets
' the work, so each early exit after it is switched on also switches it off. TeteleketMutat
' recomputes net, VAT and gross from the database and writes them back to the header row.
Partial Public Class frm_M_UjBizonylatRogzitese
  Inherits System.Windows.Forms.Form


  ''' <summary>
  ''' Replaces the header's delivery-address row with what the form shows, and copies email, phone
  ''' and contact name from the chosen stored customer address. It does nothing while the header id
  ''' is 0 or less, which means no header row exists yet.
  ''' </summary>
  Public Sub SzallitasiCimKiirasa()
    If nPt_m_bizonylat_fej_id > 0 Then
      ' Deleting before inserting means repeated calls replace the row rather than add to it.
      ' LIMIT 1 removes at most one row per call.
      SQL.Sql2Execute("DELETE FROM pt_m_bizonylat_fej_szallitasicim WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", , , , , , , "id")
      ' An empty town means no address is stored: the old row has already been removed, so
      ' clearing the town clears the header's delivery address.
      If cmb_SzallHelyseg.Text <> "" Then
        ' Starts at 0 and is passed into the insert. The UPDATE below keys on it, so it must hold
        ' the inserted row's id by then.
        Dim nSzallitasicimAzonosito As Integer = 0
        SQL.Sql2Execute("INSERT INTO pt_m_bizonylat_fej_szallitasicim SET [pt_m_bizonylat_fej_id]=" & Sval(nPt_m_bizonylat_fej_id) & ",[pt_t_ugyfel_szallitasicim_id]=" & Sval(cmb_SzallitasiCim.SelectedValue) & ",[Ország]='" & SqlT(cmb_SzallOrszag.Text) & "',[Helység]='" & SqlT(cmb_SzallHelyseg.Text) & "',[Irányítószám]='" & SqlT(cmb_SzallIrszam.Text) & "',[Név]='" & SqlT(txt_SzallNev.Text) & "',[EDI kód]='" & SqlT(txt_SzallEDIkod.Text) & "',[Cím]='" & SqlT(txt_SzallCim.Text) & "'", , nSzallitasicimAzonosito, True)
        ' The contact fields come from the stored address selected in cmb_SzallitasiCim, not from
        ' the form. Unless exactly one row matches, they stay unset.
        With SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel_szallitasicim WHERE [id]=" & Sval(cmb_SzallitasiCim.SelectedValue))
          If .Rows.Count = 1 Then
            SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej_szallitasicim SET [Email(ek)]='" & SqlT(Strim(.Rows(0).Item("Email(ek)"))) & "',[Telefon]='" & SqlT(Strim(.Rows(0).Item("Telefon"))) & "',[Kapcsolattartó neve]='" & SqlT(Strim(.Rows(0).Item("Kapcsolattartó neve"))) & "' WHERE [id]=" & nSzallitasicimAzonosito)
          End If
        End With
      End If
    End If
  End Sub

  ''' <summary>
  ''' Returns False at the first failed check: empty currency/bank combo, no customer selected, or a
  ''' missing rate. Payment method and languages are checked separately in cmd_Felvitel_Click.
  ''' </summary>
  Private Function FejlecOk() As Boolean
    If ComboBoxUres(cmb_Penznem, ErrorProvider1, False, lbl_PenzBank) Then Return False

    If cmb_Ugyfel.NincsKivalasztva Then Return False
    ' A rate is required only when its field is both visible and enabled. Hidden or disabled rate
    ' fields are skipped.
    If Usr_ArfolyamBeviteliMezo_HUF.Visible And Usr_ArfolyamBeviteliMezo_HUF.Enabled AndAlso Usr_ArfolyamBeviteliMezo_HUF.NincsMegadvaArfolyam Then Return False
    If Usr_ArfolyamBeviteliMezo_KV.Enabled And Usr_ArfolyamBeviteliMezo_KV.Visible AndAlso Usr_ArfolyamBeviteliMezo_KV.NincsMegadvaArfolyam Then Return False

    Return True
  End Function

  ''' <summary>
  ''' Reloads the header's tmp flag and owning user. If tmp is no longer true, the document has been
  ''' saved elsewhere: the form shows that user's name and document number, then disposes. If the
  ''' owner id differs from the first row of dtPt_v_t_felhasznalo, it warns and disposes. The check
  ''' is skipped in modification mode, without the Szamlazas module, or before a header exists.
  ''' Callers must test IsDisposed afterwards.
  ''' </summary>
  Public Sub HaMasbefejezteEztBizonylatotAkkorZarjaBeFormot()
    'Ha valaki mar befejezte és véglegesítette az adott bizonylatot, vagy más szerkeszti, akkor zárjuk be ezt
    On Error GoTo errLabel
    If lModositasMod Then Exit Sub
    If VanIlyenModul(Modul.Szamlazas) AndAlso nPt_m_bizonylat_fej_id > 0 Then
      With SQL.Sql2DataTable("SELECT [tmp],[Bizonylat sorszám],[pt_t_felhasznalo_id],pt_t_felhasznalo.[Név] FROM pt_m_bizonylat_fej LEFT JOIN pt_t_felhasznalo ON pt_t_felhasznalo.id=pt_t_felhasznalo_id WHERE pt_m_bizonylat_fej.[id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
        If .Rows.Count > 0 Then
          If Not BVal(.Rows(0).Item("tmp")) Then
            MsgBox(x("Ezt a bizonylatot egy másik felhasználó a hálózaton átvette és rögzítette, ezért ez itt nem folytatható.") & vbCrLf &
                   x("Másik felhasználó") & ": " & .Rows(0).Item("Név") & vbCrLf &
                   x("A rögzített bizonylat sorszáma") & ": " & .Rows(0).Item("Bizonylat sorszám"), MsgBoxStyle.Exclamation, Me.Text)
            Me.Dispose()
            Exit Sub
          End If

          ' This branch is reached only while tmp is still true, so it covers an unsaved document
          ' that is held by a different user id.
          If .Rows(0).Item("pt_t_felhasznalo_id") <> dtPt_v_t_felhasznalo.Rows(0).Item("id") Then
            MsgBox(x("Ezt a bizonylatot egy másik felhasználó a hálózaton átvette és szerkeszti, egyeztetés szükséges!") & vbCrLf &
                   x("Másik felhasználó") & ": " & .Rows(0).Item("Név"), MsgBoxStyle.Exclamation, Me.Text)
            Me.Dispose()
          End If
        End If
      End With
    End If
    ' Keeps the normal path out of errLabel. The label is empty, so any runtime error above ends
    ' the check silently and leaves the form open.
    Exit Sub
errLabel:
  End Sub

  ''' <summary>
  ''' Validates the header, then opens the item form. Only an OK result writes the header, the item
  ''' and an optional discount row, and then refreshes the grid.
  ''' </summary>
  Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click

    ErrorProvider1.Clear()

    HaMasbefejezteEztBizonylatotAkkorZarjaBeFormot()
    ' The concurrency check may have disposed the form; continuing would touch a disposed form.
    If Me.IsDisposed Then Exit Sub

    If Not FejlecOk() Then Exit Sub

    ' Switched on here, so every following early exit calls Dolgozom(Me, False) before leaving.
    Dolgozom(Me, True)

    '--------------------------------------------------------------------'
    '--Ellenorzi, hogy meg van-e adva minden mező
    If cmb_FizetesiMod.Visible Then
      If ComboBoxUres(cmb_FizetesiMod, ErrorProvider1, False, lbl_FizetesiMod) Then
        Dolgozom(Me, False)
        Exit Sub
      End If
    End If

    '--------------------------------------------------------------------'
    '--Ellenorzi, hogy nem egyezoek-e a nyelvek
    If cmb_NyelvElsodleges.Text = cmb_NyelvMasodlagos.Text Then
      ' Compares displayed texts, so two empty language boxes also count as equal and block the
      ' entry.
      SetError(cmb_NyelvElsodleges, ErrorProvider1, "Azonos nyelvek!")
      Dolgozom(Me, False)
      Exit Sub
    End If
    '--------------------------------------------------------------------'
    '--Feltölti a szükséges DataTable-t, hogy Selecteditem-el tudjuk
    '--elérni az id-t
    pt_t_bizonylat_tombok_id_Fill()

    ' The open-item prompt runs only before the first item of a Szamla document.
    If ugrd_Tetelek.DataGridView1.Rows.Count = 0 Then
      If dtPt_x_bizonylattipus.Rows(0).Item("id") = Biztip.Szamla Then
        '--Ha szamla bizonylatnal az elso tetel beirasakor, akkor ellenorzi, hogy a kivalasztott ugyfelnek harom honapon belul van-e barmi nyitott 
        '--tetele, es ha van akkor kerdezi, hogy szeretne-e megtekinteni
        With SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_v_m_bizonylat_tetel WHERE [Kelt]>'" & SQL.SqlDatum(Now.AddMonths(-3)) & "' AND [pt_t_ugyfel_id]=" & cmb_Ugyfel.SelectedValue & " AND [Nem átadott mennyiség]>0 AND [Sorrend]<>" & TetelSor.SorrendUtolsoNapokTetele & " AND [Érvénytelen]=FALSE AND [Következő bizonylatra nem kell átadni]=FALSE AND [pt_x_bizonylattipus_id]<>" & Biztip.ArAjanlatAtadasra)
          If Sval(.Rows(0).Item(0)) > 0 Then
            If MsgBox(x("A kiválasztott ügyfélhez nyitott tételek tartoznak.") & vbNewLine & _
                      x("Összesen") & ": " & .Rows(0).Item(0) & vbNewLine & _
                      vbNewLine & x("Megtekintés most?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
              Dolgozom(Me, False)
              Bizonylatrol()
              Exit Sub
            End If
          End If
        End With
      End If
    End If


    '--------------------------------------------------------------------'
    '--Tétel megadásához továbblép
    Dim frm_Tetel As New frm_M_UjBizonylatRogzitese_TetelAdatlap
    frm_Tetel.Text = cmd_Felvitel.Text
    frm_Tetel.nPt_t_penznemekesbankszamlak_id = cmb_Penznem.SelectedValue
    frm_Tetel.lRaktarMod = False

    ' -1 means no document-level default VAT. Otherwise it is copied into pt before the item form
    ' opens, and the carry-over box is ticked.
    If nAlapertelmezettAfaEzenBizonylaton_Id <> -1 Then
      'Ha van eltarolva bizonylatszinten azonnal átadjuk mint alapertelmezett értéket a tetel tábla megnyítása elött
      pt.nAlapertelmezettAfaEzenBizonylaton_Id = nAlapertelmezettAfaEzenBizonylaton_Id
      frm_Tetel.chk_AfaRogzitesKovetkezoTetelre.CheckState = CheckState.Checked
    End If
    ' With Shift held, the selected grid row's item is cloned, which needs at least one row.
    If IsShiftKeyPressed Then
      If ugrd_Tetelek.DataGridView1.Rows.Count = 0 Then
        MsgBox("Még nincs bizonylaton egy tétel sem amit másolni lehetne!")
        Dolgozom(Me, False)
        Exit Sub
      End If
      frm_Tetel.nKlonozott_pt_m_bizonylat_tetel_id = GridId(ugrd_Tetelek.DataGridView1)
    End If
    ' Only OK saves anything; Case Else falls through to the final Dolgozom(Me, False).
    Select Case ShowForm(frm_Tetel, frm_Tetel.ToolTip1, Me, Nothing, True, True) ' modális: az OK eredményére vár
      Case Windows.Forms.DialogResult.OK
        'Az uj raktar azonositojat kesobb felhasznaljuk
        nElozoTetelhezHasznalt_pt_t_raktarak_id = frm_Tetel.cmb_Raktar.SelectedValue
        nElozoTetelhezHasznalt_pt_t_tetel_csoport_id = frm_Tetel.cmb_tetelEsSzolgaltatasCsoport.SelectedValue 'Kesobbiekben hasznalja a tetikett tipus kivalasztasanal ez az ertek maradjon benne, mert be akarjuk állítani

        ' Checked before the header is created, so a missing customer tax number under FAD writes
        ' nothing.
        If frm_Tetel.cmb_AFA.Text = "FAD" And Strim(dtPt_t_ugyfel.Rows(0).Item("Adószám")) = "" Then
          MsgBox("A kiválasztott ügyfél nem rendelkezik adószámmal a törzsben amely FAD adózás esetén kötelező.", MsgBoxStyle.Exclamation, Me.Text)
          Dolgozom(Me, False)
          Exit Sub
        End If

        ' The header must exist before the item is recorded, because the item is stored against
        ' nPt_m_bizonylat_fej_id.
        FejlecLetrehozasaVagyModositasa()

        ' The returned item id links the discount row, which is created only for discount mode 2
        ' with a positive discount.
        Dim nAzonosito As Integer = TetelRogzitVagyModosit(frm_Tetel)

        '--------------------------------------------------------------------'
        '--Leképezi a Kedvezmény sort
        If frm_Tetel.nKedvezmenySzamitasModja = 2 And frm_Tetel.nud_Kedvezmeny.Value > 0 Then KedvezmenysorLetrehozasa(nAzonosito, frm_Tetel, False)

        '--------------------------------------------------------------------'
        '--Tételek mutatása 
        TeteleketMutat()

        '--Ha van eltárolva, hogy a kovetkezo bizonylaton milyen alapartelmezett afa kulcs legyen, akkor azt bizonylatszinten atvesszuk
        If pt.nAlapertelmezettAfaEzenBizonylaton_Id <> -1 Then nAlapertelmezettAfaEzenBizonylaton_Id = pt.nAlapertelmezettAfaEzenBizonylaton_Id 'Ha kovetkezo bizonylaton akarja hasznalni akkor bizonylat szintre elmentjuk

        ugrd_Tetelek.Focus()

        If VanIlyenModul(Modul.DAT) Then
          ' Under the DAT module, an item that uses serial numbers and is still deducted from
          ' stock opens serial-number entry straight away.
          If BVal(frm_Tetel.dtPt_v_t_tetel.Rows(0).Item("Gyári szám használata")) And frm_Tetel.chk_RaktarNeVonjaLe.CheckState = CheckState.Unchecked Then cmd_GyariSzamokMegadasa.PerformClick()
        End If

      Case Else
    End Select

    Dolgozom(Me, False)

  End Sub

  ''' <summary>
  ''' Reloads the item grid, highlights items below the minimum margin, formats the columns and
  ''' selects the last row. Passing False drops the sum columns and skips recomputing and saving the
  ''' header totals.
  ''' </summary>
  Public Sub TeteleketMutat(Optional lOsszesitestUjraszamolja As Boolean = True)
    ' Static locals keep their values between calls on this form instance. They are assigned only
    ' when both weight conditions hold.
    Static sSulyKifejezes As String = ""
    Static sSulyOszlopNeve As String = ""
    Static sSulyMezo As String = ""
    Dim lCikkszamHasznalata As Boolean

    '--Súly oszlop, ha be van állítva
    If VanIlyenModul(Modul.DAT, False) Then
      If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_SulyMertekegyseg", "") Then
        sSulyKifejezes = "pt_m_bizonylat_tetel.[Mennyiség]*pt_t_tetel.[Egységsúly] "
        sSulyOszlopNeve = "Súly (" & EgyBeallitasVisszaolvasasaVezerloAlapjan("set_sql_cmb_SulyMertekegysegNeve", 0) & ")"
        ' Ends with a comma because it is spliced into the select list before the net value
        ' column. With unit "kg", for example, the column is named "Súly (kg)".
        sSulyMezo = sSulyKifejezes & " AS [" & sSulyOszlopNeve & "],"
      End If
    End If

    DRS_TetelLetrehozasaHaKell()

    lCikkszamHasznalata = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata", "")

    If lOsszesitestUjraszamolja Then
      If sSulyMezo = "" Then
        ugrd_Tetelek.aOsszeAdandoOszlopok = New String() {"Tétel nettó érték", "Tétel ÁFA érték", "Tétel bruttó érték"}
      Else
        ugrd_Tetelek.aOsszeAdandoOszlopok = New String() {sSulyOszlopNeve, "Tétel nettó érték", "Tétel ÁFA érték", "Tétel bruttó érték"}
      End If
    Else
      ugrd_Tetelek.aOsszeAdandoOszlopok = New String() {}
    End If

    '--Túl olcsó tételek kiemelése
    nTulOlcsoTetelDb = 0
    ' Highlighted ids are rebuilt from scratch on every call.
    ugrd_Tetelek.sKiemeltSorok.aId = Nothing
    If nMinimalisArresSz > 0 Then
      With SQL.Sql2DataTable("SELECT pt_m_bizonylat_tetel.[Tétel nettó egységár],pt_t_tetel.[Beszerzési nettó egységár],pt_t_tetel.[Pénznem],pt_m_bizonylat_tetel.[id] FROM pt_m_bizonylat_tetel LEFT JOIN pt_t_tetel ON pt_t_tetel.id=pt_m_bizonylat_tetel.pt_t_tetel_id WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id, False, Nothing)
        For nSor As Integer = 0 To .Rows.Count - 1
          If Sval(.Rows(nSor).Item("Beszerzési nettó egységár")) <> 0 Then
            ' Both prices are converted to HUF at the current rate. With a purchase price of 1000
            ' HUF and a margin of 20, the threshold is 1200, so a sale price of 1150 is flagged.
            ' Rows with a zero purchase price are skipped.
            If AratszamolArfolyamon(CDbl(.Rows(nSor).Item("Tétel nettó egységár")), CStr(dtPt_t_penznemekesbankszamlak.Rows(0).Item("Pénznem")), "HUF", Now, True, -1) < AratszamolArfolyamon(CDbl(.Rows(nSor).Item("Beszerzési nettó egységár")), CStr(.Rows(nSor).Item("Pénznem")), "HUF", Now, True, -1) * (1 + nMinimalisArresSz / 100) Then
              nTulOlcsoTetelDb += 1
              ' The array grows by one slot per flagged row; the first flagged row creates it with
              ' ReDim (0).
              If IsNothing(ugrd_Tetelek.sKiemeltSorok.aId) Then
                ReDim ugrd_Tetelek.sKiemeltSorok.aId(0)
              Else
                ReDim Preserve ugrd_Tetelek.sKiemeltSorok.aId(UBound(ugrd_Tetelek.sKiemeltSorok.aId) + 1)
              End If
              ugrd_Tetelek.sKiemeltSorok.aId(UBound(ugrd_Tetelek.sKiemeltSorok.aId)) = CInt(.Rows(nSor).Item("id"))
              ugrd_Tetelek.sKiemeltSorok.cKiemeltSorSzine = Color.MistyRose
              ugrd_Tetelek.sKiemeltSorok.cIdOszlopNeve = "id"
            End If
          End If
        Next
      End With
    End If

    If nTulOlcsoTetelDb = 0 Then
      ' With nothing flagged, the highlight structure is cleared. Otherwise the user is warned
      ' with the count.
      ugrd_Tetelek.sKiemeltSorok = Nothing
    Else
      MsgBox("A bizonylaton szerepel " & nTulOlcsoTetelDb & " tétel (piros háttérrel jelölve), ahol az árrés százalék kevesebb mint a beállított " & nMinimalisArresSz & ".", MsgBoxStyle.Exclamation, Me.Text)
    End If

    ' The Cikkszám and weight columns appear only when enabled. id comes last, and rows follow
    ' Sorrend.
    Sql2Datagrid("SELECT pt_m_bizonylat_tetel.[Tétel megnevezés]," & IIf(lCikkszamHasznalata, "pt_m_bizonylat_tetel.[Cikkszám],", "") & "pt_m_bizonylat_tetel.[Mennyiség],pt_m_bizonylat_tetel.[Mértékegység],pt_m_bizonylat_tetel.[Tétel nettó egységár],pt_m_bizonylat_tetel.[ÁFA neve],pt_m_bizonylat_tetel.[Tétel bruttó egységár]," & sSulyMezo & "pt_m_bizonylat_tetel.[Tétel nettó érték],pt_m_bizonylat_tetel.[Tétel ÁFA érték],pt_m_bizonylat_tetel.[Tétel bruttó érték],pt_m_bizonylat_tetel.[id] " & _
                 "FROM pt_m_bizonylat_tetel " & _
                 "LEFT JOIN pt_t_tetel ON pt_t_tetel.id=pt_m_bizonylat_tetel.pt_t_tetel_id " & _
                 "WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id & " " & _
                 "ORDER BY [Sorrend]", ugrd_Tetelek.DataGridView1, Nothing, True)

    ugrd_Tetelek.DataGridView1.AutoResizeRows(DataGridViewAutoSizeRowsMode.AllCells)
    ' Decimal places come from settings; with 3, for example, the format is "### ### ### ##0.000".
    ugrd_Tetelek.GridOszlopFormaz("Mennyiség", "### ### ### ##0." & Repeat("0", nMennyisegTizedeseinekSzáma))
    ugrd_Tetelek.GridOszlopFormaz("Tétel nettó egységár", "### ### ### ##0." & Repeat("0", nEgységárTizedesekSzáma))
    ugrd_Tetelek.GridOszlopFormaz("Tétel bruttó egységár", "### ### ### ##0." & Repeat("0", nEgységárTizedesekSzáma))
    ugrd_Tetelek.GridOszlopFormaz("Tétel nettó érték", "### ### ### ##0.00")
    ugrd_Tetelek.GridOszlopFormaz("Tétel nettó érték", "### ### ### ##0.00")
    ugrd_Tetelek.GridOszlopFormaz("Tétel ÁFA érték", "### ### ### ##0.00")
    ugrd_Tetelek.GridOszlopFormaz("Tétel bruttó érték", "### ### ### ##0.00")
    If sSulyOszlopNeve <> "" Then ugrd_Tetelek.GridOszlopFormaz(sSulyOszlopNeve, "### ### ### ##0.00")

    '--Összesítés és a bizonylat fej értékeinek frissítése
    If Not IsNothing(dtPt_t_penznemekesbankszamlak) Then
      If lOsszesitestUjraszamolja Then
        nNettoErtek = 0
        nAfaErtek = 0
        nBruttoErtek = 0
        ' Totals are recomputed from the database rather than summed from the grid. They are
        ' forced into the grid's sum boxes, with the net value rounded to the currency's decimals
        ' and VAT and gross to 0, and then saved to the header row.
        BizonylatNettoAfaBruttoErteke(nPt_m_bizonylat_fej_id, nNettoErtek, nAfaErtek, nBruttoErtek, False)
        ugrd_Tetelek.TxtSumKikenyszerit("Tétel nettó érték", nNettoErtek, CInt(dtPt_t_penznemekesbankszamlak.Rows(0).Item("Tizedesek használata")))
        ugrd_Tetelek.TxtSumKikenyszerit("Tétel ÁFA érték", nAfaErtek, 0)
        ugrd_Tetelek.TxtSumKikenyszerit("Tétel bruttó érték", nBruttoErtek, 0)
        SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [Bizonylat nettó érték]=" & SqlSzam(nNettoErtek, False) & ",[Bizonylat ÁFA érték]=" & SqlSzam(nAfaErtek, False) & ",[Bizonylat bruttó érték]=" & SqlSzam(nBruttoErtek, False) & " WHERE [id]=" & nPt_m_bizonylat_fej_id, False, -1, True, 60, -1, "", "id")
      End If
    End If

    '--Az utolsó sor kijelölése
    If ugrd_Tetelek.DataGridView1.RowCount > 0 Then
      ' Any error while selecting or scrolling is ignored, so a failed selection never stops the
      ' refresh.
      Try
        ugrd_Tetelek.DataGridView1.ClearSelection()
        ugrd_Tetelek.DataGridView1.FirstDisplayedScrollingRowIndex = ugrd_Tetelek.DataGridView1.RowCount - 1
        ugrd_Tetelek.DataGridView1.Rows(ugrd_Tetelek.DataGridView1.RowCount - 1).Selected = True
        ugrd_Tetelek.DataGridView1.CurrentCell = ugrd_Tetelek.DataGridView1.Rows(ugrd_Tetelek.DataGridView1.Rows.Count - 1).Cells(0)
      Catch ex As Exception
      End Try
    End If

    ' For HUF with VAT of at least 2,000,000, printing is disabled unless the customer has a tax
    ' number. Below that amount, or in another currency, the print button keeps its current state.
    If cmb_Penznem.Text = "HUF" And nAfaErtek >= 2000000 Then
      If Strim(dtPt_t_ugyfel.Rows(0).Item("Adószám"), "", False) = "" Then
        cmd_BizonylatNyomtatása.Enabled = False
        MsgBox("Az ÁFA mértéke elérte, vagy meghaladta a 2.000.000 HUF-t. A vevő adószámának megadása ilyen esetben kötelező!", MsgBoxStyle.Exclamation, "FONTOS FIGYELMEZTETÉS")
      Else
        cmd_BizonylatNyomtatása.Enabled = True
      End If
    End If
  End Sub

End Class
