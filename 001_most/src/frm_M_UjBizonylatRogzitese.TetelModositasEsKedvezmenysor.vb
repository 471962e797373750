' Handles the item-editing side of a document-entry form: changing an item, adding the discount
' row that follows an item, saving header fields as they change, and filling in the shipping
' address. An item edit starts in cmd_Modositas_Click, which checks the grid and the item's
' eligibility and then shows a button menu. TetelModositas opens the item sheet and saves the item
' change and the rebuilt discount row in one transaction, then reloads the grid. Header updates
' target the row nPt_m_bizonylat_fej_id and apply only while that row's tmp flag is TRUE. Most
' actions first call HaMasbefejezteEztBizonylatotAkkorZarjaBeFormot and stop if that call disposed
' the form.
Partial Public Class frm_M_UjBizonylatRogzitese
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Proportional share of a total. For example, a value of 1000 over 4 units gives 250 for 1
	''' unit. This is Double division, so a total quantity of zero yields Infinity, or NaN when the
	''' value is also zero, and no error is raised.
	''' </summary>
	Private Function Aranyosan(ByVal nOsszesErtek As Double, ByVal nOsszesMennyiseg As Double, ByVal nReszMennyiseg As Double) As Double
		Return nOsszesErtek / nOsszesMennyiseg * nReszMennyiseg
	End Function

	''' <summary>
	''' The handler is attached before ShowDialog because ShowDialog blocks until frm_X_Dolgozom
	''' closes, so fc must already be wired when the dialog raises Dolgozz.
	''' </summary>
	Private Sub WebesBizonylatfeldolgozasa()
	
		ErrorProvider1.Clear()
		
		frmDolgW = New frm_X_Dolgozom
		
		AddHandler frmDolgW.Dolgozz, AddressOf fc
		
		Call frmDolgW.ShowDialog()
			
	End Sub
		
	Private Sub dtp_Kelt_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtp_Kelt.ValueChanged
		' Static, so the value lasts for the life of this form instance. Once the user confirms a
		' non-today date, later changes are not questioned again, but the header and deadline
		' steps below still run.
		Static ez As Boolean
		
		' lLoaded keeps values set while the form is loading from prompting. Formatting both dates
		' as yyyy.MM.dd compares only the day, so a change of time alone never asks.
		If lLoaded AndAlso Not ez Then
			'megváltoztatta az aktuális dátumot:
			If Format(dtp_Kelt.Value, "yyyy.MM.dd") <> Format(Now, "yyyy.MM.dd") Then
				If pt_MsgBox.MsgBox("Ön a rendszerdátumtól eltérő dátumot állított be. Biztosan a most megadott dátum a kelt (aktuális) dátum?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.No Then
					' Assigning Now raises ValueChanged again; in that nested call the date equals
					' today, so no prompt appears and the three steps below run once more.
					dtp_Kelt.Value = Now
				Else
					ez = True
				End If
			End If
		End If
		
		' These calls run on every change, whether the date was accepted, reset or confirmed
		' earlier.
		FizetesiHataridoEllEsFigyelmeztetes()
		FejlecLetrehozasaVagyModositasa()
		KpHataridoFigyelmeztetesHakell()
	End Sub

	Sub KpHataridoFigyelmeztetesHakell()
	
		If lKpSzamla = True Then
			
		End If
		
	End Sub
	
	Private Sub cmd_BizonylatElonezet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_BizonylatElonezet.Click
		HaMasbefejezteEztBizonylatotAkkorZarjaBeFormot()
		' The check above may close the form; going on would touch controls of a disposed form.
		If Me.IsDisposed Then Exit Sub
		
		''jöhet a nyomtatási kép:
		UseWaitCursor = True
		' Every exit after the wait cursor is switched on switches it back off, including this
		' validation failure.
		If Not Kotelezokrendben(True, True) Then
			UseWaitCursor = False
			Exit Sub
		End If
		
		' Lets the wait cursor and pending repaints show before the longer steps below.
		Application.DoEvents()
		
		' These steps run before the print call, so the preview is produced only after each of
		' them has finished.
		NAV_ZaradekRogzitese()
		SzallitasiCimKiirasa()
		UgyfelEgyenlegeKiirFejbe()
		MindenTetelNyelvenekBeallitasa_UJRA()
		Call bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id, New bizonylat_nyomtatas.NyomtatasParameterei, "", True, True, False, False, False, False)
		
		UseWaitCursor = False
		
	End Sub

	
	Private Sub TetelModositas()
	
		HaMasbefejezteEztBizonylatotAkkorZarjaBeFormot()
		If Me.IsDisposed Then Exit Sub
		
		Dim nPt_m_bizonylat_tetel_id As Integer = pt.GridId(ugrd_Tetelek.DataGridView1)
		' A value of zero or less means no usable item row is selected, so nothing is opened.
		If nPt_m_bizonylat_tetel_id <= 0 Then Exit Sub
		
		Dim f As New frm_M_UjBizonylatRogzitese_TetelAdatlap
			f.Text = pt.R(cmd_Modositas.Text)
			f.lRaktarMod = False
			f.nPt_t_penznemekesbankszamlak_id = cmb_Penznem.SelectedValue
			f.nPt_m_bizonylat_tetel_id = nPt_m_bizonylat_tetel_id
		
		'a kedvezménysor közvetlenül nem módosítható, hanem azt a tételt kell módosítani, amelyre a kedvezmény hivatkozik.
		Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [pt_m_bizonylat_tetel_id kedvezménye] FROM pt_m_bizonylat_tetel WHERE [id]=" & nPt_m_bizonylat_tetel_id & " LIMIT 1", False, Nothing)
		' A discount row stores the id of the item it belongs to, and other rows store 0. Any
		' non-zero value means the selected row is a discount row, and it is refused before the
		' sheet opens.
		If dt.Rows(0)(0) <> 0 Then
			pt_MsgBox.MsgBox("Kedvezményt tartalmazó sor közvetlenül nem módosítható. Módosítsa azt a tételt, amelyhez a kedvezmény tartozik.", MsgBoxStyle.Exclamation, Me.Text)
			Exit Sub
		End If
		dt.Dispose()
			
		''van Id-ja tehát kiíratjuk:
		If pt.ShowForm(f, f.ToolTip1, Me, Nothing, True, True) = DialogResult.OK Then	'módosítás
			
			' The item update, the deletion of its old discount rows and the new discount insert
			' are queued together and committed only by EndTransaction.
			pt.SQL.BeginTransaction("Tétel módosítása új bizonylaton.", IsolationLevel.ReadCommitted, Nothing)
			Call TetelRogzitVagyModosit(f)
			
			' Only when nKedvezmenySzamitasModja is 2 is the discount rebuilt. Every row in this
			' header that points at the item is deleted, then KedvezmenysorLetrehozasa queues a
			' new one inside the same transaction.
			If f.nKedvezmenySzamitasModja = 2 Then
				pt.SQL.Add2Transaction("DELETE FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_tetel_id kedvezménye]=" & nPt_m_bizonylat_tetel_id &
									   " AND pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id & " ", -1, -1, False, "id")
				Call KedvezmenysorLetrehozasa(nPt_m_bizonylat_tetel_id, f, True)		
			End If
			
			pt.SQL.EndTransaction()

			' The grid is reloaded after the commit so it shows the saved values, and the form
			' takes over the default VAT id last set on pt.
			TeteleketMutat(True)
			nAlapertelmezettAfaEzenBizonylaton_Id = pt.nAlapertelmezettAfaEzenBizonylaton_Id

		End If

	End Sub
	
	Private Sub cmd_Modositas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmd_Modositas.Click

		' With no rows there is nothing to select, and SelectedRows(0) below would fail.
		If ugrd_Tetelek.DataGridView1.RowCount = 0 Then
			pt_MsgBox.MsgBox("Az aktuális bizonylaton még nincs egyetlen tétel sem, ezért nem lehetséges tétel módosítása.", MsgBoxStyle.Exclamation, Me.Text)
			Exit Sub
		End If
		
		' Makes sure a row is selected when the grid has one, so SelectedRows(0) below has
		' something to read.
		Call ugrd_Tetelek.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
			
		If ugrd_Tetelek.DataGridView1.SelectedRows(0).Cells.Count = 0 Then Exit Sub
		' The index of the selected row's last cell is used as the column index when reading each
		' selected row in the loop below.
		Dim nPt_m_bizonylat_tetel_id As Integer = ugrd_Tetelek.DataGridView1.SelectedRows(0).Cells.Count - 1
		
		''végszámla esetén nem lehet módosítani azt a tételt, amely elszámol előleget.
		If cmb_ElolegVagyVegszamla.SelectedIndex = 2 Then
			For i As Integer = 0 To ugrd_Tetelek.DataGridView1.SelectedRows.Count - 1
				' The first selected row for which VegszamlaTetelAmiElolegszamlaraHivatkozik
				' returns True ends the handler, so the menu is never shown.
				If VegszamlaTetelAmiElolegszamlaraHivatkozik(ugrd_Tetelek.DataGridView1.SelectedRows(i).Cells(nPt_m_bizonylat_tetel_id).Value) Then Exit Sub
			Next
		End If

		' When this setting is on, rows with Sorrend 99999 are computed rows and are refused here.
		If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_DRS_bekapcsolva", "")) Then
			Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Sorrend] FROM pt_m_bizonylat_tetel WHERE [id]=" & pt.SqlSzam(pt.GridId(ugrd_Tetelek.DataGridView1), False) & " LIMIT 1", False, Nothing)
			If dt.Rows(0)("Sorrend") = 99999 Then
				pt_MsgBox.MsgBox("A tétel nem módosítható mert ez egy számított tétel. Amennyiben hibás értéket tartalmaz, akkor a kapcsolódó beállításokat kell átnézni.", MsgBoxStyle.Exclamation, pt.R(cmd_Modositas.Text))
				Exit Sub
			End If
		End If
	
		' The edit itself is started from the menu items of cmnu_TetelModosit, not here.
		pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_TetelModosit, True)
		
	End Sub

	''' <summary>
	''' Adds a negative row right after the item it discounts. Nothing happens for item id 0 or a 0%
	''' discount. Example: net 10000, discount 10%, VAT 27 gives nV 1000, nBru 1270 and As_ 270,
	''' stored as -1000, -1270 and -270 with quantity 1. With lTranzakcioban the statements join a
	''' transaction the caller has already begun; otherwise they run at once.
	''' </summary>
	Private Sub KedvezmenysorLetrehozasa(ByVal nPt_m_bizonylat_tetel_id_last As Integer, ByRef f As frm_M_UjBizonylatRogzitese_TetelAdatlap, ByVal lTranzakcioban As Boolean)
		''kedvezmény sor létrehozása:
		If nPt_m_bizonylat_tetel_id_last = 0 Then Exit Sub
		If f.nud_Kedvezmeny.Value = 0 Then Exit Sub
		
		''meghatározzuk a kedvezménysor helyét:
		Dim dtA As DataTable = pt.SQL.Sql2DataTable("SELECT [Sorrend] FROM pt_m_bizonylat_tetel WHERE [id]=" & nPt_m_bizonylat_tetel_id_last, False, Nothing)
		' The new row takes the position just after the item. The UPDATE below shifts every row at
		' or after that position down by one, except the 99999 computed rows, which keep their
		' place.
		Dim nSorrendMelyikFolotte As Integer = pt.Sval(dtA.Rows(0)(0)) + 1
		dtA.Dispose()
		
		''eltoljuk ezt a sort egyel hátrébb:
		Dim sqlStat As Object = "UPDATE pt_m_bizonylat_tetel SET [Sorrend]=[Sorrend]+1 WHERE pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id & " AND [Sorrend]>=" & nSorrendMelyikFolotte & " AND [Sorrend]<>" & 99999
		
		' Values are held as Single, so large amounts keep only about seven significant digits
		' before going into SQL.
		Dim nV As Single = f.nud_OsszNettoErtek.Value * (f.nud_Kedvezmeny.Value / 100)
		Dim nBru As Single = nV * (1 + f.nAfaKulcs / 100)
		Dim As_ As Single = nBru - nV

		''és így a ténylegesen bekerülő értékek:
		nV *= -1
		nBru *= -1
		As_ *= -1
		
		''a sor maga:
		Dim sqlStat1 As String = "INSERT INTO pt_m_bizonylat_tetel SET [Sorrend]=" & nSorrendMelyikFolotte & 
					",[pt_m_bizonylat_tetel_id kedvezménye]=" & nPt_m_bizonylat_tetel_id_last &
					",[Tétel megnevezés elsődleges]='Kedvezmény " & f.nud_Kedvezmeny.Value & "%',[Tétel megnevezés másodlagos]=''" & 
					",[Mértékegység elsődleges]='',[Mértékegység másodlagos]=''" & 
					",[ÁFA neve elsődleges]='',[ÁFA neve másodlagos]=''" & 
					",[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & ",[pt_t_tetel_id]=" & 0 &
					",[Tétel megnevezés]='Kedvezmény " & f.nud_Kedvezmeny.Value & "%',[Besorolási szám]=''" &
					",[Cikkszám]=''" &
					",[Mértékegység]=''" &
					",[pt_t_mennyisegiegyseg_id]=0" & 
					",[Mennyiség]=" & 1 &
					",[Tétel nettó egységár]=" & pt.SqlSzam(nV, False) &
					",[Tétel bruttó egységár]=" & pt.SqlSzam(nBru, False) &
					",[Tétel nettó érték]=" & pt.SqlSzam(nV, False) & 
					",[Tétel ÁFA érték]=" & pt.SqlSzam(As_, False) & 
					",[Tétel bruttó érték]=" & pt.SqlSzam(nBru, False) &
					",[Megjegyzés]=''" &
					",[pt_t_afakulcs_id]=" & f.cmb_AFA.SelectedValue & "," & 
					"[ÁFA kulcs]=" & f.nAfaKulcs & "," & 
					"[ÁFA neve]='" & pt.SqlT(f.cmb_AFA.Text, -1, -1) & "' " & 
				 ""
				 
		''és a kedvezmény módosítása:
		Dim sqlStat2 As String = ""
		sqlStat2 &= "UPDATE pt_m_bizonylat_tetel SET "
		sqlStat2 &= "[Tétel nettó egységár]=[Tétel nettó egységár]+" & pt.SqlSzam(nV, False) & ","
		sqlStat2 &= "[Tétel bruttó egységár]=[Tétel nettó egységár]+" & pt.SqlSzam(nV, False) & ","
		sqlStat2 &= "WHERE [pt_m_bizonylat_tetel_id]=" & nPt_m_bizonylat_tetel_id_last & " "
		' The shift runs before the insert, so the new row's Sorrend is not moved by it and the
		' position it needs is already free.
		If lTranzakcioban Then
			pt.SQL.Add2Transaction(sqlStat, -1, -1, False, "id")
			pt.SQL.Add2Transaction(sqlStat1, -1, -1, False, "id")
		Else
			pt.SQL.Sql2Execute(sqlStat, False, -1, True, 60, -1, "", "id")
			pt.SQL.Sql2Execute(sqlStat1, False, -1, True, 60, -1, "", "id")
		End If
	
	End Sub
	
	Private Sub Usr_BizonylatTargya_SzovegMegvaltoztatva() Handles Usr_BizonylatTargya.SzovegMegvaltoztatva
		
		' tmp=TRUE limits the write to a header that is still temporary. Both the RTF form and the
		' plain text are stored, so each column matches the editor.
		If nPt_m_bizonylat_fej_id > 0 Then
			pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET " & 
								"[Bizonylat tárgya]='" & pt.Rtf2Sql(Usr_BizonylatTargya.RichTextBox1.Rtf) & "'," &
								"[Bizonylat tárgya szöveg]='" & pt.SqlT(Usr_BizonylatTargya.RichTextBox1.Text, -1, -1) & "' " &
								"WHERE [id]=" & nPt_m_bizonylat_fej_id & " AND [tmp]=TRUE LIMIT 1", False, -1, True, 60, -1, "", "id")
		End If
		
	End Sub
	
	Private Sub usr_RichTextBox1_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles usr_RichTextBox1.Load

	End Sub
	
	Private Sub usr_RichTextBox1_SzovegMegvaltoztatva1() Handles usr_RichTextBox1.SzovegMegvaltoztatva
	
		' Same rule as the subject editor: the RTF and plain closing text are written only to the
		' current, still temporary header.
		If nPt_m_bizonylat_fej_id > 0 Then
			pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET " & 
								"[Bizonylatzáró szöveg]='" & pt.Rtf2Sql(usr_RichTextBox1.RichTextBox1.Rtf) & "'," &
								"[Bizonylatzáró szöveg szöveg]='" & pt.SqlT(usr_RichTextBox1.RichTextBox1.Text, -1, -1) & "' " &
								"WHERE [id]=" & nPt_m_bizonylat_fej_id & " AND [tmp]=TRUE LIMIT 1", False, -1, True, 60, -1, "", "id")
		End If
		
	End Sub

	Private Sub Bizonylatrol()
	
		HaMasbefejezteEztBizonylatotAkkorZarjaBeFormot()
		If Me.IsDisposed Then Exit Sub

		' The header is validated and written before the take-over dialog opens, so it has a saved
		' header to attach items to.
		If Not Kotelezokrendben(False, True) Then Exit Sub
		
		Call FejlecLetrehozasaVagyModositasa()

		Dim f As New frm_M_UjBizonylatRogzitese_TetelekAtveteleBizonylatrol()
			f.Text = BizonylatrólToolStripMenuItem.Text
			f.fOwner = Me
			
			' The dialog receives the document type from the first row of the selected document
			' block.
			f.nBiztipKeszulo = dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id")

			f.ShowDialog()
		
		' The grid is reloaded once the dialog closes, whatever it returned.
		TeteleketMutat(True)

	End Sub

	Private Sub cmd_TetelekBizonylatrok_Click(ByVal sender As Object, ByVal e As EventArgs)

		Bizonylatrol()
	
	End Sub
		
	Sub KovetkezoSorszamKiirasa()
		' In modify mode the stored number is shown as it is, except in register mode. There the
		' text from the first " (" onward is dropped, so "ABC-12 (R1)" becomes "ABC-12".
		If lModositasMod Then
			Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
			
			''ha le kell szedni a maradék szöveget akkor ez lehet egy raktárszám! és zárójelen kívül van, a plusz szöveg.
			If pt.BVal(dtPt_t_bizonylat_tombok.Rows(0)("Bizonylatnyilvántartó üzemmód")) Then
				Dim s As String = pt.Strim(dt.Rows(0)("Bizonylat sorszám"), "", False)
				' InStr is 1-based and returns 0 when " (" is absent, so Mid(s, 1, nE - 1) keeps
				' exactly the characters before the space.
				Dim nE As Integer = InStr(s, " (")
				If nE > 0 Then s = Mid(s, 1, nE - 1)
				txt_KovetkezoSorszam.Text = s
			Else
				txt_KovetkezoSorszam.Text = pt.Strim(dt.Rows(0)("Bizonylat sorszám"), "", False)
			End If
				
			Exit Sub
		End If
	
		''számlasorszám meghatározása:
		txt_KovetkezoSorszam.Text = pt.KovetkezoBizonylatSorszamKiirasa(nPt_t_bizonylat_tombok_id, -1, DateTime.MinValue)

	End Sub
	
	''' <summary>
	''' Returns True and marks the text box when a header for the selected client already has a
	''' number equal to the typed text followed by " (", matched case-insensitively by ILIKE. For
	''' example, "abc-12" matches "ABC-12 (R1)".
	''' </summary>
	Private Function LetezoKeziBizonylatSorszam()

		Dim dt As DataTable = Nothing
		dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [Bizonylat sorszám] ILIKE '" & pt.SqlT(txt_KovetkezoSorszam.Text, -1, -1) & " (%' AND [pt_t_ugyfel_id]=" & pt.Sval(cmb_Ugyfel.SelectedValue), False, Nothing)
		If dt.Rows.Count = 0 Then
			Return False
		Else
			pt.SetError(txt_KovetkezoSorszam, ErrorProvider1, pt_dic.x("Létező bizonylatsorszám!"))
			Return True
		End If
	End Function
	
	''' <summary>
	''' Both leaving the control and changing its value rewrite the header, so a typed date is saved
	''' even if no ValueChanged follows.
	''' </summary>
	Private Sub dtp_Ervenyes_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtp_Ervenyes.LostFocus
	
		FejlecLetrehozasaVagyModositasa()
		
	End Sub
	
	Private Sub dtp_Ervenyes_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtp_Ervenyes.ValueChanged
		FejlecLetrehozasaVagyModositasa()
	End Sub
	

	Private Sub lnk_KivalasztottUgyfelModosit_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
	
		If pt.Sval(cmb_Ugyfel.SelectedValue) <= 0 Then
			pt.SetError(cmb_Ugyfel, ErrorProvider1, "Nincs kiválasztva ügyfél!")
			Exit Sub
		End If
		
		' The id is saved before the edit because FillUgyfelCmb reloads the list, and it is
		' selected again afterwards.
		Dim nPt_t_ugyfel_id As Integer = cmb_Ugyfel.SelectedValue
		If pt.t_UjUgyfelfelviteleVagyModositasa(Me, "Ügyfél módosítása", cmb_Ugyfel.SelectedValue, "", -1, 0) Then
			nElozoUgyfelId = -1
			FillUgyfelCmb("")
			cmb_Ugyfel.SelectedValue = nPt_t_ugyfel_id
			FejlecLetrehozasaVagyModositasa()
		End If
	
	End Sub
	
	Private Sub Vonalkoddal()
		
		HaMasbefejezteEztBizonylatotAkkorZarjaBeFormot()
		If Me.IsDisposed Then Exit Sub

		' The message appears only when barcodes and serial numbers are both off; if either is on,
		' the checks continue.
		If Not pt.Vonalkodhasznalata() And pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata", "") = False Then
			pt_MsgBox.MsgBox(pt_dic.x("A vonalkód és/vagy gyáriszámok használata nincs bekapcsolva a Fájl / Beállítások / Tételkezelés menüben."), MsgBoxStyle.Information, VonalkóddalToolStripMenuItem.Text)
			Exit Sub
		End If
		
		' The barcode dialog opens only when FejlecOk accepts the header.
		If Not FejlecOk() Then Exit Sub

		Dim f As New frm_M_UjBizonylatRogzitese_Vonalkoddal
		f.Text = VonalkóddalToolStripMenuItem.ToolTipText
		Call pt.ShowForm(f, f.ToolTip1, Me, Nothing, True, True)

	End Sub

	Private Sub cmb_SzallitasiCim_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_SzallitasiCim.SelectedIndexChanged
		' Changes made while the form is still loading are ignored.
		If lLoaded = False Then Exit Sub
		' An empty selection or a missing address row clears every shipping field, so no values
		' from an earlier address remain.
		If pt.Sval(cmb_SzallitasiCim.SelectedValue) <= 0 Then
			txt_SzallCim.Text = ""
			cmb_SzallOrszag.Text = ""
			cmb_SzallOrszag.SelectedIndex = -1
			cmb_SzallHelyseg.Text = ""
			cmb_SzallHelyseg.SelectedIndex = -1
			cmb_SzallIrszam.Text = ""
			
			txt_SzallNev.Text = ""
			txt_SzallEDIkod.Text = ""		

		Else
			Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel_szallitasicim WHERE [id]=" & pt.Sval(cmb_SzallitasiCim.SelectedValue) & " LIMIT 1", False, Nothing)
			If dt.Rows.Count = 1 Then
				txt_SzallCim.Text = pt.Strim(dt.Rows(0)("Cím"), "", False)
				cmb_SzallOrszag.Text = pt.Strim(dt.Rows(0)("Ország"), "", False)
				cmb_SzallHelyseg.Text = pt.Strim(dt.Rows(0)("Helység"), "", False)
				cmb_SzallIrszam.Text = pt.Strim(dt.Rows(0)("Irányítószám"), "", False)
				
				txt_SzallNev.Text = pt.Strim(dt.Rows(0)("Név"), "", False)
				txt_SzallEDIkod.Text = pt.Strim(dt.Rows(0)("EDI kód"), "", False)
			Else
				txt_SzallCim.Text = ""
				cmb_SzallOrszag.Text = ""
				cmb_SzallOrszag.SelectedIndex = -1
				cmb_SzallHelyseg.Text = ""
				cmb_SzallHelyseg.SelectedIndex = -1
				cmb_SzallIrszam.Text = ""
				
				txt_SzallNev.Text = ""
				txt_SzallEDIkod.Text = ""		
			End If
			dt.Dispose()
		End If

	End Sub

	Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnk_NemkellSzallitasiCim.LinkClicked
		' Setting SelectedIndex to -1 raises SelectedIndexChanged, which, once the form has
		' loaded, also clears the name and EDI code fields.
		cmb_SzallitasiCim.SelectedIndex = -1
		txt_SzallCim.Text = ""
		cmb_SzallOrszag.Text = ""
		cmb_SzallHelyseg.Text = ""
		cmb_SzallIrszam.Text = ""
	End Sub

	Private Sub TabPage3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TabPage3.Click
	
	End Sub
	
	Private Sub cmb_SzallOrszag_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmb_SzallOrszag.SelectedIndexChanged
		' Each country change refills the town list with the distinct town names for that country,
		' in alphabetical order.
		pt.SQL.Sql2ComboBox("SELECT DISTINCT [Település neve] FROM pt_t_telepules WHERE [Ország]='" & pt.SqlT(cmb_SzallOrszag.Text, -1, -1) & "' ORDER BY [Település neve]", cmb_SzallHelyseg, Nothing, False, "", "Összes")
	End Sub
	
	Private Sub cmb_SzallHelyseg_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmb_SzallHelyseg.SelectedIndexChanged
	End Sub
	
	Private Sub lnk_EdiKodMiEz_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnk_EdiKodMiEz.LinkClicked
		' Opens the page with the system's default handler through Process.Start.
		Process.Start("http://edi.example/edi_elektronikus_adatcsere_modul")
	End Sub

End Class
