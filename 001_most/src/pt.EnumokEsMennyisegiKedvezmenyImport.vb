' Declares shared enums and plain data structures, and adds two routines to the pt module: an
' import of quantity-discount bands and a layout helper for bottom buttons. The import reads a
' tab-separated UTF-8 file twice. The first pass collects the distinct item names and resolves
' each one to an id. The second pass queues deletes of the old bands and then one INSERT per row,
' all in one SQL transaction that is committed at the end. Any runtime error jumps to the handler,
' which cancels the transaction and resets the busy state and the progress bar.
Imports System.Data.Common
Imports Devart.Data.PostgreSql
Imports System.Windows.Forms

Partial Module pt


#Region "Enums"

    Public Structure IktatasAutomatizalas

        Public nPt_t_ugyfel_id As Integer
        Public cTargy As String
        Public cKulcs1 As String

        Public cCsatoltFileokNevei() As String
    End Structure

    Public Enum Biztip
        ''' <summary>
        ''' Values start at 1, so a variable of this type left at its default of 0 matches no
        ''' member.
        ''' </summary>
        Dijbekero = 1
        Szallito = 2
        Szamla = 3
        Arajanlat = 4
        BejovoRendeles = 5
        KimenoRendeles = 6
        ' A helyesbítő számla is számla (3), az átadásra szánt árajánlat is árajánlat (4).
        SzamlaModosito = Szamla
        ArAjanlatAtadasra = Arajanlat
    End Enum

    Public Enum SzamlaTovabbitasModKod

        ''' <summary>
        ''' Numbering starts at 1, so the default value 0 is not a valid delivery mode.
        ''' </summary>
        PapirAlapuSzamla = 1
        Tavszamla = 2
        Eszamla = 3
        EdiSzamla = 4

        ''' <summary>
        ''' Számla pdf-ben csatolva az emailhez
        ''' </summary>
        EmailbenSimaPdf = 5

    End Enum

    Public Enum ElolegVagyVegszamla

        ''' <summary>
        ''' NormalSzamla is 0, so a variable that was never set reads as a normal invoice.
        ''' </summary>
        NormalSzamla = 0
        ElolegSzamla = 1
        VegSzamla = 2

    End Enum

    Public Enum SargaCsekkNyomtatasa
        Nincs = 1
        BizonylatElsoPeldanyanAlul = 2
        KulonalloSargaCsekk = 3
    End Enum

    Public Enum Fontossag
        ''' <summary>
        ''' A lower number means higher importance, so sorting ascending by value puts Kiemelt (1)
        ''' first and Alacsony (3) last.
        ''' </summary>
        Alacsony = 3
        Normal = 2
        Kiemelt = 1
    End Enum

    Public Enum ComboboxKeresovelTipus
        Ugyfeltorzs = 0
        ''' <summary>
        ''' Implicitly numbered, so Teteltorzs is 1 and Teteltorzs_CsakSzolgaltatasokkal is 2.
        ''' </summary>
        Teteltorzs
        Teteltorzs_CsakSzolgaltatasokkal
    End Enum
#End Region

#Region "Structables"

    Public Structure RegRead_AB_gyorstar
        Public cErtek As String
        Public cKulcs As String
        Public nBeallitasCsoportId As Integer

    End Structure

    Public Structure sTobbCeg
        Public cCegNeve As String
        Public cSzerverNeve As String
        ''' <summary>
        ''' Held as text, so any conversion to a numeric port happens where the value is used.
        ''' </summary>
        Public nSzerverPort As String
        Public cAdatbazisNeve As String
        Public cFelhokod As String

    End Structure

    Public Structure ModulAdat

        Public cNeve As String
        Public cLeiras As String
        Public id As Integer
        Public dVasarlasDatuma As Date
        Public dLicenszLejar As Date

    End Structure

    Public Structure SzotarElem

        Public cHUN As String
        Public cENG As String
        Public cGER As String
        Public cITA As String
        Public cSLK As String
        Public cROM As String
    End Structure

    Public Structure Szo

        Public cHUN As String

        Public cENG As String

        Public cGER As String

        Public cSLK As String

        Public cROM As String

        Public cITA As String
    End Structure

    ''' <summary>
    ''' The values are fixed explicitly, so stored numbers stay stable if the members are reordered.
    ''' </summary>
    Public Enum Kontrollok As Integer
        MaskedTextBox = 0
        ComboBox = 1
        TextBox = 2
        CheckBox = 3
        NumericUpDown = 4
        usr_RichTextBox = 5
        Elvalaszto = 6
        HtmlEditor = 7
        DateTimePicker = 8
        usr_ComboKeresovel = 9
        Kep = 10
        CimAdat = 11
    End Enum

    Public Structure NavbolCegAdatok
        Public cAdoszam As String
        Public cNev As String
        Public cIranyitoszam As String
        Public cTelepules As String
        Public cCim As String

    End Structure
    Public Structure str_CegAlapAdatok
        Public cNev As String
        Public cSzekhelyIranyitoszam As String
        Public cSzekhelyHelyseg As String
        Public cSzekhelyCim As String
        Public cAdoszam As String
    End Structure

    Public Structure str_Kulcs
        Public dErvenyesEddig As Date
        Public lHalozatosFunkciokElerheoek As Boolean
        Public lHazipenztarElerheto As Boolean
    End Structure

    Public Structure str_KulcsEsErtek
        Public cNev As String
        Public cErtek As String
    End Structure

    Public Enum pt_x_raktar_mozgas_muvelet_tipusa

        Normal = 0

        ''' <summary>
        ''' Implicit values follow Normal, so Szetbontas is 1 and Osszeallitas is 2.
        ''' </summary>
        Szetbontas
        Osszeallitas

    End Enum

#End Region


#Region "Private"
    ''' <summary>
    ''' Mennyiségi kedvezmények import. 
    ''' Elvárt mezők a fájlban: 
    '''     * megnevezés* (* legyen az eredeti név) 
    '''     * Tól*
    '''     * Ig*
    '''     * kedvezmény %
    '''     * nettó egységár
    '''     * kedvezmény százalék ÉS nettó egységár közül csak az egyik értelmezhető (a kitöltött)
    ''' </summary>
    ''' <param name="sender"></param>
    Public Sub MennyisegiKedvezmenyImportalasa(sender As Object)
        ' Every Err.Raise validation below, as well as failed CDec conversions and out-of-range
        ' field indexes, lands at hiba, which rolls back all queued statements.
        On Error GoTo hiba

        ' This name serves both as the expected file header and as the pt_t_tetel column in the
        ' lookup query, so the header must match that column name.
        Dim cTetelOszlopNev As String = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan(
            "set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor", "Megnevezés")
        Dim cUzenet As String = ""
        cUzenet &= "Az importálás UTF8 kódolású tabulátorral tagolt fájlból lehetséges. A tételre vonatkozó sávok felülírják a tétel jelenlegi sávjait. Várt adatmezők:" & vbNewLine
        cUzenet &= cTetelOszlopNev & "*" & vbNewLine
        cUzenet &= "Tól*" & vbNewLine
        cUzenet &= "Ig *" & vbNewLine
        cUzenet &= "Kedvezmény százalék* (ha nem értelmezhető, üresen kell hagyni)" & vbNewLine
        cUzenet &= "Mennyiségi nettó egységár* (ha nem értelmezhető, üresen kell hagyni)" & vbNewLine
        cUzenet &= vbNewLine
        cUzenet &= "Folytatás a fájl kiválasztásával?"
        If MsgBox(cUzenet, vbQuestion + vbYesNo, "Mennyiségi kedvezmények importálása") = vbYes Then

            Using oOFD As New OpenFileDialog()

                oOFD.Title = "Import fájl kiválasztása"
                oOFD.Filter = "TSV/CSV|*.tsv;*.txt;*.csv|Minden fájl|*.*"
                oOFD.CheckFileExists = True

                ' Cancelling here exits before the busy state and the transaction are started, so
                ' there is nothing to undo.
                If oOFD.ShowDialog() <> DialogResult.OK Then Exit Sub

                Dolgozom(frm_Main_ref, True)
                ' The transaction opens before the file is read, so every exit after this point
                ' must cancel or end it.
                SQL.BeginTransaction("Adatbázis művelet")


                Dim cSorok = IO.File.ReadAllLines(oOFD.FileName, System.Text.Encoding.UTF8)

                ' Fewer than two lines means there is at most a header and no data rows.
                If cSorok Is Nothing OrElse cSorok.Length < 2 Then
                    SQL.CancelTransaction()
                    Dolgozom(frm_Main_ref, False)
                    MsgBox("A fájl üres vagy hiányzik a fejléc.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                Dim nTotalLines = SorokSzamaTextfileban(oOFD.FileName)
                frm_Main_ref.ProgressBarStart(nTotalLines, "Mennyiségi kedvezmények importálása")

                Dim cOszlopok = Split(cSorok(0), vbTab)

                ' Header matching ignores case. Blank headers are skipped, and for duplicates the
                ' first column wins: with headers "Tól" and "tól", the key Tól maps to column 0.
                Dim dicNevek As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
                For i = 0 To cOszlopok.Length - 1
                    Dim cNeveLevagva As String = Strim(cOszlopok.ElementAt(i), "")
                    If cNeveLevagva = "" Then
                        Continue For
                    End If

                    If Not dicNevek.ContainsKey(cNeveLevagva) Then
                        dicNevek(cNeveLevagva) = i
                    End If
                Next

                Dim cElvartOszlopNevek() As String = {cTetelOszlopNev, "Tól", "Ig", "Kedvezmény százalék", "Mennyiségi nettó egységár"}
                ' All five headers are mandatory; the first missing one raises an error that names
                ' it.
                For i = 0 To SUBound(cElvartOszlopNevek)
                    If Not dicNevek.ContainsKey(cElvartOszlopNevek(i)) Then
                        Err.Raise(1, , "Hiányzó fejléc oszlop: " & cElvartOszlopNevek(i))
                    End If
                Next

                Dim nTetelOszlopIndex As Integer = dicNevek(cTetelOszlopNev)
                ' Unlike the header dictionary, this set is ordinal, so "Csavar" and "csavar" are
                ' kept as two separate names, each looked up on its own.
                Dim cImportalandoTetelNevek As New HashSet(Of String)(StringComparer.Ordinal)

                For i = 1 To cSorok.Length - 1
                    If Strim(cSorok(i), "") = "" Then Continue For
                    Dim cMezok = Split(cSorok(i), vbTab)
                    ' A row too short to reach the item column aborts the whole import rather than
                    ' being skipped.
                    If nTetelOszlopIndex >= cMezok.Length Then
                        Err.Raise(1, , "Hiányzó '" & cTetelOszlopNev & "' érték a " & (i + 1).ToString & ". sorban.")
                        Exit Sub
                    End If
                    Dim cAktualisTetelNev As String = Strim(cMezok(nTetelOszlopIndex), "")

                    If cAktualisTetelNev <> "" Then
                        cImportalandoTetelNevek.Add(cAktualisTetelNev)
                    End If
                Next

                If cImportalandoTetelNevek.Count = 0 Then
                    Err.Raise(1, , "Nem találtam importálható sort.")
                    Exit Sub
                End If

                Dim dicImportalandokTetelId_TetelName As New Dictionary(Of String, Integer)(StringComparer.Ordinal)

                ' Each distinct name is queried once. ILIKE matches without regard to case, and
                ' LIMIT 1 takes a single id when several items share the name.
                For Each cTetelNev In cImportalandoTetelNevek

                    Dim cTetelNevContains As String = SqlT(cTetelNev)
                    Dim TetelazonositokTömb = SQL.Sql2DataTable(
                        "SELECT [id] FROM pt_t_tetel WHERE [" & cTetelOszlopNev & "] ILIKE '" & cTetelNevContains & "' LIMIT 1"
                    )

                    ' An unknown name stops the import before any delete is queued, so existing
                    ' bands stay intact.
                    If TetelazonositokTömb Is Nothing OrElse TetelazonositokTömb.Rows.Count = 0 Then
                        Err.Raise(1, , "Nem található tétel a " & cTetelOszlopNev & " szerint: " & cTetelNev)
                        Exit Sub
                    End If

                    Dim nTetelId As Integer = CInt(TetelazonositokTömb.Rows(0)(0))
                    dicImportalandokTetelId_TetelName(cTetelNev) = nTetelId
                Next

                ' Every imported item's existing bands are removed before any insert, so the file
                ' replaces rather than merges bands. Items absent from the file keep theirs.
                For Each kvp In dicImportalandokTetelId_TetelName
                    SQL.Add2Transaction("DELETE FROM pt_t_tetel_mennyisegi_kedvezmeny WHERE [pt_t_tetel_id]=" & kvp.Value.ToString)
                Next

                Dim nTolOszlopIndex As Integer = dicNevek("Tól")
                Dim nIgOszlopIndex As Integer = dicNevek("Ig")
                Dim nKedvSzazalekOszlopIndex As Integer = dicNevek("Kedvezmény százalék")
                Dim nMennyisegiNettoEgysegarOszlopIndex As Integer = dicNevek("Mennyiségi nettó egységár")


                ' The second pass steps the progress bar once per line, blank lines included, then
                ' re-splits each row for the band values.
                For i = 1 To cSorok.Length - 1
                    frm_Main_ref.ProgressBarLepj()

                    If Strim(cSorok(i), "") = "" Then Continue For
                    Dim cMezok = Split(cSorok(i), vbTab)

                    Dim cAktualisTetelNev As String = Strim(cMezok(nTetelOszlopIndex), "")
                    ' A row with a blank item cell was silently skipped in the first pass but
                    ' aborts the import here.
                    If cAktualisTetelNev = "" Then
                        Err.Raise(1, , "Üres '" & cTetelOszlopNev & "' a " & (i + 1).ToString & ". sorban.")
                        Exit Sub
                    End If

                    If Not dicImportalandokTetelId_TetelName.ContainsKey(cAktualisTetelNev) Then
                        Err.Raise(1, , "Ismeretlen tétel a " & (i + 1).ToString & ". sorban: " & cAktualisTetelNev)
                        Exit Sub
                    End If

                    Dim nTetelId = dicImportalandokTetelId_TetelName(cAktualisTetelNev)

                    ' These cells are indexed directly and are not trimmed. A row shorter than the
                    ' Tól or Ig column index raises an index error that goes to hiba.
                    Dim cTolStr As String = cMezok(nTolOszlopIndex)
                    Dim cIgStr As String = cMezok(nIgOszlopIndex)

                    If cTolStr = "" OrElse cIgStr = "" Then
                        Err.Raise(1, , "A 'Tól' és 'Ig' kötelező. Sor: " & (i + 1).ToString())
                        Exit Sub
                    End If

                    ' CDec parses with the current culture's decimal separator, and non-numeric
                    ' text throws into the handler.
                    Dim nTol As Decimal = CDec(cTolStr)
                    Dim nIg As Decimal = CDec(cIgStr)

                    ' Equal bounds pass, so Tól 10 and Ig 10 gives a band covering exactly the
                    ' quantity 10.
                    If nTol > nIg Then
                        Err.Raise(1, , "Az 'Ig' nem lehet kisebb, mint a 'Tól'. Sor: " & (i + 1).ToString())
                        Exit Sub
                    End If

                    Dim cKedvSzazalekStr As String = cMezok(nKedvSzazalekOszlopIndex)
                    Dim cMennyisegiNettoEgysegarStr As String = cMezok(nMennyisegiNettoEgysegarOszlopIndex)

                    Dim lVan_KedvSzazalek = Strim(cKedvSzazalekStr, "") <> ""
                    Dim lVan_MennyisegiNettoEgysegar = Strim(cMennyisegiNettoEgysegarStr, "") <> ""

                    ' Exactly one of the two values must be filled. These two checks reject both
                    ' the empty case and the case where both are given.
                    If Not lVan_KedvSzazalek AndAlso Not lVan_MennyisegiNettoEgysegar Then
                        Err.Raise(1, , "A 'Kedvezmény százalék' vagy a 'Mennyiségi nettó egységár' közül legalább az egyiket meg kell adni. Sor: " & (i + 1).ToString())
                        Exit Sub
                    End If

                    If lVan_KedvSzazalek AndAlso lVan_MennyisegiNettoEgysegar Then
                        Err.Raise(1, , "Csak AZ EGYIK adható meg: 'Kedvezmény százalék' VAGY 'Mennyiségi nettó egységár'. Sor: " & (i + 1).ToString())
                        Exit Sub
                    End If

                    ' The column that is not used is written as the literal NULL.
                    Dim cKedvezmenySzazalekSQL As String = "NULL"
                    Dim cMennyisegiNettoEgysegarSQL As String = "NULL"

                    If lVan_KedvSzazalek Then
                        ' Parsing first rejects non-numeric input before the value is turned back
                        ' into text for the statement.
                        Dim nKedvSzazalek As Decimal = CDec(cKedvSzazalekStr)
                        cKedvezmenySzazalekSQL = CStr(nKedvSzazalek)
                    End If

                    If lVan_MennyisegiNettoEgysegar Then
                        Dim nNettoEgysegar As Decimal = CDec(cMennyisegiNettoEgysegarStr)
                        cMennyisegiNettoEgysegarSQL = CStr(nNettoEgysegar)
                    End If

                    Dim cFelvitelParancs As String = "INSERT INTO pt_t_tetel_mennyisegi_kedvezmeny ([pt_t_tetel_id], [Tól], [Ig], [Kedvezmény százalék], [Mennyiségi nettó egységár] ) VALUES (" &
                                nTetelId.ToString & "," &
                                SqlSzam(nTol, False) & "," &
                                SqlSzam(nIg, False) & "," &
                                SqlSzam(cKedvezmenySzazalekSQL) & "," &
                                SqlSzam(cMennyisegiNettoEgysegarSQL) & ")"

                    ' Queued after all the deletes, so within the transaction the old bands are
                    ' removed before the new ones are inserted.
                    SQL.Add2Transaction(cFelvitelParancs)
                Next

                ' The success message appears only when the commit reports success. Otherwise
                ' execution falls through to the plain cleanup below without a message.
                If SQL.EndTransaction() Then
                    frm_Main_ref.ProgressBarStop()
                    Dolgozom(frm_Main_ref, False)
                    MsgBox("Kész: Mennyiségi kedvezmények importálása", MsgBoxStyle.Information)
                    Exit Sub
                End If

            End Using

        End If

        ' Also reached when the user answers No to the first prompt.
        frm_Main_ref.ProgressBarStop()
        Dolgozom(frm_Main_ref, False)
        Exit Sub

' Err.GetException carries the message of the raised validation error, such as the missing header
' or the row number, to HibaUz.
hiba:
        SQL.CancelTransaction()
        frm_Main_ref.ProgressBarStop()
        Dolgozom(frm_Main_ref, False)
        HibaUz("A fájl importálása közben hiba történt.", Err.GetException())
    End Sub

    ''' <summary>
    ''' Returns the number of visible bottom buttons it repositioned, or 0 when there are none;
    ''' f.Controls covers only the form's direct children.
    ''' </summary>
    Public Function AlsoLathatoGombokBalraZarasa(f As Form,
                                                 Optional nBalMargo As Integer = 16,
                                                 Optional nGombokKozottiHely As Integer = 8,
                                                 Optional nAlsoTeruletMagassaga As Integer = 300) As Integer

        Dim lstAlsoLathatoGombok As New List(Of Button)
        Dim lstSzamozottAlsoGombok As New List(Of Button)
        Dim nY As Integer = Integer.MaxValue

        For Each k As Control In f.Controls
            Dim g = TryCast(k, Button)

            ' Right-anchored buttons are left where they are and take no part in the layout.
            If g Is Nothing OrElse ((g.Anchor And AnchorStyles.Right) = AnchorStyles.Right) Then Continue For

            'Akkor lesz a gomb automatikusan mozgatva, ha aljanál levő területre van helyezve
            Dim nAlsoSzeleToll = f.ClientSize.Height - g.Top
            If nAlsoSzeleToll < nAlsoTeruletMagassaga Then

                'Minden alsó panelen levő gombot elrakok, de ezek közül csak a nem láthatóakat 'akarom' eltűntetni
                lstSzamozottAlsoGombok.Add(g)

                If g.Visible Then
                    lstAlsoLathatoGombok.Add(g)
                    ' The smallest Top among the visible bottom buttons becomes the single row
                    ' that every one of them is moved onto.
                    nY = Math.Min(nY, g.Top)
                End If

            End If
        Next

        If lstAlsoLathatoGombok.Count = 0 Then Return 0

        'Vízszintes pozíció szerint legyenek rendezve
        lstAlsoLathatoGombok.Sort(Function(a, b) a.Left.CompareTo(b.Left))

        ' With a margin of 16, a spacing of 8 and widths 75 and 100, the first button goes to 16
        ' (Right 91) and the second to 99.
        Dim nX As Integer = nBalMargo
        For Each g In lstAlsoLathatoGombok

            g.Left = nX
            g.Top = nY

            'Ha van a gombnak kapcsolódó panel
            If g.Tag IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(g.Tag.ToString) Then
                ' Tag holds the name of a form-level control. The ControlCollection string indexer
                ' returns Nothing when no such child exists, hence the check below.
                Dim cFrame As Control = f.Controls(g.Tag.ToString)

                If cFrame IsNot Nothing Then
                    cFrame.Left = g.Left
                    ' The linked control is placed directly under its button with the same width,
                    ' so it moves along with the button.
                    cFrame.Top = g.Top + g.Height
                    cFrame.Width = g.Width
                End If
            End If

            nX = g.Right + nGombokKozottiHely
        Next

        'Megnézem az összes gombot, és ahol az Invisible, oda esetleg invisible kell tenni a Group-ot 
        For Each g In lstSzamozottAlsoGombok

            If Not g.Visible Then
                If g.Tag IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(g.Tag.ToString) Then
                    Dim cGroup As Control = f.Controls(g.Tag.ToString)

                    If cGroup IsNot Nothing Then cGroup.Visible = False
                End If
            End If
        Next

        Return lstAlsoLathatoGombok.Count
    End Function
#End Region

End Module
