' Splits a selected stock entry of an assembled item into its component items, booked as two
' stock-movement documents in one transaction. The click handler reads the selected grid row and
' checks that the item has bill-of-materials children and free stock. It then fills a dialog with
' up to ten child slots, which returns the quantity to split and a percentage share of the
' parent's purchase price for each child. On confirmation it writes an outgoing document for the
' parent and an incoming document for the children, each header inserted with zero totals and then
' recalculated.
Imports Devart.Data.PostgreSql
Partial Public Class frm_R_Keszlet
	Inherits Form

	Private Sub cmd_Szetbont_Click(sender As Object, e As EventArgs) Handles cmd_Szetbont.Click
		'ADATVÁLTOZÁS
		ErrorProvider1.Clear()
		' Dolgozom is called with True here and with False at the end of every branch below,
		' including each validation failure.
		pt.Dolgozom(Me, True)
		Dim dt_Tetelek As DataTable
		' Both ids come from the same selected grid row: the item id is used for the bill of
		' materials, and the row id for the free-stock lookup.
		Dim nTetelID As Integer = Usr_datagridview1.GetID("Tétel ID")
		Dim nKeszletID As Integer = Usr_datagridview1.GetID("id")
		Dim dt_Gyermekek As DataTable
		Dim dt_Keszlet As DataTable
		' A non-positive item id skips all checks and goes straight to the final Else.
		If nTetelID > 0 Then
			' Children are sorted by name and then by article number, so slot index i in the
			' dialog matches row i of this table in the loops below.
			dt_Gyermekek = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel_darabjegyzek WHERE [Szülő pt_t_tetel_id]=" & nTetelID & " ORDER BY [Gyermek megnevezés],[Gyermek cikkszám]", False, Nothing)
			If dt_Gyermekek.Rows.Count = 0 Then
				Call pt.SetError(sender, ErrorProvider1, pt_Dic.X("A kiválasztott tétel nem szülője egyetlen gyermek tételnek sem!"))
				Call pt.Dolgozom(Me, False)
			Else
				' LIMIT 1 keeps at most one stock row, and only its free quantity and warehouse id
				' are used later.
				dt_Keszlet = pt.SQL.Sql2DataTable("SELECT [Szabad mennyiség],[pt_t_raktarak_id] FROM pt_v_raktar_keszlet WHERE [id]=" & nKeszletID & " LIMIT 1", False, Nothing)
				' OrElse short-circuits, so Rows(0) is read only when the id is positive and a row
				' exists.
				If nKeszletID <= 0 OrElse dt_Keszlet.Rows.Count = 0 OrElse dt_Keszlet.Rows(0).Item("Szabad mennyiség") <= 0 Then
					Call pt.SetError(sender, ErrorProvider1, pt_Dic.X("A kiválasztott tételből nincs szabad készlet!"))
					Call pt.Dolgozom(Me, False)
				Else
					' This is the parent item's row. dt_Tetelek is reused for each child later, so
					' the parent values still needed after that are copied out beforehand.
					dt_Tetelek = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [id]=" & nTetelID, False, Nothing)
					'form feltöltése
					Dim form As New frm_R_Keszlet_TetelSzetbont_Adatlap
					' Capping the dialog quantity at the free stock keeps the outgoing movement
					' from taking more than is available.
					form.nud_SzetbontaniSzuksegesMennyiseg.Maximum = dt_Keszlet.Rows(0).Item("Szabad mennyiség")
					' The dialog has ten child slots, suffixed 0 to 9, so a parent with more than
					' ten children is refused.
					If dt_Gyermekek.Rows.Count > 10 Then
						Call pt.SetError(sender, ErrorProvider1, pt_Dic.X("Túl sok beépülő tétel, ez a funkció nem használható!"))
						Call pt.Dolgozom(Me, False)
					Else
						'Beépülő tételek kiírása
						For i As Integer = 0 To dt_Gyermekek.Rows.Count - 1
							' Controls are looked up by name plus the slot index, so the dialog
							' must have controls with these exact names for every index from 0 to
							' 9.
							Dim txt_GyemekTetelMegnevezes As TextBox = pt.GetControl(form, "txt_GyemekTetelMegnevezes" & i)
							txt_GyemekTetelMegnevezes.Text = dt_Gyermekek.Rows(i).Item("Gyermek megnevezés")
							' The article number is appended after a space only when it is not
							' blank.
							If pt.Strim(dt_Gyermekek.Rows(i).Item("Gyermek cikkszám"), "", False) <> "" Then txt_GyemekTetelMegnevezes.Text += " " & dt_Gyermekek.Rows(i).Item("Gyermek cikkszám")
						Next
						'A nem használt gyermek tételek hátultiltása
						For i As Integer = dt_Gyermekek.Rows.Count To 9
							' Slots from the child count up to 9 are left unused, and their name
							' and percentage fields are disabled.
							Dim txt_GyemekTetelMegnevezes As TextBox = pt.GetControl(form, "txt_GyemekTetelMegnevezes" & i)
							Dim nud_BeszerzesiErtekSz As NumericUpDown = pt.GetControl(form, "nud_BeszerzesiErtekSz" & i)
							txt_GyemekTetelMegnevezes.Enabled = False
							nud_BeszerzesiErtekSz.Enabled = False
						Next
						' nDb passes the number of used slots to the dialog.
						form.nDb = dt_Gyermekek.Rows.Count
						Call pt.Dolgozom(Me, False)
						' The busy state is already cleared, so nothing is booked and nothing else
						' needs resetting if the dialog is cancelled.
						If pt.ShowForm(form, ToolTip1, Me, sender, True, True) = DialogResult.OK Then
							Call pt.Dolgozom(Me, True)
							' Both documents and all their lines are added to this one
							' transaction, so they are committed or dropped together at
							' EndTransaction.
							Call pt.SQL.BeginTransaction(pt_Dic.X("Készlet módosítás"), IsolationLevel.ReadCommitted, Nothing)
							'------------------------------------------------------------------------
							'1.) Szétbontandó tétel komissiózása
							'------------------------------------------------------------------------
							Dim sorszam As Integer = 0
							' sorszam is passed in and then written into the header's sequence
							' column alongside the returned document number.
							Dim bizonylat_szam As String = pt.KovetkezoRaktarBizonylatSorszama(dt_Keszlet.Rows(0).Item("pt_t_raktarak_id"), Now, sorszam, Nothing)
							Dim nRaktarMozgasFejId As Integer = 0
							Dim dt_Raktar As DataTable
							Dim fArf As Single = 1.0
							' The exchange rate is taken from the parent item's most recent
							' incoming movement (Irány=1, latest Kelt first).
							Dim dtList As DataTable = pt.SQL.Sql2DataTable("SELECT [Árfolyam] FROM pt_v_raktar_mozgas_tetel WHERE [pt_t_tetel_id]=" & dt_Tetelek.Rows(0).Item("id") & " " &
																	   "AND [Irány]=1 " &
																	   "ORDER BY [Kelt] DESC " &
																	   "LIMIT 1", False, Nothing)
							' If the parent has no earlier incoming movement, the rate stays 1.0.
							' Both headers use this same rate.
							If dtList.Rows.Count = 1 Then fArf = dtList.Rows(0).Item("Árfolyam")
							'1. Fejléc létrehozása
							dt_Raktar = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_raktarak WHERE [id]=" & dt_Keszlet.Rows(0).Item("pt_t_raktarak_id"), False, Nothing)
							' fBeszerzesiAr holds the parent's net purchase unit price and drives
							' the child prices in the loop.
							Dim fBeszerzesiAr As Single
							' The parent's currency is copied out here because dt_Tetelek is later
							' overwritten, and both headers are written in this currency.
							Dim cPenznem As String = dt_Tetelek.Rows(0).Item("Pénznem")
							' This is the outgoing header (Irány=-1) with no partner and zero
							' totals. nRaktarMozgasFejId is passed together with "id" and is then
							' used as the header key of the line that follows.
							pt.SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_fej SET [tmp]=FALSE,[Kelt]='" & pt.SQL.SqlDatum(Now, False, True) &
										   "',[Alap pt_t_raktarak_id]=" & dt_Raktar.Rows(0).Item("id") & "," &
										   "[Alap raktár címe]='" & pt.SqlT(dt_Raktar.Rows(0).Item("Raktár címe"), -1, -1) & "'," &
										   "[Irány]=-1," &
										   "[Partner pt_t_ugyfel_id]=" & 0 & "," &
										   "[Partner ügyfél neve]='" & "" & "'," &
										   "[Partner pt_t_raktarak_id]=" & 0 & "," &
										   "[Partner raktár címe]='" & "" & "'," &
										   "[Pénznem]='" & pt.SqlT(cPenznem, -1, -1) & "'," &
										   "[Pénznem KV]='" & pt.SqlT(pt.drPt_t_cegadatok.Item("Könyvvezetés pénznem"), -1, -1) & "'," &
										   "[Bizonylat sorszáma]='" & bizonylat_szam & "'," &
										   "[Sorszám]=" & sorszam & "," &
										   "[pt_t_felhasznalo_id]=" & pt.dtPt_V_t_Felhasznalo.Rows(0).Item("id") & "," &
										   "[pt_t_cegadatok_id]=" & pt.drPt_t_cegadatok.Item("id") & "," &
										   "[Bizonylat nettó érték]=0," &
										   "[Bizonylat ÁFA érték]=0," &
										   "[Bizonylat bruttó érték]=0," &
										   "[Árfolyam]=" & pt.SqlSzam(fArf, False) & "," &
										   "[Bizonylat megjegyzés]='" & pt.SqlT(pt_Dic.X("Összekapcsolt tétel szétbontása"), -1, -1) & "'," &
										   "[Célraktár bevételezte]=TRUE",
										   nRaktarMozgasFejId, -1, False, "id")
							'2. Tétel létrehozása:
							fBeszerzesiAr = dt_Tetelek.Rows(0).Item("Beszerzési nettó egységár")

							' The parent line books the dialog quantity. Its new stock comes from
							' KeszletModosit with the negated quantity, and its values are unit
							' price times quantity, with VAT and gross derived from the item's VAT
							' rate.
							pt.SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_tetel SET [pt_raktar_mozgas_fej_id]=" & nRaktarMozgasFejId & "," &
										   "[Tétel megnevezés]='" & pt.SqlT(dt_Tetelek.Rows(0).Item("Megnevezés"), -1, -1) & "'," &
										   "[pt_t_tetel_id]=" & dt_Tetelek.Rows(0).Item("id") & "," &
										   "[Mértékegység]='" & pt.SqlT(dt_Tetelek.Rows(0).Item("Mértékegység"), -1, -1) & "'," &
										   "[Mennyiség]=" & pt.SqlSzam(form.nud_SzetbontaniSzuksegesMennyiseg.Value, False) & "," &
										   "[Új készlet]=" & pt.SqlSzam(pt_Raktar.KeszletModosit(dt_Raktar.Rows(0).Item("id"), dt_Tetelek.Rows(0).Item("id"), -1 * form.nud_SzetbontaniSzuksegesMennyiseg.Value, New String() {}, DateTime.MinValue, "", -1, -1), False) & "," &
										   "[Cikkszám]='" & pt.SqlT(dt_Tetelek.Rows(0).Item("Cikkszám"), -1, -1) & "'," &
										   "[Tétel nettó egységár]=" & pt.SqlSzam(dt_Tetelek.Rows(0).Item("Beszerzési nettó egységár"), False) & "," &
										   "[Tétel bruttó egységár]=" & pt.SqlSzam(pt.Brutto(dt_Tetelek.Rows(0).Item("Beszerzési nettó egységár"), dt_Tetelek.Rows(0).Item("ÁFA kulcs")), False) & "," &
										   "[Tétel nettó érték]=" & pt.SqlSzam(dt_Tetelek.Rows(0).Item("Beszerzési nettó egységár") * form.nud_SzetbontaniSzuksegesMennyiseg.Value, False) & "," &
										   "[Tétel ÁFA érték]=" & pt.SqlSzam(pt.Afa(dt_Tetelek.Rows(0).Item("Beszerzési nettó egységár") * form.nud_SzetbontaniSzuksegesMennyiseg.Value, dt_Tetelek.Rows(0).Item("ÁFA kulcs")), False) & "," &
										   "[Tétel bruttó érték]=" & pt.SqlSzam(pt.Brutto(dt_Tetelek.Rows(0).Item("Beszerzési nettó egységár") * form.nud_SzetbontaniSzuksegesMennyiseg.Value, dt_Tetelek.Rows(0).Item("ÁFA kulcs")), False) & "," &
										   "[Tétel megjegyzés]='" & pt.SqlT(pt_Dic.X("Összekapcsolt tétel szétbontása"), -1, -1) & "'," &
										   "[ÁFA kulcs]=" & pt.SqlSzam(dt_Tetelek.Rows(0).Item("ÁFA kulcs"), False) & "," &
										   "[ÁFA neve]='" & pt.SqlT(dt_Tetelek.Rows(0).Item("ÁFA neve"), -1, -1) &
										   "'",
										   -1, -1, False, "id")
							' The header was inserted with zero totals, so they are recalculated
							' here from the line just added.
							pt_Raktar.BizonylatFejlecErtekekUjraszamolasa(nRaktarMozgasFejId)
							'------------------------------------------------------------------------
							'2.) Gyermek tételek komissiózása
							'------------------------------------------------------------------------
							sorszam = 0
							' sorszam is reset and a fresh document number is drawn for the second
							' document, in the same warehouse.
							bizonylat_szam = pt.KovetkezoRaktarBizonylatSorszama(dt_Keszlet.Rows(0).Item("pt_t_raktarak_id"), Now, sorszam, Nothing)
							'Fejléc
							pt.SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_fej SET [tmp]=FALSE,[Kelt]='" & pt.SQL.SqlDatum(Now, False, True) &
										   "',[Alap pt_t_raktarak_id]=" & dt_Raktar.Rows(0).Item("id") & "," &
										   "[Alap raktár címe]='" & pt.SqlT(dt_Raktar.Rows(0).Item("Raktár címe"), -1, -1) & "'," &
										   "[Irány]=1," &
										   "[Partner pt_t_ugyfel_id]=" & 0 & "," &
										   "[Partner ügyfél neve]='" & "" & "'," &
										   "[Partner pt_t_raktarak_id]=" & 0 & "," &
										   "[Partner raktár címe]='" & "" & "'," &
										   "[Pénznem]='" & pt.SqlT(cPenznem, -1, -1) & "'," &
										   "[Pénznem KV]='" & pt.SqlT(pt.drPt_t_cegadatok.Item("Könyvvezetés pénznem"), -1, -1) & "'," &
										   "[Bizonylat sorszáma]='" & bizonylat_szam & "'," &
										   "[Sorszám]=" & sorszam & "," &
										   "[pt_t_felhasznalo_id]=" & pt.dtPt_V_t_Felhasznalo.Rows(0).Item("id") & "," &
										   "[pt_t_cegadatok_id]=" & pt.drPt_t_cegadatok.Item("id") & "," &
										   "[Bizonylat nettó érték]=0," &
										   "[Bizonylat ÁFA érték]=0," &
										   "[Bizonylat bruttó érték]=0," &
										   "[Árfolyam]=" & pt.SqlSzam(fArf, False) & "," &
										   "[Bizonylat megjegyzés]='" & pt.SqlT(pt_Dic.X("Összekapcsolt tétel szétbontása"), -1, -1) & "'," &
										   "[Célraktár bevételezte]=TRUE",
										   nRaktarMozgasFejId, -1, False, "id")
							'Tételek
							For i As Integer = 0 To dt_Gyermekek.Rows.Count - 1
								' dt_Tetelek now holds the child item's row, so name, unit,
								' article number and VAT on this line are the child's own.
								dt_Tetelek = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [id]=" & dt_Gyermekek.Rows(i).Item("Gyermek pt_t_tetel_id"), False, Nothing)
								' Child quantity is the split quantity times the built-in
								' quantity; for example, 5 parents with 2 built in per parent
								' gives 10.
								Dim szukseges_mennyiseg As Single = form.nud_SzetbontaniSzuksegesMennyiseg.Value * dt_Gyermekek.Rows(i).Item("Beépülő mennyiség")
								Dim nud_BeszerzesiErtekSz As NumericUpDown = pt.GetControl(form, "nud_BeszerzesiErtekSz" & i)
								' The percentage share of the parent price is spread over the
								' built-in quantity. For example, a price of 1000 with a 30% share
								' and 2 built in gives 150 per unit; 150 × 10 = 1500, which is 30%
								' of the parent's 5 × 1000, so percentages summing to 100 carry
								' over the full parent value.
								Dim gyermek_tetel_beszerzesi_ertek As Single = fBeszerzesiAr * (nud_BeszerzesiErtekSz.Value / 100) / dt_Gyermekek.Rows(i).Item("Beépülő mennyiség")
								pt.SQL.Add2Transaction("INSERT INTO pt_raktar_mozgas_tetel SET [pt_raktar_mozgas_fej_id]=" & nRaktarMozgasFejId & "," &
												   "[Tétel megnevezés]='" & pt.SqlT(dt_Tetelek.Rows(0).Item("Megnevezés"), -1, -1) & "'," &
												   "[pt_t_tetel_id]=" & dt_Tetelek.Rows(0).Item("id") & "," &
												   "[Mértékegység]='" & pt.SqlT(dt_Tetelek.Rows(0).Item("Mértékegység"), -1, -1) & "'," &
												   "[Mennyiség]=" & pt.SqlSzam(szukseges_mennyiseg, False) & "," &
												   "[Új készlet]=" & pt.SqlSzam(pt_Raktar.KeszletModosit(dt_Raktar.Rows(0).Item("id"), dt_Tetelek.Rows(0).Item("id"), 1 * szukseges_mennyiseg, New String() {}, DateTime.MinValue, "", -1, -1), False) & "," &
												   "[Cikkszám]='" & pt.SqlT(dt_Tetelek.Rows(0).Item("Cikkszám"), -1, -1) & "'," &
												   "[Tétel nettó egységár]=" & pt.SqlSzam(gyermek_tetel_beszerzesi_ertek, False) & "," &
												   "[Tétel bruttó egységár]=" & pt.SqlSzam(pt.Brutto(gyermek_tetel_beszerzesi_ertek, dt_Tetelek.Rows(0).Item("ÁFA kulcs")), False) & "," &
												   "[Tétel nettó érték]=" & pt.SqlSzam(gyermek_tetel_beszerzesi_ertek * szukseges_mennyiseg, False) & "," &
												   "[Tétel ÁFA érték]=" & pt.SqlSzam(pt.Afa(gyermek_tetel_beszerzesi_ertek * szukseges_mennyiseg, dt_Tetelek.Rows(0).Item("ÁFA kulcs")), False) & "," &
												   "[Tétel bruttó érték]=" & pt.SqlSzam(pt.Brutto(gyermek_tetel_beszerzesi_ertek * szukseges_mennyiseg, dt_Tetelek.Rows(0).Item("ÁFA kulcs")), False) & "," &
												   "[Tétel megjegyzés]='" & pt.SqlT(pt_Dic.X("Összekapcsolt tétel szétbontása"), -1, -1) & "'," &
												   "[ÁFA kulcs]=" & pt.SqlSzam(dt_Tetelek.Rows(0).Item("ÁFA kulcs"), False) & "," &
												   "[ÁFA neve]='" & pt.SqlT(dt_Tetelek.Rows(0).Item("ÁFA neve"), -1, -1) &
												   "'",
												   -1, -1, False, "id")
							Next
							' The incoming header's totals are recalculated once, after all child
							' lines are added.
							pt_Raktar.BizonylatFejlecErtekekUjraszamolasa(nRaktarMozgasFejId)
							'Tranzaktíó lezárása
							If pt.SQL.EndTransaction() Then
								' The grid is reloaded only after a successful commit, so the
								' changed stock is shown.
								Call Usr_datagridview1.AdatFrissites(False)
								Call pt.Dolgozom(Me, False)
								Call pt_MsgBox.MsgBox(pt_Dic.X("Kész") & ": " & ToolTip1.GetToolTip(sender), MsgBoxStyle.Information, cmd_Szetbont.Text)
							Else
								' On a failed commit, only the busy state is cleared and the grid
								' is not refreshed.
								Call pt.Dolgozom(Me, False)
							End If
						End If
					End If
				End If
			End If
		Else
			' A selected row without a positive item id just ends the busy state, with no error
			' shown.
			Call pt.Dolgozom(Me, False)
		End If
	End Sub
End Class
