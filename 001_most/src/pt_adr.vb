''' <summary>
''' Builds and prints an ADR dangerous goods transport document for one ADR header id. AdrNyomtat
''' writes a cover text with the total ADR value, each distinct customer with their address and
''' document numbers, and an optional stored text. It then passes this text, the date and number
''' labels, and an item query to Sql2Print. AdrOsszErtek sums quantity times unit weight times the
''' ADR multiplier over the header's items.
''' </summary>
Module pt_adr
	Public Sub AdrNyomtat(nPt_m_adr_fej_id As Integer)
		Dim i As Integer

		Dim dt_adr As DataTable
		Dim dt_bizonylatok As DataTable
		Dim dt_sorszamok As DataTable
		Dim cimke(3) As cls_printing.str_CimkeAdattal
		Dim cBizonylatok As String
		Dim cRa As String
		Dim ki() As Integer

		Dim cFooldal As String = ""

		' AdrOsszErtek returns an Integer, so the total appears as a whole number.
		cFooldal &= "ADR szerinti összérték: " & AdrOsszErtek(nPt_m_adr_fej_id) & "." & vbCrLf

		cFooldal &= vbCrLf

		cFooldal &= "Átvevők (bizonylatok):" & vbCrLf
		dt_bizonylatok = SQL.Sql2DataTable("SELECT DISTINCT [Ügyfél neve],[Ügyfél ország],[Ügyfél irányítószám],[Ügyfél település],[Számlázási cím],[pt_t_ugyfel_id] FROM pt_v_m_adr_tetel WHERE pt_m_adr_fej_id=" & nPt_m_adr_fej_id, False, Nothing)
		For i = 0 To dt_bizonylatok.Rows.Count - 1
			cFooldal &= Format(i + 1, "00") & ". " & UCase(Strim(dt_bizonylatok.Rows(i)("Ügyfél neve"), "", False)) & ", "
			If Strim(dt_bizonylatok.Rows(i)("Ügyfél ország"), "", False) <> "" Then
				cFooldal &= Strim(dt_bizonylatok.Rows(i)("Ügyfél ország"), "", False) & ", "
			End If
			cFooldal &= Strim(dt_bizonylatok.Rows(i)("Ügyfél irányítószám"), "", False) & " "
			cFooldal &= Strim(dt_bizonylatok.Rows(i)("Ügyfél település"), "", False) & ", "
			cFooldal &= Strim(dt_bizonylatok.Rows(i)("Számlázási cím"), "", False) & " "
			' Document numbers are queried once per customer. The LEFT JOIN keeps items even when
			' their document row is missing.
			dt_sorszamok = SQL.Sql2DataTable("SELECT DISTINCT pt_m_bizonylat_fej_id,pt_m_bizonylat_fej.[Bizonylat sorszám] FROM pt_m_adr_tetel LEFT JOIN pt_m_bizonylat_fej ON pt_m_bizonylat_fej.id=pt_m_adr_tetel.pt_m_bizonylat_fej_id WHERE pt_m_adr_tetel.pt_m_adr_fej_id=" & nPt_m_adr_fej_id & " AND pt_m_adr_tetel.[pt_t_ugyfel_id]=" & dt_bizonylatok.Rows(i)("pt_t_ugyfel_id") & " " & "", False, Nothing)
			cFooldal &= "("
			For x As Integer = 0 To dt_sorszamok.Rows.Count - 1
				cFooldal &= Strim(dt_sorszamok.Rows(x)("Bizonylat sorszám"), "", False)
				If x < dt_sorszamok.Rows.Count - 1 Then
					cFooldal &= ", "
				End If
			Next
			cFooldal &= ")"
			cFooldal &= vbCrLf
		Next

		cFooldal &= vbCrLf

		cBizonylatok = Strim(RegRead_AB("ADR_fuvarokmany_szovege", "", True, 0), "", False)
		If cBizonylatok <> "" Then
			cFooldal &= cBizonylatok
			cFooldal &= vbCrLf
		End If

		' The header row is expected to exist, because Rows(0) on an empty result throws.
		dt_adr = SQL.Sql2DataTable("SELECT * FROM pt_m_adr_fej WHERE [id]=" & nPt_m_adr_fej_id & " LIMIT 1", False, Nothing)
		cimke(0).cCimke = "Kelt:"
		cimke(0).cErtek = Format(dt_adr.Rows(0)("Kelt"), "yyyy.MM.dd")

		cimke(1).cCimke = "Sorszám:"
		' A tmp header prints the preview label ELŐNÉZET in place of its number.
		If dt_adr.Rows(0)("tmp") Then
			cimke(1).cErtek = "ELŐNÉZET"
		Else
			cimke(1).cErtek = dt_adr.Rows(0)("ADR sorszám")
		End If

		' Each row's ADR value is unit weight times quantity times the ADR multiplier, the same
		' product AdrOsszErtek sums.
		cRa = "SELECT [Tétel megnevezés] || chr(10) || chr(13) || [UN szerinti megnevezés] AS [Tétel forgalmi és UN megnevezése],[UN-szám],[ADR szállítási kategória] AS [ADR],[Mennyiség],[Mértékegység] AS [Me.],[ADR egység súlya (kg vagy liter)] AS [Kg/l],[ADR egység súlya (kg vagy liter)]*[Mennyiség]*[ADR szorzó] AS [ADR érték], [ADR tétel megjegyzés] AS [Megjegyzés] FROM pt_v_m_adr_tetel WHERE pt_m_adr_fej_id=" & nPt_m_adr_fej_id

		' There are eight column widths: the first is 30, the last is 15, and the six middle
		' columns split the remaining 55. Each gets 55/6 = 9.17, stored as 9.
		ReDim ki(7)
		ki(0) = 30
		ki(7) = 15
		For i = 1 To UBound(ki) - 1

			ki(i) = (100 - (ki(0) + ki(7))) / 6

		Next

		Sql2Print(cRa, pt_dic.x("Fuvarokmány" & vbCrLf & "veszélyes áruk szállításához"), cimke, cFooldal, {"ADR érték"}, False, ki, {"ADR"}, False, Nothing, 0, False, Nothing, "", Nothing, False, "")
	End Sub

	Public Function AdrOsszErtek(nPt_m_adr_fej_id As Integer) As Integer
		AdrOsszErtek = Sval(SQL.Sql2DataTable("SELECT SUM([Mennyiség]*[ADR egység súlya (kg vagy liter)]*[ADR szorzó]) FROM pt_v_m_adr_tetel WHERE [pt_m_adr_fej_id]=" & nPt_m_adr_fej_id & " ", False, Nothing).Rows(0)(0))
	End Function

End Module
