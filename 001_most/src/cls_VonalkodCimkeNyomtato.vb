' Prints barcode labels: product labels in a fixed layout and in a layout driven by a settings
' form, plus accompanying labels for registered documents. Each public print method stores its
' inputs in fields and loads the database row it needs into a DataTable. It then creates a new
' cls_printing, subscribes one of the private page handlers to its OldaltartalmanakNyomtatasa
' event, and previews or prints. The handler draws only from those fields, so they must be set
' before printing starts. Horizontal and vertical offsets in millimetres are kept through
' RegRead/RegWrite and added to the margins of fixed-layout labels on real prints. Font choices
' are kept as XML strings, which the form-driven layout turns back into Font objects.
Imports Newtonsoft.Json
Imports System.IO
Imports System.Xml.Serialization
Imports System.IO.Compression
Imports ICSharpCode.SharpZipLib.GZip

Public Class cls_VonalkodCimkeNyomtato

	''' <summary>
	''' Rebuilt by every print method and read by the page handlers, so a handler always works on
	''' the cls_printing of the latest call and changes its margins in place.
	''' </summary>
	Dim cls_P As cls_printing

	Dim dt As DataTable

	Dim fnt As New Font("Courier", 8)
	Dim fntKover As New Font("Courier", 8, FontStyle.Bold)
	Dim fntAr As New Font("Courier", 16, FontStyle.Bold)
	Dim fntKicsi As New Font("Courier", 8, FontStyle.Regular)
	''' <summary>
	''' Set on each pass of the form-driven page handler and read by CsakMer: True during the
	''' measuring pass, False during the drawing pass.
	''' </summary>
	Dim lCsakMer As Boolean


	''' <summary>
	''' Created on the first TermekCimkenyomtatas2024 call and reused afterwards; its controls
	''' supply every switch, text, font XML and length limit of the form-driven layout.
	''' </summary>
	Public frmFrm_x_TermekCimkeNyomtato_Adatlap As frm_x_TermekCimkeNyomtato_Adatlap = Nothing
	Private nPt_doku_iktatas_id As Integer = 0

	Private dtPt_doku_iktatas As DataTable
	''' <summary>
	''' Number of the copy being printed, set before each single-copy job in
	''' IktatottDokuraCimkeNyomtat.
	''' </summary>
	Private nIktatottDokuraCimkeNyomtat_Copy As Integer = 1

	''' <summary>
	''' Offsets in millimetres last applied by the fixed-layout page handler; both stay 0 until a
	''' non-preview print runs.
	''' </summary>
	Private nXO As Integer = 0
	Private nYO As Integer = 0
	''' <summary>
	''' Font whose settings are returned when stored font XML cannot be deserialized.
	''' </summary>
	Private fntAlapertelmezettFont As Font = New Font("Arial", 10, FontStyle.Regular)

	Private dtPt_t_tetel As DataTable
	''' <summary>
	''' Filled by the constructor in table order, smallest area first, so IsKisCimke compares
	''' against index 0 and IsNagyCimke against index 1.
	''' </summary>
	Public aNyomtatottCinke_Meretek() As NyomtatottCimke_Meret

	Private nPt_t_tetel_id As Integer
	Private CimkeFunkcio As sNyomtatottCimke_Funkcio
	Private VonalkodCimkeMeret As NyomtatottCimke_Meret

	Private cCimkeNyomtatoNeve As String = ""
	Private fntCimkehez As Font
	Private cCimkeMerete As String = ""
	Private lElonezet As Boolean
	Private lBarcodeHumanReadable As Boolean
	Private cFejlecSzovege As String = ""
	''' <summary>
	''' Two fixed entries: index 0 is the price label and index 1 the product-identifier label, as
	''' tested by IsArCimke and IsTermekazonositoCimke.
	''' </summary>
	Public aNyomtatottCimke_Funkcio() As sNyomtatottCimke_Funkcio
	Public Sub New()

		' Sorted by width times height, then by name; e.g. sizes 40x30 (area 1200) and 50x30 (area
		' 1500) put 40x30 at index 0.
		Dim dtMeretek As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_vonalkodcimke_meret ORDER BY [Szélesség mm]*[Magasság mm],[Címkeméret elnevezése]", False, Nothing)
		ReDim aNyomtatottCinke_Meretek(dtMeretek.Rows.Count - 1)

		For nSor = 0 To dtMeretek.Rows.Count - 1
			' Display name has the form name (W mm x H mm), the same text the size combo builds in
			' SQL, so names from the array and from the combo compare equal.
			aNyomtatottCinke_Meretek(nSor).cElnevezes = pt.Strim(dtMeretek.Rows(nSor).Item("Címkeméret elnevezése"), "", False) & " (" & dtMeretek.Rows(nSor).Item("Szélesség mm") & "mm x " & dtMeretek.Rows(nSor).Item("Magasság mm") & "mm)"
			aNyomtatottCinke_Meretek(nSor).nSzelessegMm = dtMeretek.Rows(nSor).Item("Szélesség mm")
			aNyomtatottCinke_Meretek(nSor).nMagassagMm = dtMeretek.Rows(nSor).Item("Magasság mm")
			aNyomtatottCinke_Meretek(nSor).nPt_t_vonalkodcimke_meret_id = dtMeretek.Rows(nSor).Item("id")
		Next

		ReDim aNyomtatottCimke_Funkcio(1)
		aNyomtatottCimke_Funkcio(0).cElnevezes = "Fogyasztói ár"
		aNyomtatottCimke_Funkcio(0).cLeiras = "Kifejezetten a vevő tájékoztatása a cél, különös tekintettel a fogyasztói ár megjelölésére."

		aNyomtatottCimke_Funkcio(1).cElnevezes = "Termék azonosító"
		aNyomtatottCimke_Funkcio(1).cLeiras = "A termék megjelölésére szolgál, a lehető legtöbb alapinformáció feltüntetésével."

	End Sub

	Private Sub TesztCimkeNyomtatasa_OldaltartalmanakNyomtatasa(ByRef sender As System.Object, ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByRef cls As cls_printing)
		Dim g As Graphics = e.Graphics

		cls_P.nLmargo = cls_P.CmX(0.2)
		cls_P.nTmargo = cls_P.CmY(0.2)
		cls_P.nBmargo = cls_P.CmY(0.2)
		cls_P.nRmargo = cls_P.CmX(0.2)

		Dim cSzoveg As String = "ZaldaVik MOST"
		Dim nY As Single = 20
		nY += cls_P.SzovegNyomtatY(cSzoveg, fntKover, Brushes.Black, 18, g, HorizontalAlignment.Center, 1, 1, False, False).Height

		nY += 10

		Dim fnt3of9_nagycimkehez As New Font(cls_P.fntVonalkod3of9_nagy.Name, 16, FontStyle.Regular)
		nY += cls_P.SzovegNyomtatY("*123456*", fnt3of9_nagycimkehez, Brushes.Black, nY, g, HorizontalAlignment.Center, 1, 1, False, False).Height


		nY += cls_P.SzovegNyomtatY("123456", fnt, Brushes.Black, nY, g, HorizontalAlignment.Center, 1, 1, False, False).Height

		g.DrawRectangle(Pens.Red, 0, 0, cls_P.nNyomtatasSzelesseg, cls_P.nNyomtatasMagassag)
	End Sub

	''' <summary>
	''' Returns False without printing when the product has no barcode; otherwise returns True after
	''' handing the job to preview or print.
	''' </summary>
	Public Function TermekCimkenyomtatas2018(ByVal VonalkodCimkeMeret_ As NyomtatottCimke_Meret, ByVal CimkeFunkcio_ As sNyomtatottCimke_Funkcio, ByVal nPt_t_tetel_id_ As Integer, nCopy As Integer, ByVal cVonalkodNyomtatoNeve As String, ByVal fntCimkehez_ As Font, lElonezet_ As Boolean, cFejlecSzovege_ As String, lBarcodeHumanReadable_ As Boolean) As Boolean

		' All parameters go into fields because the page handler receives only the print event
		' arguments.
		cCimkeNyomtatoNeve = cVonalkodNyomtatoNeve
		CimkeFunkcio = CimkeFunkcio_
		fntCimkehez = fntCimkehez_
		VonalkodCimkeMeret = VonalkodCimkeMeret_
		lElonezet = lElonezet_
		cFejlecSzovege = cFejlecSzovege_
		lBarcodeHumanReadable = lBarcodeHumanReadable_

		nPt_t_tetel_id = nPt_t_tetel_id_

		' LIMIT 1 keeps a single row; the handler reads every product value from row 0 of
		' dtPt_t_tetel.
		dtPt_t_tetel = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE id=" & nPt_t_tetel_id & " LIMIT 1", False, Nothing)
		If pt.Strim(dtPt_t_tetel.Rows(0).Item("Vonalkód"), "", False) = "" Then
			pt_MsgBox.MsgBox("Vonalkód címke nyomtatása nem lehetséges, mert a terméknél nincs megadva vonalkód: " & dtPt_t_tetel.Rows(0).Item("Megnevezés"), MsgBoxStyle.Exclamation, Nothing)
			Return False
		End If

		cls_P = New cls_printing("egyedi", False, VonalkodCimkeMeret)
		' The handler is attached to the fresh cls_printing, so each call has exactly one handler
		' on its own printer object.
		AddHandler cls_P.OldaltartalmanakNyomtatasa, New cls_printing.OldaltartalmanakNyomtatasaEventHandler(AddressOf Me.TermekCimkenyomtatas2018_OldaltartalmanakNyomtatasa)
		' Preview takes no copy count; only the print path passes nCopy.
		If lElonezet Then
			cls_P.NyomtatasiNezet(cCimkeNyomtatoNeve, "", "cimke_" & nPt_t_tetel_id)
		Else
			cls_P.Nyomtass(cCimkeNyomtatoNeve, "", "", "cimke_" & nPt_t_tetel_id, nCopy)
		End If

		Return True

	End Function

	Public Function IsTermekazonositoCimke() As Boolean
		' Compares display names with the fixed entry, so a CimkeFunkcio with any other name is
		' neither a price label nor an identifier label.
		If CimkeFunkcio.cElnevezes = aNyomtatottCimke_Funkcio(1).cElnevezes Then
			Return True
		Else
			Return False
		End If
	End Function

	Public Function IsArCimke() As Boolean
		If CimkeFunkcio.cElnevezes = aNyomtatottCimke_Funkcio(0).cElnevezes Then
			Return True
		Else
			Return False
		End If
	End Function

	Public Function IsKisCimke() As Boolean
		' Index 0 is the smallest-area size because of the constructor's ordering;
		' VonalkodCimkeMeret must carry the matching cElnevezes text for this to return True.
		If VonalkodCimkeMeret.cElnevezes = aNyomtatottCinke_Meretek(0).cElnevezes Then
			Return True
		Else
			Return False
		End If
	End Function

	Public Function IsNagyCimke() As Boolean
		If VonalkodCimkeMeret.cElnevezes = aNyomtatottCinke_Meretek(1).cElnevezes Then
			Return True
		Else
			Return False
		End If
	End Function

	''' <summary>
	''' Fixed layout: an optional header on large labels, then the barcode anchored to the page
	''' bottom. Large price labels get price lines above the barcode. The remaining text is centred
	''' in whatever space is left between the header and the barcode or price lines.
	''' </summary>
	Private Sub TermekCimkenyomtatas2018_OldaltartalmanakNyomtatasa(ByRef sender As System.Object, ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByRef cls As cls_printing)
		Dim lVL3_TetelDarabar As Boolean = False

		Dim g As Graphics = e.Graphics

		Dim cUnitBruttoEgysegar As String = ""
		Dim nBruttoEgysegar As Double = 0
		Dim cMegjegyzes As String = ""
		Dim cVl3_TetelDarabAr As String = ""


		Dim nY As Single = 0
		Dim nSzovegTeteje As Single
		Dim nSzovegAlja As Single
		Dim nMarase As Single
		Dim ctargy(0) As String
		Dim cString As String
		Dim img As Image

		' Offsets apply only to real prints, not previews; stored values are millimetres, so
		' dividing by 10 gives centimetres for CmX/CmY, e.g. 3 mm becomes CmX(0.3). Left and top
		' margins grow while right and bottom shrink by the same amount.
		If Not lElonezet Then
			nXO = BalMargoLekerese()
			cls_P.nLmargo += cls_P.CmX(nXO / 10)
			cls_P.nRmargo -= cls_P.CmX(nXO / 10)

			nYO = FelsoMargoLekerese()
			cls_P.nTmargo += cls_P.CmY(nYO / 10)
			cls_P.nBmargo -= cls_P.CmY(nYO / 10)
		End If

		If IsNagyCimke() Then
			nSzovegTeteje = 0
		Else
			nSzovegTeteje = 0
		End If

		If IsNagyCimke() And cFejlecSzovege <> "" Then
			' The header is printed only on large labels. nSzovegTeteje records where the text
			' rectangle starts below it.
			Using fntFejlec As New Font(fntCimkehez.Name, fntCimkehez.Size, FontStyle.Bold)
				nY = nY + cls_P.SzovegNyomtatXY(cFejlecSzovege, fntFejlec, Brushes.Black, 0, nY, g, HorizontalAlignment.Center, False, cls_P.nNyomtatasSzelesseg, False, False).Height
			End Using

			nSzovegTeteje = nY

			nY += cls_P.VonalatHuz(nY, g, Pens.Black)
		End If

		Dim nBarcode128Wpx As Integer = 0
		If IsKisCimke() Then
			nBarcode128Wpx = cls_P.nNyomtatasSzelesseg
		Else
			nBarcode128Wpx = cls_P.nNyomtatasSzelesseg
		End If
		Dim fntBarcodeReadable As Font = New Font("Arial", 8, FontStyle.Regular)
		Dim nBarcodeReadableMagassag As Double = 0
		' Space for the readable digits is reserved only when they are printed; its height is
		' measured on a sample string of digits in the same font.
		If lBarcodeHumanReadable Then
			nBarcodeReadableMagassag = cls_P.SzovegMerese(g, "0123456789", fntBarcodeReadable).Height
		End If

		' Large labels get a 30-unit-high barcode, others 20; the full print width is offered as
		' its width.
		img = most.pt_vonalkod.Bc2Code128x(dtPt_t_tetel.Rows(0).Item("Vonalkód"), nBarcode128Wpx, IIf(IsNagyCimke(), 30, 20), IsNagyCimke, True)

		If IsNothing(img) Then
			' A failed generation raises an error instead of printing a label without a barcode.
			Err.Raise(1, , "Vonalkód generálás nem sikerült.")
		Else
			' Bottom-anchored: e.g. print height 200, barcode height 30 and text height 14 give Y
			' = 156, so barcode plus digits end at the bottom edge.
			Dim nBarcode128Ypx As Single = cls_P.nNyomtatasMagassag - (img.Height + nBarcodeReadableMagassag)

			' Centred horizontally; large labels are shifted 6 units further left.
			cls_P.KepNyomtat((cls_P.nNyomtatasSzelesseg - img.Width) / 2 - IIf(IsNagyCimke(), 6, 0), nBarcode128Ypx, img, g)

			If lBarcodeHumanReadable Then
				' Digits go 3 units below the barcode, centred across the full print width.
				cls_P.SzovegNyomtatXY(dtPt_t_tetel.Rows(0).Item("Vonalkód"), fntBarcodeReadable, Brushes.Black, 0, nBarcode128Ypx + img.Height + 3, g, HorizontalAlignment.Center, False, cls_P.nNyomtatasSzelesseg, False, False)
			End If


			If IsArCimke() Then
				' Unit price is computed only when a packaging unit is set: gross price divided by
				' package quantity, rounded to 0 decimals for HUF and 2 otherwise. E.g. 1000 HUF
				' over a quantity of 4 gives 250, shown as 250 HUF/kg when the unit is kg.
				If pt.Strim(dtPt_t_tetel.Rows(0).Item("Csomagolási egység mértékegység"), "", False) <> "" Then
					nBruttoEgysegar = Math.Round(dtPt_t_tetel.Rows(0).Item("Eladási bruttó egységár") / dtPt_t_tetel.Rows(0).Item("Csomagolási egység mennyiség"), IIf(pt.UA(dtPt_t_tetel.Rows(0).Item("Pénznem"), -1) = "HUF", 0, 2))
					cUnitBruttoEgysegar = pt.Strim(dtPt_t_tetel.Rows(0).Item("Csomagolási egység mértékegység"), "", False)
					cMegjegyzes &= nBruttoEgysegar
					cMegjegyzes += " " & pt.UA(dtPt_t_tetel.Rows(0).Item("Pénznem"), -1)
					cMegjegyzes += "/" & cUnitBruttoEgysegar
				End If

				If IsNagyCimke() Then
					' Price lines start 50 units above the barcode; this Y is also the bottom of
					' the centred text rectangle.
					nSzovegAlja = nBarcode128Ypx - 50
					nY = nSzovegAlja

					Dim fntBruttoEgysegAr As New Font(fntCimkehez.Name, 12, FontStyle.Regular)
					Dim fntNettoEgysegAr As New Font(fntCimkehez.Name, 6, FontStyle.Regular)
					Dim fntKoverCimkehez As New Font(fntCimkehez.Name, fntCimkehez.Size, FontStyle.Bold)

					' PenzKiir gets False for HUF and True for other currencies, the same rule
					' this class uses for every amount.
					Dim cBrutto As String = pt.PenzKiir(dtPt_t_tetel.Rows(0).Item("Eladási bruttó egységár"), IIf(pt.UA(dtPt_t_tetel.Rows(0).Item("Pénznem"), -1) = "HUF", False, True))
					Dim cNetto As String = pt.PenzKiir(dtPt_t_tetel.Rows(0).Item("Eladási nettó egységár"), IIf(pt.UA(dtPt_t_tetel.Rows(0).Item("Pénznem"), -1) = "HUF", False, True))


					nY += cls_P.VonalatHuz(nY, g, Pens.Black)
					nY += 3

					' Each price line prints its caption left-aligned and its amount at width
					' minus the measured amount width. Only the amount call advances nY, so
					' caption and amount share one row.
					cls_P.SzovegNyomtatXY("Bruttó ár/" & dtPt_t_tetel.Rows(0).Item("Mértékegység") & ":", fntKoverCimkehez, Brushes.Black, 0, nY, g, HorizontalAlignment.Left, False, 0, False, False)
					nMarase = cls_P.SzovegMerese(g, cBrutto & " " & dtPt_t_tetel.Rows(0).Item("Pénznem"), fntKoverCimkehez).Width
					nY += cls_P.SzovegNyomtatXY(cBrutto & " " & dtPt_t_tetel.Rows(0).Item("Pénznem"), fntKoverCimkehez, Brushes.Black, cls_P.nNyomtatasSzelesseg - nMarase, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height


					cls_P.SzovegNyomtatXY("Nettó ár/" & dtPt_t_tetel.Rows(0).Item("Mértékegység") & ":", fntCimkehez, Brushes.Black, 0, nY, g, HorizontalAlignment.Left, False, 0, False, False)
					nMarase = cls_P.SzovegMerese(g, cNetto & " " & dtPt_t_tetel.Rows(0).Item("Pénznem"), fntCimkehez).Width
					nY += cls_P.SzovegNyomtatXY(cNetto & " " & dtPt_t_tetel.Rows(0).Item("Pénznem"), fntCimkehez, Brushes.Black, cls_P.nNyomtatasSzelesseg - nMarase, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height


					If cUnitBruttoEgysegar <> "" Then
						cls_P.SzovegNyomtatXY("Bruttó ár/" & cUnitBruttoEgysegar & ":", fntCimkehez, Brushes.Black, 0, nY, g, HorizontalAlignment.Left, False, 0, False, False)
						nMarase = cls_P.SzovegMerese(g, nBruttoEgysegar & " " & dtPt_t_tetel.Rows(0).Item("Pénznem"), fntCimkehez).Width
						nY += cls_P.SzovegNyomtatXY(nBruttoEgysegar & " " & dtPt_t_tetel.Rows(0).Item("Pénznem"), fntCimkehez, Brushes.Black, cls_P.nNyomtatasSzelesseg - nMarase, nY, g, HorizontalAlignment.Left, False, 0, False, False).Height
					End If
					' These fonts are not in Using blocks, so they are disposed explicitly once
					' the price lines are drawn.
					fntBruttoEgysegAr.Dispose()
					fntNettoEgysegAr.Dispose()
					fntKoverCimkehez.Dispose()
				End If


				If lVL3_TetelDarabar And IsKisCimke() Then
					Dim fntVl3_Noneve As New Font(fntCimkehez.Name, 10, FontStyle.Bold)

					cVl3_TetelDarabAr = pt.PenzKiir(dtPt_t_tetel.Rows(0).Item("Eladási bruttó egységár"), IIf(pt.UA(dtPt_t_tetel.Rows(0).Item("Pénznem"), -1) = "HUF", False, True)) & " " & pt.UA(dtPt_t_tetel.Rows(0).Item("Pénznem"), -1) & "/"
					cVl3_TetelDarabAr &= dtPt_t_tetel.Rows(0).Item("Mértékegység")

					If cMegjegyzes <> "" Then
						cVl3_TetelDarabAr &= vbNewLine & cMegjegyzes
					End If

					nSzovegAlja = nBarcode128Ypx - cls_P.SzovegMerese(g, cVl3_TetelDarabAr, fntVl3_Noneve).Height
					fntVl3_Noneve.Dispose()

					nY = nSzovegAlja

					nY += cls_P.SzovegNyomtatXY(cVl3_TetelDarabAr, fntCimkehez, Brushes.Black, 0, nY, g, HorizontalAlignment.Center, False, cls_P.nNyomtatasSzelesseg, False, False).Height
				End If

			Else
				' Without price lines, the text block can reach down to the barcode.
				If IsNagyCimke() Then nSzovegAlja = nBarcode128Ypx
				If IsKisCimke() Then nSzovegAlja = nBarcode128Ypx

			End If
			' ctargy grows by writing into its last slot and then adding an empty slot, and the
			' final trim drops the spare. E.g. group A, name B and no article number give {A, B,
			' empty}, trimmed to {A, B}.
			If IsNagyCimke() Then

				If pt.Strim(dtPt_t_tetel.Rows(0).Item("Tétel csoport"), "", False) <> "" Then
					ctargy(UBound(ctargy)) = pt.Strim(dtPt_t_tetel.Rows(0).Item("Tétel csoport"), "", False)
					ReDim Preserve ctargy(UBound(ctargy) + 1)
				End If
			End If
			ctargy(UBound(ctargy)) = pt.Strim(dtPt_t_tetel.Rows(0).Item("Megnevezés"), "", False)
			ReDim Preserve ctargy(UBound(ctargy) + 1)

			' The article number is added only when the article-number setting is on and the value
			' is not empty.
			If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata", "")) Then
				If pt.Strim(dtPt_t_tetel.Rows(0).Item("Cikkszám"), "", False) <> "" Then
					ctargy(UBound(ctargy)) = pt.Strim(dtPt_t_tetel.Rows(0).Item("Cikkszám"), "", False)
					ReDim Preserve ctargy(UBound(ctargy) + 1)
				End If

			End If
			ReDim Preserve ctargy(UBound(ctargy) - 1)

			' Small labels of either function get the price line appended to the text block; the
			' unit price line follows only when the price branch above filled cMegjegyzes.
			If IsKisCimke() Then
				ReDim Preserve ctargy(UBound(ctargy) + 1)
				ctargy(UBound(ctargy)) = pt.PenzKiir(Convert.ToDouble(pt.Sval(dtPt_t_tetel.Rows(0).Item("Eladási bruttó egységár"))), IIf(pt.UA(dtPt_t_tetel.Rows(0).Item("Pénznem"), -1) = "HUF", False, True)) & " " & pt.UA(dtPt_t_tetel.Rows(0).Item("Pénznem"), -1) & "/" & pt.Strim(dtPt_t_tetel.Rows(0).Item("Mértékegység"), "", False)
				If cMegjegyzes <> "" Then
					ReDim Preserve ctargy(UBound(ctargy) + 1)
					ctargy(UBound(ctargy)) = cMegjegyzes
				End If
			End If


			cString = ""

			' Joins the lines with line breaks, with none after the last line.
			For r As Integer = 0 To UBound(ctargy)
				cString &= ctargy(r)
				If r < UBound(ctargy) Then cString &= vbNewLine
			Next


			Dim rfejlec As Rectangle

			' g.DrawString draws on the page Graphics directly, so the rectangle adds the left and
			' top margins itself. Large labels use the band between header and price lines; other
			' labels start at the top and take the barcode's Y as the height.
			If IsNagyCimke() Then
				rfejlec = New Rectangle(0 + cls_P.nLmargo, nSzovegTeteje + cls_P.nTmargo, cls_P.nNyomtatasSzelesseg, nSzovegAlja - nSzovegTeteje)
			Else
				rfejlec = New Rectangle(0 + cls_P.nLmargo, nSzovegTeteje + cls_P.nTmargo, cls_P.nNyomtatasSzelesseg, nBarcode128Ypx)
			End If

			Dim drawFormat As New StringFormat()
			drawFormat.Alignment = StringAlignment.Center
			' Centred both ways, so a short text sits in the middle of its band.
			drawFormat.LineAlignment = StringAlignment.Center

			g.DrawString(cString, fntCimkehez, Brushes.Black, rfejlec, drawFormat)
			img.Dispose()

		End If
		fntBarcodeReadable.Dispose()

	End Sub


	Public Sub NyomtatottCimke_Meret2Combo(ByRef cmb As ComboBox)
		cmb.DropDownStyle = ComboBoxStyle.DropDownList

		' Display text is built in SQL in the same form as the constructor's names and sorted the
		' same way, so combo entries line up with aNyomtatottCinke_Meretek.
		pt.SQL.Sql2ComboBox("SELECT [Címkeméret elnevezése] || ' (' || [Szélesség mm] || 'mm x ' || [Magasság mm] || 'mm)',[id] FROM pt_t_vonalkodcimke_meret ORDER BY [Szélesség mm]*[Magasság mm],[Címkeméret elnevezése]", cmb, Nothing, False, "", "Összes")

	End Sub

	Public Sub NyomtatottCimke_Funkcio2Combo(ByRef cmb As ComboBox)

		pt.SQL.Sql2ComboBox("SELECT [Címkefunkció elnevezése],[id] FROM pt_t_vonalkodcimke_funkcio ORDER BY [Címkefunkció elnevezése]", cmb, Nothing, False, "", "Összes")

	End Sub

	''' <summary>
	''' Prints nCopy separate jobs of one copy each, setting nIktatottDokuraCimkeNyomtat_Copy before
	''' each job so the current copy number is available while it runs.
	''' </summary>
	Public Sub IktatottDokuraCimkeNyomtat(ByVal nPt_doku_iktatas_id_ As Integer, Optional nCopy As Integer = 1)

		nPt_doku_iktatas_id = nPt_doku_iktatas_id_

		Dim cPrinter As String = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_Vonalkod_Nyomtato", "")
		' Without a configured barcode printer the user gets a message and nothing is printed.
		If cPrinter = "" Then
			pt_MsgBox.MsgBox(pt_dic.x("Az iktatott dokumentumra kísérőcímke nyomtatása nem sikerült, mert nincs beállítva vonalkódnyomtató a Fájl / Beállítás menüpont alatt."), MsgBoxStyle.OkOnly, MsgBoxStyle.Exclamation)
			Exit Sub
		End If


		' Called with True before the print loop and with False after it.
		pt.Dolgozom(pt.frm_Main_ref, True)

		' Loaded once for all copies; the page handler reads row 0 of it.
		dtPt_doku_iktatas = pt.SQL.Sql2DataTable("SELECT pt_doku_iktatas.[Sorszám],pt_doku_iktatas.[Iktatás dátuma],pt_doku_iktatas.[pt_t_doku_iktatokonyv_id],pt_t_doku_iktatokonyv.[Iktatókönyv neve],pt_doku_iktatas.[Érkezés-küldés dátuma],pt_doku_iktatas.[pt_x_irany_id] FROM pt_doku_iktatas LEFT JOIN pt_t_doku_iktatokonyv ON pt_t_doku_iktatokonyv.id=pt_doku_iktatas.pt_t_doku_iktatokonyv_id WHERE pt_doku_iktatas.[id]=" & nPt_doku_iktatas_id, False, Nothing)

		cls_P = New cls_printing("vonalkod_kicsi", True, Nothing)

		AddHandler cls_P.OldaltartalmanakNyomtatasa, New cls_printing.OldaltartalmanakNyomtatasaEventHandler(AddressOf Me.IktatottDokuraCimkeNyomtat_OldaltartalmanakNyomtatasa)
		' Margins are zeroed here and set again by the page handler on every page.
		cls_P.nLmargo = 0
		cls_P.nTmargo = 0
		cls_P.nBmargo = 0
		cls_P.nRmargo = 0

		For nPeldany As Integer = 1 To nCopy
			nIktatottDokuraCimkeNyomtat_Copy = nPeldany
			cls_P.Nyomtass(cPrinter, "", "", "", 1)
		Next

		pt.Dolgozom(pt.frm_Main_ref, False)

	End Sub


	Private Sub IktatottDokuraCimkeNyomtat_OldaltartalmanakNyomtatasa(ByRef sender As Object, ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByRef cls As cls_printing)

		Dim g As Graphics = e.Graphics

		cls_P.nLmargo = 5
		cls_P.nTmargo = 0
		cls_P.nBmargo = 0
		cls_P.nRmargo = 0

		Dim nY As Single = 10

		' Header text comes from the setting; when that is empty, the company name from
		' drPt_t_cegadatok is used instead.
		Dim sFejlecAzonosito = pt.Strim(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_DokumentumRogzitesekorKiseroVonalkodCimkeFejlece", ""), "", False)

		If sFejlecAzonosito = "" Then
			sFejlecAzonosito = pt.drPt_t_cegadatok.Item("Név")
		End If

		nY += cls_P.SzovegNyomtatY(sFejlecAzonosito, cls_P.fntAlapertelmezettKicsiKover, Brushes.Black, nY, g, HorizontalAlignment.Center, 1, 1, False, False).Height

		Dim cUzenet As String = ""

		' Direction ids -1 and 1 each choose a prefix; any other id prints the date with no
		' prefix.
		Select Case dtPt_doku_iktatas.Rows(0).Item("pt_x_irany_id")
			Case -1
				cUzenet = "Kiküldve: "
			Case 1
				cUzenet = "Érkezett: "
		End Select

		nY += cls_P.SzovegNyomtatY(cUzenet & Format(dtPt_doku_iktatas.Rows(0).Item("Érkezés-küldés dátuma"), "yyyy.MM.dd"), cls_P.fntAlapertelmezettNormal, Brushes.Black, nY, g, HorizontalAlignment.Center, 1, 1, False, False).Height

		nY += cls_P.SzovegNyomtatY(dtPt_doku_iktatas.Rows(0).Item("Iktatókönyv neve") & "/" & dtPt_doku_iktatas.Rows(0).Item("Sorszám"), cls_P.fntAlapertelmezettNormal, Brushes.Black, nY, g, HorizontalAlignment.Center, 1, 1, False, False).Height


		' Document id zero-padded to seven digits, e.g. 123 gives 0000123; ids with more digits
		' print in full.
		Dim cBarcode As String = Format(nPt_doku_iktatas_id, pt.Repeat("0", 7))
		Dim nBarcode128Wpx As Integer = 0

		nBarcode128Wpx = 140

		Dim img As Image = most.pt_vonalkod.Bc2Code128x(cBarcode, nBarcode128Wpx, 27, True, True)

		' Places the barcode so that it, one line of normal text and 5 units of space end at the
		' bottom edge.
		Dim nBarcode128Ypx As Integer = cls_P.nNyomtatasMagassag - (img.Height + cls_P.SzovegMerese(g, "X", cls_P.fntAlapertelmezettNormal).Height) - 5


		' Moves to 2 units below the printed image, where the padded id is written as readable
		' text.
		nBarcode128Ypx += cls_P.KepNyomtat(5, nBarcode128Ypx, img, g).Height + 2

		cls_P.SzovegNyomtatY(cBarcode, cls_P.fntAlapertelmezettNormal, Brushes.Black, nBarcode128Ypx, g, HorizontalAlignment.Center, 1, 1, False, False)
		img.Dispose()


	End Sub


	''' <summary>
	''' Shows the current offset in an InputBox. An empty answer, which Cancel also returns, leaves
	''' the stored value unchanged; any other answer is parsed and stored as an integer string in
	''' millimetres.
	''' </summary>
	Public Sub BalMargoBeallitasa()
		Dim cOffset As String = ""

		cOffset = BalMargoLekerese()
		cOffset = InputBox("Abban az esetben ha a címke nincs vízszintes irányban középen, akkor ezzel az értékkel tolható a címke jobbra (pozitív) vagy balra (negatív) mm-ben megadott értékben.", "Bal margó beállítása", cOffset)

		If cOffset <> "" Then
			Dim nOffset As Integer = pt.Sval(cOffset)

			pt.RegWrite("vonalkod_nyomtato_y_offset", nOffset.ToString)

		End If

	End Sub


	''' <summary>
	''' Returns 0 when nothing has been stored yet.
	''' </summary>
	Public Function BalMargoLekerese() As Integer
		Return pt.Sval(pt.RegRead("vonalkod_nyomtato_y_offset", "0"))
	End Function

	''' <summary>
	''' Same flow as BalMargoBeallitasa, for the offset that FelsoMargoLekerese reads back.
	''' </summary>
	Public Sub FelsoMargoBeallitasa()
		Dim cOffset As String = ""

		cOffset = FelsoMargoLekerese()
		cOffset = InputBox("Abban az esetben ha a címke nincs függőleges irányban középen, akkor ezzel az értékkel tolható a címke lefelé (pozitív) vagy felfelé (negatív) mm-ben megadott értékben.", "Felső margó beállítása", cOffset)

		If cOffset <> "" Then
			Dim nOffset As Integer = pt.Sval(cOffset)

			pt.RegWrite("vonalkod_nyomtato_x_offset", nOffset.ToString)

		End If

	End Sub

	Public Function FelsoMargoLekerese() As Integer
		Return pt.Sval(pt.RegRead("vonalkod_nyomtato_x_offset", "0"))
	End Function

	''' <summary>
	''' Keeps only family name, size and style; other font properties are not carried through the
	''' XML round trip.
	''' </summary>
	Private Function FontToFontSettings(font As Font) As FontSettings
		Dim settings As New FontSettings()
		settings.FontFamily = font.FontFamily.Name
		settings.FontSize = font.Size
		settings.FontStyle = font.Style
		Return settings
	End Function

	''' <summary>
	''' Produces the XML format that XmlStringToFont reads back from the form controls' Tag values.
	''' </summary>
	Public Function FontToXmlString(font As Font) As String
		Dim settings As FontSettings = FontToFontSettings(font)
		Dim serializer As New XmlSerializer(GetType(FontSettings))
		Using writer As New StringWriter()
			serializer.Serialize(writer, settings)
			Return writer.ToString()
		End Using
	End Function

	''' <summary>
	''' Public type with public properties and the implicit parameterless constructor, as
	''' XmlSerializer requires.
	''' </summary>
	Public Class FontSettings
		Public Property FontFamily As String
		Public Property FontSize As Single
		Public Property FontStyle As FontStyle
	End Class


	Private Function FontSettingsToFont(settings As FontSettings) As Font
		Return New Font(settings.FontFamily, settings.FontSize, settings.FontStyle)
	End Function

	''' <summary>
	''' Any deserialization failure, such as malformed XML, returns the settings of the Arial 10
	''' fallback font instead of throwing.
	''' </summary>
	Private Function XmlStringToFontSettings(xml As String) As FontSettings
		Try
			Dim deserializer As New XmlSerializer(GetType(FontSettings))
			Using reader As New StringReader(xml)
				Return DirectCast(deserializer.Deserialize(reader), FontSettings)
			End Using
		Catch ex As Exception
			Return FontToFontSettings(fntAlapertelmezettFont)
		End Try


	End Function

	''' <summary>
	''' Null or empty XML gives Arial 10 regular directly; every call returns a new Font, which the
	''' caller must dispose, as the form-driven handler does with Using.
	''' </summary>
	Public Function XmlStringToFont(xml As String) As Font
		If String.IsNullOrEmpty(xml) Then
			Return New Font("Arial", 10, FontStyle.Regular)
		Else
			Dim settings As FontSettings = XmlStringToFontSettings(xml)
			Return FontSettingsToFont(settings)
		End If
	End Function


	''' <summary>
	''' The lElonezet parameter shadows the field of the same name, so the field keeps its earlier
	''' value. The form is created only once, and the function combo is set only on that first
	''' creation; later calls use whatever the form currently shows.
	''' </summary>
	Public Sub TermekCimkenyomtatas2024(ByVal nPt_t_vonalkodcimke_funkcio_id As Integer, ByVal nPt_t_tetel_id As Integer, nCimkekSzama As Integer, ByVal cNyomtatoNeve As String, lElonezet As Boolean)

		If IsNothing(frmFrm_x_TermekCimkeNyomtato_Adatlap) Then
			frmFrm_x_TermekCimkeNyomtato_Adatlap = New frm_x_TermekCimkeNyomtato_Adatlap
			frmFrm_x_TermekCimkeNyomtato_Adatlap.cmb_CimkeFunkcio.SelectedValue = nPt_t_vonalkodcimke_funkcio_id

		End If

		dtPt_t_tetel = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE id=" & nPt_t_tetel_id & " LIMIT 1", False, Nothing)
		' Label size comes from the form's size combo, not from a parameter.
		Dim dtPt_t_vonalkodcimke_meret As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_vonalkodcimke_meret WHERE [id]=" & frmFrm_x_TermekCimkeNyomtato_Adatlap.cmb_CimkeMerete.SelectedValue & " LIMIT 1", False, Nothing)

		' Only id, height and width are copied into VonalkodCimkeMeret; its cElnevezes keeps
		' whatever value it had before.
		VonalkodCimkeMeret.nPt_t_vonalkodcimke_meret_id = dtPt_t_vonalkodcimke_meret.Rows(0).Item("id")
		VonalkodCimkeMeret.nMagassagMm = dtPt_t_vonalkodcimke_meret.Rows(0).Item("Magasság mm")
		VonalkodCimkeMeret.nSzelessegMm = dtPt_t_vonalkodcimke_meret.Rows(0).Item("Szélesség mm")

		cls_P = New cls_printing("egyedi", False, VonalkodCimkeMeret)

		AddHandler cls_P.OldaltartalmanakNyomtatasa, New cls_printing.OldaltartalmanakNyomtatasaEventHandler(AddressOf Me.TermekCimkenyomtatas2024_OldaltartalmanakNyomtatasa)
		If lElonezet Then
			cls_P.NyomtatasiNezet(cNyomtatoNeve, "", "cimke_" & nPt_t_tetel_id)
		Else
			cls_P.Nyomtass(cNyomtatoNeve, "", "", "cimke_" & nPt_t_tetel_id, nCimkekSzama)
		End If
	End Sub

	''' <summary>
	''' Runs the same layout twice. The first pass only measures, summing item heights and counting
	''' items. The second pass spreads the unused height as equal gaps between the items and draws
	''' them.
	''' </summary>
	Private Sub TermekCimkenyomtatas2024_OldaltartalmanakNyomtatasa(ByRef sender As System.Object, ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByRef cls As cls_printing)

		Dim nNyomtatottElemSzama As Integer = 0
		Dim nNyomtatottElemekKozottiTavolsag As Integer = 0
		Dim nMertekesenTolteniY As Single = 0
		Dim nSavok As Integer = 1

		Do
			Dim g As Graphics = e.Graphics
			Dim cUnitBruttoEgysegar As String = ""
			Dim nBruttoEgysegar As Double = 0
			Dim cMegjegyzes As String = ""


			' In the first pass CsakMer turns every Y into -1 and no rule lines are drawn, so only
			' the returned sizes matter; the gap is still 0, so the sum is pure content height.
			If nSavok = 1 Then
				lCsakMer = True
			End If

			' E.g. print height 300, measured height 240 and 4 items give 60 free units and a gap
			' of 60/3 = 20, starting at Y 0. A single item instead gets a gap of 30 and starts 30
			' down, which centres it. The quotient is rounded to Integer, so 50/3 becomes 17.
			If nSavok = 2 Then
				lCsakMer = False
				Dim nSzabadTerulet As Integer = cls_P.nNyomtatasMagassag - nMertekesenTolteniY
				If nNyomtatottElemSzama > 1 Then
					nNyomtatottElemekKozottiTavolsag = nSzabadTerulet / (nNyomtatottElemSzama - 1)
					nMertekesenTolteniY = 0
				Else
					nNyomtatottElemekKozottiTavolsag = nSzabadTerulet / 2
					nMertekesenTolteniY = nNyomtatottElemekKozottiTavolsag
				End If
				' Reset so the second pass counts items afresh.
				nNyomtatottElemSzama = 0
			End If

			Dim ctargy(0) As String

			Dim nMarase As SizeF

			' The header counts as one item and is followed by one gap.
			If pt.Strim(frmFrm_x_TermekCimkeNyomtato_Adatlap.txt_FejlecSzoveg.Text, "", False) <> "" Then
				Using fntElem As Font = XmlStringToFont(frmFrm_x_TermekCimkeNyomtato_Adatlap.txt_FejlecSzoveg.Tag)
					nMarase = cls_P.SzovegNyomtatXY(pt.Strim(frmFrm_x_TermekCimkeNyomtato_Adatlap.txt_FejlecSzoveg.Text, "", False), fntElem, Brushes.Black, 0, CsakMer(nMertekesenTolteniY), g, HorizontalAlignment.Center, False, cls_P.nNyomtatasSzelesseg, False, False)
				End Using
				nMertekesenTolteniY += (nMarase.Height + nNyomtatottElemekKozottiTavolsag)
				nNyomtatottElemSzama += 1
			End If

			' Name, note and article number form a single item: their heights add with no gaps
			' between them, and one gap follows if any of them printed.
			Dim lVolt As Boolean = False
			If frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_TetelMegnevezesNyomtatasa.CheckState = CheckState.Checked Then
				Dim cMegnevezes As String = pt.Strim(dtPt_t_tetel.Rows(0).Item("Megnevezés"), "", False)
				' Shortened to the character limit set on the form.
				cMegnevezes = pt.RoviditettSzoveg(cMegnevezes, frmFrm_x_TermekCimkeNyomtato_Adatlap.nud_TetelMegnevezesNyomtatasaMaxKar.Value)
				Using fntElem As Font = XmlStringToFont(frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_TetelMegnevezesNyomtatasa.Tag)
					nMarase = cls_P.SzovegNyomtatXY(cMegnevezes, fntElem, Brushes.Black, 0, CsakMer(nMertekesenTolteniY), g, HorizontalAlignment.Center, False, cls_P.nNyomtatasSzelesseg, False, False)
				End Using
				nMertekesenTolteniY += nMarase.Height
				lVolt = True
			End If

			If frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_TeteMegjegyzesNyomtatas.CheckState = CheckState.Checked Then
				If pt.Strim(dtPt_t_tetel.Rows(0).Item("Tétel megjegyzés"), "", False) <> "" Then
					Dim cTeteMegjegyzes As String = pt.Strim(dtPt_t_tetel.Rows(0).Item("Tétel megjegyzés"), "", False)
					cTeteMegjegyzes = pt.RoviditettSzoveg(cTeteMegjegyzes, frmFrm_x_TermekCimkeNyomtato_Adatlap.nud_TeteMegjegyzesNyomtatasMaxkar.Value)
					Using fntElem As Font = XmlStringToFont(frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_TeteMegjegyzesNyomtatas.Tag)
						nMarase = cls_P.SzovegNyomtatXY(cTeteMegjegyzes, fntElem, Brushes.Black, 0, CsakMer(nMertekesenTolteniY), g, HorizontalAlignment.Center, False, cls_P.nNyomtatasSzelesseg, False, False)
					End Using
					nMertekesenTolteniY += nMarase.Height
					lVolt = True
				End If
			End If

			If pt.Cikkszamhasznalata() = True Then
				If frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_TetelCikkszamNyomtatasa.CheckState = CheckState.Checked Then
					Using fntElem As Font = XmlStringToFont(frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_TetelCikkszamNyomtatasa.Tag)
						nMarase = cls_P.SzovegNyomtatXY(pt.Strim(dtPt_t_tetel.Rows(0).Item("Cikkszám"), "", False), fntElem, Brushes.Black, 0, CsakMer(nMertekesenTolteniY), g, HorizontalAlignment.Center, False, cls_P.nNyomtatasSzelesseg, False, False)
					End Using
					nMertekesenTolteniY += nMarase.Height
					lVolt = True
				End If
			End If


			If lVolt Then
				nMertekesenTolteniY += nNyomtatottElemekKozottiTavolsag
				nNyomtatottElemSzama += 1
			End If

			Dim lArValasztottanNincs As Boolean = False
			If frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_ArNyomtatasa.CheckState = CheckState.Checked Then
				' A separator and 3 units of space come before the price only when something is
				' already above it; the line itself is drawn only in the second pass.
				If nMertekesenTolteniY > 0 And nNyomtatottElemSzama > 0 Then
					If nSavok = 2 Then
						cls_P.VonalatHuz(nMertekesenTolteniY, g, Pens.Black)
					End If
					nMertekesenTolteniY += 3
				End If

				Dim cArNyomtatasaModJeloloSzoveg As String = frmFrm_x_TermekCimkeNyomtato_Adatlap.txt_ArNyomtatasaFelettiSzoveg.Text
				Dim cArNyomtatasaModSzoveg As String = ""
				Dim lNettoAr As Boolean = IIf(dtPt_t_tetel.Rows(0).Item("Pénznem") = "HUF", False, True)

				' A sale price is active when its start is not after now and its end is not before
				' now. When one exists it replaces the regular price, and the amount gets a sale
				' marker in front.
				Dim dtPt_t_tetel_akciosar As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_akciosar WHERE [pt_t_tetel_id]=" & dtPt_t_tetel.Rows(0).Item("id") & " " & "AND [Kezdő időpont] <= NOW() " & "AND [Befejező időpont] >= NOW() " & "LIMIT 1", False, Nothing)

				Dim nAr As Double

				' SelectedIndex 0 takes the gross price and 1 the net price; any other index
				' leaves nAr at 0.
				If dtPt_t_tetel_akciosar.Rows.Count = 0 Then
					Select Case frmFrm_x_TermekCimkeNyomtato_Adatlap.cmb_ArNyomtatasaMod.SelectedIndex
						Case 0
							nAr = dtPt_t_tetel.Rows(0).Item("Eladási bruttó egységár")
						Case 1
							nAr = dtPt_t_tetel.Rows(0).Item("Eladási nettó egységár")
					End Select

				Else
					cArNyomtatasaModSzoveg &= "(akciós ár) "
					Select Case frmFrm_x_TermekCimkeNyomtato_Adatlap.cmb_ArNyomtatasaMod.SelectedIndex
						Case 0
							nAr = dtPt_t_tetel_akciosar.Rows(0).Item("Akciós ár bruttó")
						Case 1
							nAr = dtPt_t_tetel_akciosar.Rows(0).Item("Akciós ár nettó")
					End Select

				End If

				cArNyomtatasaModSzoveg &= pt.PenzKiir(nAr, lNettoAr)
				cArNyomtatasaModSzoveg &= " " & dtPt_t_tetel.Rows(0).Item("Pénznem")

				' The unit is appended to the caption, with a slash separator only when the
				' caption is not empty.
				cArNyomtatasaModJeloloSzoveg &= IIf(cArNyomtatasaModJeloloSzoveg <> "", " / ", "") & dtPt_t_tetel.Rows(0).Item("Mértékegység")

				Using fntElem As Font = XmlStringToFont(frmFrm_x_TermekCimkeNyomtato_Adatlap.txt_ArNyomtatasaFelettiSzoveg.Tag)
					' Caption is left-aligned and the amount below it right-aligned, each
					' advancing Y by its own height.
					nMarase = cls_P.SzovegNyomtatXY(pt.Strim(cArNyomtatasaModJeloloSzoveg, "", False), fntElem, Brushes.Black, 0, CsakMer(nMertekesenTolteniY), g, HorizontalAlignment.Left, False, cls_P.nNyomtatasSzelesseg, False, False)
				End Using
				nMertekesenTolteniY += nMarase.Height


				Using fntElem As Font = XmlStringToFont(frmFrm_x_TermekCimkeNyomtato_Adatlap.cmb_ArNyomtatasaMod.Tag)
					nMarase = cls_P.SzovegNyomtatXY(pt.Strim(cArNyomtatasaModSzoveg, "", False), fntElem, Brushes.Black, 0, CsakMer(nMertekesenTolteniY), g, HorizontalAlignment.Right, False, cls_P.nNyomtatasSzelesseg, False, False)
				End Using
				nMertekesenTolteniY += nMarase.Height

				If frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_TetelEgysegnyiArNyomtatasa.CheckState = CheckState.Checked Then
					If pt.Strim(dtPt_t_tetel.Rows(0).Item("Csomagolási egység mértékegység"), "", False) <> "" Then
						' Unit price per packaging unit: gross price divided by package quantity,
						' e.g. 1000 over 4 gives 250, followed by currency and packaging unit.
						nBruttoEgysegar = pt.PenzKiir(dtPt_t_tetel.Rows(0).Item("Eladási bruttó egységár") / dtPt_t_tetel.Rows(0).Item("Csomagolási egység mennyiség"), IIf(pt.UA(dtPt_t_tetel.Rows(0).Item("Pénznem"), -1) = "HUF", 0, 2))
						cUnitBruttoEgysegar = pt.Strim(dtPt_t_tetel.Rows(0).Item("Csomagolási egység mértékegység"), "", False)

						cMegjegyzes &= nBruttoEgysegar
						cMegjegyzes += " " & pt.UA(dtPt_t_tetel.Rows(0).Item("Pénznem"), -1)
						cMegjegyzes += " / " & cUnitBruttoEgysegar

						Using fntElem As Font = XmlStringToFont(frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_TetelEgysegnyiArNyomtatasa.Tag)
							nMarase = cls_P.SzovegNyomtatXY(pt.Strim(cMegjegyzes, "", False), fntElem, Brushes.Black, 0, CsakMer(nMertekesenTolteniY), g, HorizontalAlignment.Left, False, cls_P.nNyomtatasSzelesseg, False, False)
						End Using
						nMertekesenTolteniY += nMarase.Height
					End If
				End If

				' The closing line under the price block is drawn only in the second pass, and
				' only when the barcode or its readable text is switched on.
				If nSavok = 2 Then
					If Not (frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_VonalkodNyomtatas.CheckState = CheckState.Unchecked And frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_VonalkodOlvashatoNyomtatasa.CheckState = CheckState.Unchecked) Then
						cls_P.VonalatHuz(nMertekesenTolteniY, g, Pens.Black)
					End If
				End If
				nMertekesenTolteniY += nNyomtatottElemekKozottiTavolsag
				nNyomtatottElemSzama += 1
			End If

			If frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_VonalkodNyomtatas.CheckState = CheckState.Checked Then
				Dim nVonalkodFajlSzelessege As Integer = 0
				' Default barcode height is 1 cm. A positive Tag is read as millimetres and
				' divided by 10 for CmY, e.g. 15 gives 1.5 cm.
				Dim nVonalkodFajlMagassaga As Integer = cls_P.CmY(1)
				nVonalkodFajlSzelessege = cls_P.nNyomtatasSzelesseg
				If pt.Sval(frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_VonalkodNyomtatas.Tag) > 0 Then
					nVonalkodFajlMagassaga = cls_P.CmY(frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_VonalkodNyomtatas.Tag / 10)
				End If

				Dim img As Image = most.pt_vonalkod.Bc2Code128x(dtPt_t_tetel.Rows(0).Item("Vonalkód"), nVonalkodFajlSzelessege, nVonalkodFajlMagassaga, False, False)

				Dim nMarasereKepnyomtatas As Size

				' The horizontal position subtracts nLmargo as well as the image width before
				' halving.
				nMarasereKepnyomtatas = cls_P.KepNyomtat((cls_P.nNyomtatasSzelesseg - img.Width - cls_P.nLmargo) / 2, CsakMer(nMertekesenTolteniY), img, g)
				img.Dispose()

				nMertekesenTolteniY += nMarasereKepnyomtatas.Height
				nMertekesenTolteniY += 3

				If frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_VonalkodOlvashatoNyomtatasa.CheckState = CheckState.Checked Then
					Using fntElem As Font = XmlStringToFont(frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_VonalkodOlvashatoNyomtatasa.Tag)
						' The readable text is the barcode value wrapped in asterisks.
						nMarase = cls_P.SzovegNyomtatXY("*" & pt.Strim(dtPt_t_tetel.Rows(0).Item("Vonalkód"), "", False) & "*", fntElem, Brushes.Black, 0, CsakMer(nMertekesenTolteniY), g, HorizontalAlignment.Center, False, cls_P.nNyomtatasSzelesseg, False, False)
					End Using

					nMertekesenTolteniY += nMarase.Height
				End If

				nMertekesenTolteniY += nNyomtatottElemekKozottiTavolsag
				nNyomtatottElemSzama += 1

			End If


			' CheckState is used as a Boolean, so Checked and Indeterminate both print today's
			' date as yyMMdd, right-aligned.
			If frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_CimkeNyomtatasDatumNyomtat.CheckState Then
				Using fntElem As Font = XmlStringToFont(frmFrm_x_TermekCimkeNyomtato_Adatlap.chk_CimkeNyomtatasDatumNyomtat.Tag)
					nMarase = cls_P.SzovegNyomtatXY(Format(Now, "yyMMdd"), fntElem, Brushes.Black, 0, CsakMer(nMertekesenTolteniY), g, HorizontalAlignment.Right, False, cls_P.nNyomtatasSzelesseg, False, False)
				End Using
				nMertekesenTolteniY += nMarase.Height
				nMertekesenTolteniY += nNyomtatottElemekKozottiTavolsag
				nNyomtatottElemSzama += 1
			End If

			nSavok += 1
		Loop While nSavok <= 2

	End Sub
	''' <summary>
	''' Returns -1 in the measuring pass instead of the running Y; otherwise converts the Y to
	''' Integer with CInt, which rounds it.
	''' </summary>
	Private Function CsakMer(ByVal nY As Object) As Integer
		If lCsakMer Then
			Return -1
		Else
			Return CInt(nY)
		End If
	End Function

	Public Structure NyomtatottCimke_Meret
		Public cElnevezes As String
		Public nSzelessegMm As Integer
		Public nMagassagMm As Integer
		''' <summary>
		''' Typed Object because it holds the id value exactly as read from the row.
		''' </summary>
		Public nPt_t_vonalkodcimke_meret_id As Object
	End Structure

	Public Structure sNyomtatottCimke_Funkcio
		Public cElnevezes As String
		Public cLeiras As String
	End Structure

End Class
