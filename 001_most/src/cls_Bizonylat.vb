''' <summary>
''' Creates a complete invoice-type document in the database from a cls_BizonylatAdat request and
''' returns the new header row id. UjBizonylatLetrehozasa first validates the request and looks up
''' the customer, payment method, currency bank account and document pad. It fills unset dates, bank
''' details and the exchange rate from those rows. It then queues the header, each item, the totals,
''' the serial number and an optional payment record in one transaction, so a failure at any step
''' cancels the whole document and rethrows. BizonylatTipusId maps the type name to the id used both
''' on the header and in the pad lookup.
''' </summary>
Public Class cls_Bizonylat
	''' <summary>
	''' Returns the id of the inserted pt_m_bizonylat_fej row. Any Err.Raise or runtime error jumps
	''' to L0, which cancels the transaction and rethrows, so callers get an exception on failure,
	''' never a partial document.
	''' </summary>
	Public Function UjBizonylatLetrehozasa(ByVal adat As cls_BizonylatAdat) As Integer

		On Error GoTo L0

		' These checks raise before any query or transaction starts: a null request, a customer id
		' of 0, or a null or empty item list stops here.
		If adat Is Nothing Then 	Err.Raise(1,, "Hiányzik a bizonylat adat.")
		If adat.pt_t_ugyfel_id = 0 Then
			Err.Raise(1,, "Hiányzik az ügyfél azonosító.")
		End If
		If adat.Tetelek Is Nothing OrElse adat.Tetelek.Count = 0 Then
			Err.Raise(1,, "Nincs legalább 1 tétel.")
		End If

		' An unrecognised or empty type name does not fail; it falls to the Case Else id of 3.
		Dim pt_x_bizonylattipus_id As Integer = BizonylatTipusId(adat.BizonylatTipusNev)
		' Random eight-digit placeholder serial. The header is first inserted as 'tmp' plus this
		' number (e.g. 12345678 gives 'tmp12345678'), and the pad's real serial is written later
		' in the same transaction.
		Dim OldSorszam As Integer = pt.VeletlenSzam(11111111, 99999999)
		Dim LastInsertId As Integer = 0

		'Ügyfél
		Dim dtPt_v_t_ugyfel As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_ugyfel WHERE [id]=" & adat.pt_t_ugyfel_id & " LIMIT 1", False, Nothing)
		If dtPt_v_t_ugyfel.Rows.Count <> 1 Then
			Err.Raise(1,, "A megadott ügyfél nem található.")
		End If

		'Fizetési mód
		Dim dtPt_t_fizetesimod As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_fizetesimod WHERE [Fizetési mód] ILIKE '" & pt.SqlT(adat.FizetesiMod, -1, -1) & "' OR [Megjegyzés] ILIKE '%" & pt.SqlT(adat.FizetesiMod, -1, -1) & "%' LIMIT 2", False, Nothing)
		If dtPt_t_fizetesimod.Rows.Count <> 1 Then
			Err.Raise(1,, "Nem található egyértelmű fizetési mód: '" & adat.FizetesiMod & "'")
		End If

		'Bankszámla
		Dim sqlSelectFelirasBankszamla As String = "SELECT * FROM pt_t_penznemekesbankszamlak WHERE [Pénznem]='" & pt.SqlT(adat.Penznem, -1, -1) & "' LIMIT 1"
		Dim dtPt_t_penznemekesbankszamlak As DataTable = pt.SQL.Sql2DataTable(sqlSelectFelirasBankszamla, False, Nothing)
		If dtPt_t_penznemekesbankszamlak.Rows.Count <> 1 Then
			Err.Raise(1,, "Nem található pénznemhez bankszámla: '" & adat.Penznem & "'")
		End If

		'Bizonylattömb
		Dim sqlTomb As String = ""
		' A given pad name narrows the search. Without one, the first active, unmodified pad for
		' this currency and type is taken.
		If pt.Strim(adat.TombElnevezese, "", False)<>"" Then
			sqlTomb = "AND [Tömb elnevezése] ILIKE '" & pt.sqlT(adat.TombElnevezese, -1, -1) & "' "
		End If
		Dim dtPt_t_bizonylat_tombok As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylat_tombok WHERE [Pénznem]='" & pt.SqlT(adat.Penznem, -1, -1) & "' AND [pt_x_bizonylattipus_id]=" & pt_x_bizonylattipus_id & " " & sqlTomb & "AND [Módosítva]=FALSE AND [Aktív]=TRUE LIMIT 1", False, Nothing)
		If dtPt_t_bizonylat_tombok.Rows.Count = 0 Then
			Err.Raise(1,, "Nem található megfelelő bizonylattömb.")
		End If

		'Értékek helyreállítása
		If pt.BVal(dtPt_t_fizetesimod.Rows(0).Item("Befizetés pénztárba")) = False And pt.Strim(adat.BankNeve, "", False) = "" Then
			adat.BankSzamlaszam = pt.Strim(dtPt_t_penznemekesbankszamlak.Rows(0).Item("Bankszámlaszám"), "", False)
			adat.BankIBAN = pt.Strim(dtPt_t_penznemekesbankszamlak.Rows(0).Item("IBAN"), "", False)
			adat.BankSWIFT = pt.Strim(dtPt_t_penznemekesbankszamlak.Rows(0).Item("SWIFT"), "", False)
			adat.BankNeve = pt.Strim(dtPt_t_penznemekesbankszamlak.Rows(0).Item("Bank neve, címe"), "", False)
		End If
		' Year 1 means the Date was left at its default value. For example, a payment method with
		' 8 default days and no deadline in the request gives Now plus 8 days.
		If adat.FizetesiHatarido.Year = 1 Then
			adat.FizetesiHatarido = Now.AddDays(pt.Sval(dtPt_t_fizetesimod.Rows(0).Item("Alapértelmezett fizetési határidő napokban")))
		End If
		If adat.TeljesitesDatuma.Year = 1 Then
			adat.TeljesitesDatuma = Now
		End If
		If adat.Kelt.Year = 1 Then
			adat.Kelt = Now
		End If
		' Zero or negative rates become 1. The same value is written to both Árfolyam and Árfolyam
		' HUF.
		If adat.Arfolyam <= 0 Then
			adat.Arfolyam = 1
		End If

		' Everything from here to EndTransaction is queued in one transaction; the lookups above
		' ran outside it.
		pt.SQL.BeginTransaction("Új bizonylat létrehozása", IsolationLevel.ReadCommitted, Nothing)

		'Bizonylat fej
		Dim sqlInsertBizonylatFej As String = ""
		sqlInsertBizonylatFej &= "INSERT INTO pt_m_bizonylat_fej SET "
		sqlInsertBizonylatFej &= "[tmp]=TRUE,"
		sqlInsertBizonylatFej &= "[Bizonylat sorszám]='tmp" & OldSorszam & "',"
		sqlInsertBizonylatFej &= "[Bizonylat tárgya szöveg]='" & pt.SqlT(adat.BizonylatTargya, -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Sorszám]=" & pt.SqlSzam(OldSorszam, False) & ","
		sqlInsertBizonylatFej &= "[pt_x_bizonylattipus_id]=" & pt_x_bizonylattipus_id & ","
		sqlInsertBizonylatFej &= "[pt_t_fizetesimod_id]=" & dtPt_t_fizetesimod.Rows(0).Item("id") & ","
		sqlInsertBizonylatFej &= "[Fizetési mód]='" & pt.SqlT(dtPt_t_fizetesimod.Rows(0).Item("Fizetési mód"), -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Webes azonosító]='" & pt.SqlT(adat.WebesAzonosito, -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Fizetési mód elsődleges]='" & pt.SqlT(dtPt_t_fizetesimod.Rows(0).Item("Fizetési mód"), -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Kelt]='" & pt.SQL.SqlDatum(adat.Kelt, False, True) & "',"
		If adat.Eszamla Then
			sqlInsertBizonylatFej &= "[E-számla]=TRUE,"
		End If
		' The billing period columns are added only when a date was set, so unset periods are left
		' out of the insert entirely.
		If adat.SzamlazottIdoszakTol.Year > 1 Then
			sqlInsertBizonylatFej &= "[Számlázott időszak kezdete]='" & pt.SQL.SqlDatum(adat.SzamlazottIdoszakTol, False, False) & "',"
		End If
		If adat.SzamlazottIdoszakIg.Year > 1 Then
			sqlInsertBizonylatFej &= "[Számlázott időszak vége]='" & pt.SQL.SqlDatum(adat.SzamlazottIdoszakIg, False, False) & "',"
		End If
		sqlInsertBizonylatFej &= "[IBAN]='" & pt.SqlT(adat.BankIBAN, -1, -1) & "',"
		sqlInsertBizonylatFej &= "[SWIFT]='" & pt.SqlT(adat.BankSWIFT, -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Bankszámlaszám]='" & pt.SqlT(adat.BankSzamlaszam, -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Bank neve, címe]='" & pt.SqlT(adat.BankNeve, -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Fizetési határidő]='" & pt.SQL.SqlDatum(adat.FizetesiHatarido, False, False) & "',"
		sqlInsertBizonylatFej &= "[Teljesítés dátuma]='" & pt.SQL.SqlDatum(adat.TeljesitesDatuma, True, False) & "',"
		sqlInsertBizonylatFej &= "[pt_t_ugyfel_id]=" & dtPt_v_t_ugyfel.Rows(0).Item("id") & ","
		sqlInsertBizonylatFej &= "[Ügyfél neve]='" & pt.SqlT(dtPt_v_t_ugyfel.Rows(0).Item("Számlázási név"), -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Ügyfél cím]='" & pt.SqlT(dtPt_v_t_ugyfel.Rows(0).Item("Számlázási cím"), -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Ügyfél címe]='" & pt.sqlT(pt.UgyfelcimeOrszaganakMegfeleloen(dtPt_v_t_ugyfel.Rows(0).Item("id")), -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Ügyfél email]='" & pt.SqlT(dtPt_v_t_ugyfel.Rows(0).Item("Email"), -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Ügyfél telefon]='" & pt.SqlT(dtPt_v_t_ugyfel.Rows(0).Item("Telefon"), -1, -1) & "',"
		sqlInsertBizonylatFej &= "[pt_x_sargacsekknyomtatasimodok_id]=1,"
		sqlInsertBizonylatFej &= "[Bizonylatkibocsátó adata alatt kinyomtatandó egyéb szöveg]='" & pt.SqlT(dtPt_t_bizonylat_tombok.Rows(0).Item("Bizonylatkibocsátó adata alatt kinyomtatandó egyéb szöveg"), -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Pénznem]='" & pt.SqlT(adat.Penznem, -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Tizedesek használata]=" & IIf(pt.BVal(dtPt_t_penznemekesbankszamlak.Rows(0).Item("Tizedesek használata")), "TRUE", "FALSE") & ","
		sqlInsertBizonylatFej &= "[Árfolyam]=" & pt.SqlSzam(adat.Arfolyam, False) & ",[Árfolyam HUF]=" & pt.SqlSzam(adat.Arfolyam, False) & ","
		sqlInsertBizonylatFej &= "[Nyelv1]='" & pt.SqlT(adat.ElsodlegesNyelv, -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Nyelv2]='" & pt.SqlT(adat.MasodlagosNyelv, -1, -1) & "',"
		sqlInsertBizonylatFej &= "[pt_t_bizonylat_tombok_id]=" & dtPt_t_bizonylat_tombok.Rows(0).Item("id") & ","
		sqlInsertBizonylatFej &= "[pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0).Item("id") & ","
		sqlInsertBizonylatFej &= "[pt_t_cegadatok_id]=" & pt.drPt_t_cegadatok.Item("id") & ","
		sqlInsertBizonylatFej &= "[Ügyfél adószám]='" & pt.SqlT(dtPt_v_t_ugyfel.Rows(0).Item("Adószám"), -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Ügyfél adószám közösségi]='" & pt.SqlT(dtPt_v_t_ugyfel.Rows(0).Item("Adószám közösségi"), -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Kapcsolattartó neve]='" & pt.SqlT(dtPt_v_t_ugyfel.Rows(0).Item("Kapcsolattartó neve"), -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Ügyfélkód]='" & pt.SqlT(dtPt_v_t_ugyfel.Rows(0).Item("Ügyfélkód"), -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Aláírásra és bélyegzésre legyen hely]=FALSE,"
		sqlInsertBizonylatFej &= "[pt_t_bizonylat_tombok_eid]=" & dtPt_t_bizonylat_tombok.Rows(0).Item("eid") & ","
		sqlInsertBizonylatFej &= "[Határidő]='" & pt.SQL.SqlDatum(adat.SzallitasiHatarido, False, False) & "',"
		sqlInsertBizonylatFej &= "[Ügyfél település]='" & pt.SqlT(dtPt_v_t_ugyfel.Rows(0).Item("Számlázási település"), -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Ügyfél irányítószám]='" & pt.SqlT(dtPt_v_t_ugyfel.Rows(0).Item("Számlázási irányítószám"), -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Ügyfél EDI kód]='" & pt.SqlT(dtPt_v_t_ugyfel.Rows(0).Item("EDI kód"), -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Vevői rendelés sorszáma]='" & pt.SqlT(adat.RendelesSorszama, -1, -1) & "',"
		sqlInsertBizonylatFej &= "[Vevői rendelés dátuma]='" & pt.SQL.SqlDatum(adat.RendelesDatuma, False, False) & "',"
		sqlInsertBizonylatFej &= "[Ügyfél ország]='" & pt.SqlT(dtPt_v_t_ugyfel.Rows(0).Item("Számlázási ország"), -1, -1) & "',"
		' The closing text passes through a RichTextBox, so both an RTF form (via Rtf2Sql) and the
		' plain text are stored. The control is disposed here, and L0 disposes it too if an error
		' occurs while it is still set.
		Dim x As New usr_RichTextBox
		x.RichTextBox1.Text = adat.BizonylatZaroSzoveg
		sqlInsertBizonylatFej &= "[Bizonylatzáró szöveg]='" & pt.Rtf2Sql(x.RichTextBox1.Rtf) & "',"
		' This is the last assignment in the SET list, so it has no trailing comma; any new column
		' must go before it.
		sqlInsertBizonylatFej &= "[Bizonylatzáró szöveg szöveg]='" & pt.SqlT(x.RichTextBox1.Text, -1, -1) & "'"
		x.Dispose()
		' The code relies on Add2Transaction setting LastInsertId to the new header id. Every item
		' insert, the totals update, the serial number, the payment row and the return value all
		' use it.
		pt.SQL.Add2Transaction(sqlInsertBizonylatFej, LastInsertId, -1, False, "id")
		' For the header this is called with item id 0 and position 0; each item calls it again
		' with its own row id and position.
		pt.NyelvmezokbeallitasaBizonylaton(LastInsertId, 0, 0)

		'Tételek
		For i As Integer = 0 To adat.Tetelek.Count - 1
			Dim t = adat.Tetelek(i)
			If t.pt_t_tetel_id = 0 Then
				Err.Raise(1,, "Hiányzó tétel azonosító a(z) " & i + 1 & ". sorban.")
			End If
			' Name, unit, VAT and codes are copied from the catalog view. The caller supplies only
			' the item id, quantity, net unit price and remark.
			Dim dtPt_v_t_tetel As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [id]=" & t.pt_t_tetel_id & " LIMIT 1", False, Nothing)
			If dtPt_v_t_tetel.Rows.Count <> 1 Then
				Err.Raise(1,, "A tétel nem található. pt_t_tetel_id=" & t.pt_t_tetel_id)
			End If

			Dim LastInsertIdt As Integer = 0
			' Net value is unit price times quantity, e.g. 2 × 500 gives 1000. VAT and gross come
			' from pt.Afa and pt.Brutto with the item's VAT rate, and the KV columns repeat the
			' same net and gross. Secondary-language fields start empty, and Sorrend is the
			' 1-based position, so the third item gets 3.
			pt.SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_tetel SET " &
								   "[pt_m_bizonylat_fej_id]=" & LastInsertId & "," &
								   "[pt_t_tetel_id]=" & t.pt_t_tetel_id & "," &
								   "[Tétel megnevezés]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0).Item("Megnevezés"), -1, -1) & "'," &
								   "[Tétel megnevezés elsődleges]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0).Item("Megnevezés"), -1, -1) & "'," &
								   "[Tétel megnevezés másodlagos]=''," &
								   "[Megjegyzés]='" & pt.SqlT(t.Megjegyzes, -1, -1) & "'," &
								   "[Mértékegység]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0).Item("Mértékegység"), -1, -1) & "'," &
								   "[Mértékegység elsődleges]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0).Item("Mértékegység"), -1, -1) & "'," &
								   "[Mértékegység másodlagos]=''," &
								   "[Mennyiség]=" & pt.SqlSzam(t.Mennyiseg, False) & "," &
								   "[Tétel nettó egységár]=" & pt.SqlSzam(t.NettoEgysegar, False) & "," &
								   "[Tétel bruttó egységár]=" & pt.SqlSzam(pt.Brutto(t.NettoEgysegar, dtPt_v_t_tetel.Rows(0).Item("ÁFA kulcs")), False) & "," &
								   "[Tétel nettó érték]=" & pt.SqlSzam(t.NettoEgysegar * t.Mennyiseg, False) & "," &
								   "[Tétel ÁFA érték]=" & pt.SqlSzam(pt.Afa(t.NettoEgysegar * t.Mennyiseg, dtPt_v_t_tetel.Rows(0).Item("ÁFA kulcs")), False) & "," &
								   "[Tétel bruttó érték]=" & pt.SqlSzam(pt.Brutto(t.NettoEgysegar * t.Mennyiseg, dtPt_v_t_tetel.Rows(0).Item("ÁFA kulcs")), False) & "," &
								   "[Tétel nettó érték KV]=" & pt.SqlSzam(t.NettoEgysegar * t.Mennyiseg, False) & "," &
								   "[Tétel bruttó érték KV]=" & pt.SqlSzam(pt.Brutto(t.NettoEgysegar * t.Mennyiseg, dtPt_v_t_tetel.Rows(0).Item("ÁFA kulcs")), False) & "," &
								   "[ÁFA kulcs]=" & pt.SqlSzam(dtPt_v_t_tetel.Rows(0).Item("ÁFA kulcs"), False) & "," &
								   "[ÁFA neve]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0).Item("ÁFA neve"), -1, -1) & "'," &
								   "[ÁFA neve elsődleges]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0).Item("ÁFA neve"), -1, -1) & "'," &
								   "[ÁFA neve másodlagos]=''," &
								   "[Sorrend]=" & i + 1 & "," &
								   "[pt_t_mennyisegiegyseg_id]=" & dtPt_v_t_tetel.Rows(0).Item("pt_t_mennyisegiegyseg_id") & "," &
								   "[pt_t_afakulcs_id]=" & dtPt_v_t_tetel.Rows(0).Item("pt_t_afakulcs_id") & "," &
								   "[Besorolási szám]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0).Item("Besorolási szám"), -1, -1) & "'," &
								   "[Cikkszám]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0).Item("Cikkszám"), -1, -1) & "'," &
								   "[Vonalkód]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0).Item("Vonalkód"), -1, -1) & "'," &
								   "[EDI kód]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0).Item("EDI kód"), -1, -1) & "'", LastInsertIdt, -1, False, "id")

			' Called per item with the header id, the new item row id and the same 1-based
			' position stored in Sorrend.
			pt.NyelvmezokbeallitasaBizonylaton(LastInsertId, LastInsertIdt, i + 1)

		Next

		'Végértékek számolása
		Dim BizNettoErtek As Double
		Dim BizAfaErtek As Double
		Dim BizBruttoErtek As Double
		' Totals are computed by BizonylatNettoAfaBruttoErteke from the header id, not summed in
		' this loop. The three variables are read back as its results and then written to the
		' header.
		pt.BizonylatNettoAfaBruttoErteke(LastInsertId, BizNettoErtek, BizAfaErtek, BizBruttoErtek, False)

		'Összegek kiírása
		pt.SQL.Add2Transaction("UPDATE pt_m_bizonylat_fej SET " &
							   "[Bizonylat nettó érték]=" & pt.SqlSzam(BizNettoErtek, False) & "," &
							   "[Bizonylat ÁFA érték]=" & pt.SqlSzam(BizAfaErtek, False) & "," &
							   "[Bizonylat bruttó érték]=" & pt.SqlSzam(BizBruttoErtek, False) & " " &
							   "WHERE [id]=" & LastInsertId & " LIMIT 1", -1, -1, False, "id")

		'Sorszám kiírása
		pt.KovetkezoBizonylatSorszamKiirasa(dtPt_t_bizonylat_tombok.Rows(0).Item("id"),
												LastInsertId, Nothing)

		'Kifizetettre
		If pt.BVal(dtPt_t_fizetesimod.Rows(0).Item("Számlát állítsa kifizetettre")) Then
			pt.SQL.Add2Transaction("INSERT INTO pt_m_bizonylat_kifizetett_osszegek SET " &
								   "[pt_m_bizonylat_fej_id]=" & LastInsertId & "," &
								   "[Kifizetett összeg]=" & pt.SqlSzam(BizBruttoErtek, False) & "," &
								   "[Kifizetetés dátuma]=NOW()", -1, -1, False, "id")
		End If

		' A failed commit is turned into an error, so the handler still cancels and rethrows. Only
		' a successful commit reaches the return.
		If pt.SQL.EndTransaction = False Then
			Err.Raise(1,, "A tranzakció mentése nem sikerült.")
		End If

		Return LastInsertId

' Reached only through On Error, because the normal path returns first. Err.GetException rethrows
' the raised error, so callers see its message, such as the ambiguous payment method text.
L0:
		If x IsNot Nothing Then x.Dispose()
		pt.SQL.CancelTransaction()
		Throw Err.GetException
	End Function

	''' <summary>
	''' Compares pt.UA's result against upper-case labels, and synonyms share an id: "KIMENŐ
	''' RENDELÉS", "KIMENŐ MEGRENDELÉS" and "MEGRENDELÉS" all give 6. Anything unmatched gives 3.
	''' </summary>
	Private Function BizonylatTipusId(cBizonylatTipus As String) As Integer
		Select Case pt.UA(cBizonylatTipus, -1)
			Case "SZÁLLÍTÓLEVÉL"
				Return 2
			Case "DÍJBEKÉRŐ"
				Return 1
			Case "BEJÖVŐ RENDELÉS", "BEJÖVŐ MEGRENDELÉS"
				Return 5
			Case "KIMENŐ RENDELÉS", "KIMENŐ MEGRENDELÉS", "MEGRENDELÉS"
				Return 6
			Case Else
				Return 3
		End Select
	End Function


End Class
