Imports System.IO
Imports Devart.Data.PostgreSql

Partial Module pt

    ''' <summary>
    ''' A space in a .NET custom format is a literal, so digits are grouped by position. 1234567
    ''' comes out as "  1 234 567", and the caller trims the leading spaces away.
    ''' </summary>
    Public Const cNF_egesz As String = "### ### ### ##0"

    Public CegAlapAdatok As str_CegAlapAdatok
    Public lDemo As Object

    ''' <summary>
    ''' Egy text box vagy combobox vagy dateTimePicker vagy MaskedTextbox tartalmát kijelöli mihez kapott fókuszt.
    ''' A combobox kivétel, ha a DropDownStyle=DropDownList
    ''' </summary>
    Public Sub InputElemGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Static cElozoObj As String = ""

        ' The Static value is shared by every control on every form that uses this handler. Focus
        ' coming back to a control with the same name leaves its selection alone.
        If cElozoObj = sender.Name Then Exit Sub Else cElozoObj = sender.Name

        Select Case sender.GetType.Name
            Case "ComboBox"
                Dim cbx As ComboBox = sender
                'Csak akkor kell kiválasztani (adott esetben) a szöveget, ha szerkeszthető a combobox
                If cbx.DropDownStyle <> ComboBoxStyle.DropDownList Then
                    cbx.SelectionStart = 0
                    cbx.SelectionLength = cbx.Text.Length
                End If

            Case "TextBox"
                Dim txt As TextBox = sender
                txt.SelectionStart = 0
                txt.SelectionLength = txt.Text.Length

            Case "MaskedTextBox"

            Case "NumericUpDown"
                Dim num As NumericUpDown = sender

                If Not num.ReadOnly Then
                    ' The separator is switched off while editing, and InputElemLostFocus switches
                    ' it back on.
                    num.ThousandsSeparator = False
                End If

                ' A length longer than any possible text selects everything from the start.
                num.Select(0, 999999)

            Case "DateTimePicker"
                Dim dtp As DateTimePicker = sender


        End Select

    End Sub

    ''' <summary>
    ''' Tablalistákban használt numericupdownoknál ezzel állítjuk be a thousands=true állapotot
    ''' </summary>
    Public Sub InputElemLostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        Select Case sender.GetType.Name

            Case "NumericUpDown"
                Dim num As NumericUpDown = sender
                ' This undoes the change made in InputElemGotFocus, and it does so even for
                ' read-only controls.
                num.ThousandsSeparator = True


        End Select

    End Sub

    Public Sub UresLapNyomtatasa(cNyomtatoNeve As String, Optional cTalca As String = "")
        Dim Nyomtat As New cls_printing("A4", False, Nothing)
        Nyomtat.Nyomtass(cNyomtatoNeve, cTalca, "", "", 1)
        MsgBox("Az üres lap nyomtatása megtörtént, ellenőrizze a nyomtatót.", vbInformation, Nothing)
    End Sub

    ''' <summary>
    ''' A Fajl   Beállitások   form indítása
    ''' </summary>
    ''' <param name="cSelectedIndexVagyNev">Ha tabControl elemének a neve, akkor az lesz az alapérteemzett oldal. Ha szám, akkor a tab megfelelő sorszáma lesz az alapértelmezett</param>
    Function FajlBeallitasokForm(Optional ByVal cSelectedIndexVagyNev As String = "-1") As DialogResult
        Dim frm As New frm_F_Beallitasok
        Dim i As Integer
        frm.Text = "Beállítások"

        frm.TabPage1.Select()

        'VAGY ÁTADJUK A ROUTINENAK, HOGY MELYIK FÜLÖN VAGY ALFÜLÖN NYISSA MEG A FORMOT,
        'vagy ha nem adunk meg semmit, akkor az utoljára használtat...

        If Sval(cSelectedIndexVagyNev) > 0 Then
            frm.TabControl1.SelectedIndex = Val(cSelectedIndexVagyNev)
        Else
            For i = 0 To frm.TabControl1.TabPages.Count - 1
                If UA(frm.TabControl1.TabPages(i).Text, -1) = UA(cSelectedIndexVagyNev, -1) Then
                    frm.TabControl1.SelectedIndex = i
                    Exit For
                End If
            Next
        End If


        Return frm.ShowDialog()

    End Function

    ''' <summary>
    ''' cMit stringgel nHanyszor egymás után ismétel
    ''' </summary>
    Public Function Repeat(ByVal cMit As String, ByVal nHanyszor As Integer) As String
        Dim i As Integer
        Repeat = ""
        ' A count of zero or less returns "".
        For i = 1 To nHanyszor
            Repeat = Repeat & cMit
        Next
    End Function

    ''' <summary>
    ''' pl SzamBetuvel("1234") esetén eredmeny="egyezerkettőszázharmincnégy"
    ''' </summary>
    ''' <param name="eredeti_szam">A szám, akár negatív is lehet, pl -555</param>
    Public Function SzamBetuvel(ByVal eredeti_szam As Long, Optional ByVal nElvalasztasHaSorHosszabb As Integer = 999999) As String
        Dim eredmeny As String
        Dim iTmp As Long
        ' Zero returns here, so the converter only ever gets positive values.
        If Sval(eredeti_szam) = 0 Then Return "nulla"

        ' Math.Abs throws OverflowException for Long.MinValue.
        iTmp = Math.Abs(eredeti_szam)

        Dim sz2szov As New cls_Szam2Szoveg
        Dim x As String

        x = sz2szov.Szovegge(iTmp)


        ' The converter's output is lowercased and its dots are removed. The sign is added back
        ' afterwards.
        eredmeny = Strim(Replace(LCase(x), ".", ""), "", False)
        If eredeti_szam < 0 Then
            eredmeny = "mínusz " & eredmeny
            Return eredmeny
        End If

        Return eredmeny
    End Function

    ''' <summary>
    ''' Az összefuzött sort a hosszabb sorosztásoknál kötőjellel tagolja
    ''' </summary>
    ''' <param name="a">A tömb, amiben a szöveges felbontása szerepel</param>
    Private Function SzamBetuvel_osszefuz(ByVal a As Array, ByVal nElvalasztasHaSorHosszabb As Integer) As String
        Dim i As Integer
        Dim n As Integer = 0
        SzamBetuvel_osszefuz = ""
        For i = 0 To UBound(a)
            ' Before the next element, a hyphen is added once the running length has reached the
            ' limit, and then the count restarts. With a limit of 5, "egy","ezer","kettő" becomes
            ' "egyezer-kettő". With a limit of 0 or less, even the first element gets a hyphen.
            If n >= nElvalasztasHaSorHosszabb Then
                SzamBetuvel_osszefuz = SzamBetuvel_osszefuz & "-"
                n = 0
            End If

            SzamBetuvel_osszefuz = SzamBetuvel_osszefuz & a(i)
            n = n + Len(a(i))
        Next

    End Function


    ''' <summary>
    ''' Idegen nyelven írt megnevezések kiolvassa a txtBoxból sql ready formára
    ''' </summary>
    Public Function IdegenNyelvuMezok2Sql(ByVal usr As usr_NyelvfuggoSzovegekBekerese) As String
        IdegenNyelvuMezok2Sql = ""
        ' Builds a SET fragment for five language columns. It ends with a space rather than a
        ' comma, so a WHERE can follow directly.
        IdegenNyelvuMezok2Sql = "[ENG]='" & SqlT(usr.txt_ENG.Text, -1, -1) & "'," _
            & "[GER]='" & SqlT(usr.txt_GER.Text, -1, -1) & "'," _
            & "[SLK]='" & SqlT(usr.txt_SLK.Text, -1, -1) & "'," _
            & "[ROM]='" & SqlT(usr.txt_ROM.Text, -1, -1) & "'," _
            & "[ITA]='" & SqlT(usr.txt_ITA.Text, -1, -1) & "' "

    End Function

    ''' <summary>
    ''' Egy eredetileg a termék adatbázisban szereplő adatot ír vissza a control-ba
    ''' </summary>
    Public Sub Dt2IdegenNyelvuMezok(ByVal dt As DataTable, ByRef usr As usr_NyelvfuggoSzovegekBekerese)
        ' Only the first row is read, so dt must hold at least one row.
        usr.txt_ENG.Text = Strim(dt.Rows(0).Item("ENG"), "", False)
        usr.txt_GER.Text = Strim(dt.Rows(0).Item("GER"), "", False)
        usr.txt_SLK.Text = Strim(dt.Rows(0).Item("SLK"), "", False)
        usr.txt_ROM.Text = Strim(dt.Rows(0).Item("ROM"), "", False)
        usr.txt_ITA.Text = Strim(dt.Rows(0).Item("ITA"), "", False)
    End Sub

    ''' <summary>
    ''' Visszaadja az SQL szerveren az aktuális idő-érték
    ''' </summary>
    ''' <param name="lCsakNap">Ha csak napi pontosság kell akkor true</param>
    Public Function Snow(Optional ByVal lCsakNap As Boolean = False, Optional ByVal lForceAktualisErtek As Boolean = False) As Date
        Dim dt As DataTable
        Dim d As Date
        Static dDatum As Date
        Static dEltolas As TimeSpan

        On Error GoTo err

        If IsNothing(dDatum) Or lForceAktualisErtek Then
            dt = SQL.Sql2DataTable("SELECT CURRENT_TIMESTAMP", True, Nothing)
            d = dt.Rows(0)(0)
            dDatum = Now
            dEltolas = d - dDatum
        Else
            ' The server time is queried again only when the last query is more than a minute old.
            If dDatum < Now.AddMinutes(-1) Then
                dt = SQL.Sql2DataTable("SELECT CURRENT_TIMESTAMP", True, Nothing)
                d = dt.Rows(0)(0)
                dDatum = Now
                dEltolas = d - dDatum
            Else
                d = Now.Add(dEltolas)
            End If
        End If

        Snow = d
        ' The short date string converts back to a Date whose time is midnight.
        If lCsakNap Then Snow = d.ToShortDateString

        Exit Function

' Any failure, such as no connection, falls back to the local clock.
err:
        Err.Clear()
        Snow = Now
    End Function

    ''' <summary>
    ''' Ez a routine az azonnal kiküldést választó vagy azt nem választó funtionök helyett áll, gy nem kell module-t módosítani.
    '''csatolandó file neve vagy "" vagy az elérési úttal együtt.
    ''' </summary>
    ''' <param name="cSzovegForrasTablaNeve">Ha nem tudja, hogy melyik táblából is kiolvasni a szöveget, akkor adja át ezt a paramétert, különösen, ha több formtbpol indít a funkciót</param>
    ''' <param name="lAzonnaliKuldes">Email form kiirása helyett az azonnali kiküldés: lásd a sima küldésnél az emailform visszatérési értékét vizsgálni kell, de itt megteheti a calling function is</param>
    Function EmailKuldesEgy(aEmailTo() As String, ByVal cTargy As String, ByVal cSzoveg As String,
                             Optional ByVal cCsatoltFileNeve As String = Nothing,
                             Optional ByVal cSzovegForrasTablaNeve As String = "",
                             Optional ByVal pt_x_bizonylattipus As Integer = 0,
                             Optional ByVal lRiportEmail As Boolean = True,
                             Optional ByVal cAlapertelmezettSzovegRegAbNeve As String = "",
                             Optional ByVal lAzonnaliKuldes As Boolean = False,
                             Optional ByVal lCsomagolasiOsszesito As Boolean = False,
                             Optional ByVal nKurzorPozicioSzovegben As Integer = 0,
                             Optional ByVal cProgressInfo As String = ""  ' Átadott változó, ha XML Emailok küldése volt hívva hibát utáni sorszámot adunk, hogy hanyadik email kiküldése során következett be.
                             ) As Boolean

        Dim mailer As cls_Mailer

        ' Without an SMTP server nothing is sent. The settings form opens on the "E-mail" tab, but
        ' False is still returned, so the caller has to try again.
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailSmtpSzerver", "") = "" Then
            If MsgBox("A Fájl / Beállitások / Email fülön az email küldéshez kötelezően szükséges adatok nincsenek megadva, beállítja most?",
                          MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Nothing) = vbYes Then
                FajlBeallitasokForm("E-mail")
            End If
            Return False
        End If


        If lAzonnaliKuldes Then
            ' The attachment is always passed as a one-element array, even when cCsatoltFileNeve
            ' is Nothing.
            mailer = New cls_Mailer(aEmailTo, cTargy, cSzoveg, "", "", "", "", 0, False, {cCsatoltFileNeve}, Nothing, "", "", "", 30000, False)
            Return mailer.Kuldes()

        Else

            Dim fEmailKuldese As New frm_X_EmailKuldese
            'Ez csak az emaillista létrehozására szolgál
            For i As Integer = 0 To UBound(aEmailTo)
                ' One entry may hold several addresses separated by ";", and each becomes its own
                ' list item.
                Dim aTo() As String = Split(aEmailTo(i), ";")
                For j As Integer = 0 To UBound(aTo)
                    fEmailKuldese.lst_EmailCimlista.Items.Add(aTo(j))
                Next
            Next

            fEmailKuldese.txt_Targy.Text = cTargy


            fEmailKuldese.UsrRichText_Szoveg.RichTextBox1.Text = cSzoveg
            fEmailKuldese.FileCsatolasa(cCsatoltFileNeve)

            fEmailKuldese.lRiportEmail = lRiportEmail
            fEmailKuldese.nKurzorPozicioSzovegben = nKurzorPozicioSzovegben

            ' The form is always shown in interactive mode, whatever lAzonnaliKuldes was.
            fEmailKuldese.lAzonnaliKuldes = False

            If Not cSzovegForrasTablaNeve = "" Then fEmailKuldese.UsrRichText_Szoveg.SablonokFelolvasasa(cSzovegForrasTablaNeve, pt_x_bizonylattipus)


            If lCsomagolasiOsszesito Then fEmailKuldese.lnk_CsomagosszesitoSzovege.Visible = True

            'Ha meghatároztunk alapértelmezett szöveget, ahová mentésre is van lehetőske, akkor aktiváljvk a mentés lehetőségét
            If cAlapertelmezettSzovegRegAbNeve <> "" Then
                fEmailKuldese.lnk_SzovegMentese.Enabled = True
                fEmailKuldese.lnk_SzovegMentese.Visible = True
                fEmailKuldese.lnk_SzovegMentese.Tag = cAlapertelmezettSzovegRegAbNeve
            End If

            ' Ha XML Emailok funkció lett lefuttatva és ott lett az eljárás meghívva, akkor erre az EmailKuldése formon lesz egy
            ' a küldés státuszát tájékoztató listaelem. Ha nincs átadva cProgressInfo érték, akkor erre nincs kiírva se.
            fEmailKuldese.ToolStripStatusLabel1.Text = cProgressInfo

            ' True only when the user closes the form with OK. Cancelling or closing it gives
            ' False.
            If fEmailKuldese.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Return True
            Else
                Return False
            End If

        End If

    End Function


    Sub EmailKuldesSok(ByVal dtEmailek As DataTable,
                       Optional ByVal cEmailTargy As String = "",
                       Optional ByVal cEmailSzovege As String = "",
                       Optional ByVal cCsatoltFileNeve As String = ""
                      )
        Dim iKoz As Integer, j As Integer
        Dim mailCim() As String


        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailSmtpSzerver", "") = "" Then
            If MsgBox("A Fájl / Beállitások / Email fülön az email küldéshez kötelezően szükséges adatok nincsenek megadva, beállítja most?",
                          MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Nothing) = vbYes Then
                FajlBeallitasokForm("E-mail")
            End If
            Exit Sub
        End If


        Dim fEmailKuldese As New frm_X_EmailKuldese
        ' The attachment, subject and text are set only when given, so the form keeps its own
        ' defaults otherwise.
        If cCsatoltFileNeve <> "" Then fEmailKuldese.lstbox_csatoltFileneve.Items.Add(cCsatoltFileNeve)
        If cEmailSzovege <> "" Then fEmailKuldese.UsrRichText_Szoveg.RichTextBox1.Text = cEmailSzovege
        If cEmailTargy <> "" Then fEmailKuldese.txt_Targy.Text = cEmailTargy


        For iKoz = 0 To dtEmailek.Rows.Count - 1
            ' Only the first column of each row is read. A NULL there cannot be trimmed as text.
            mailCim = Split(Trim(dtEmailek.Rows(iKoz).Item(0)), ";")

            For j = 0 To UBound(mailCim)
                fEmailKuldese.lst_EmailCimlista.Items.Add(mailCim(j))
            Next
        Next
        fEmailKuldese.ShowDialog()
    End Sub

    ''' <summary>
    ''' Az adatérlap fejléc takssáinak beállítása
    ''' </summary>
    Public Sub AdatatlapFormaz(ByVal fTulaj As Form, ByRef fAdatlap As Form, ByVal cMuvelet As String)
        ' The owner's title is added after " - " only when it is not empty.
        fAdatlap.Text = cMuvelet & IIf(fTulaj.Text = "", "", " - " & fTulaj.Text)
    End Sub

    Public Function SLeft(ByVal cSzoveg As String, ByVal nHossz As Integer) As String
        ' Left throws ArgumentException for a negative length, so negative values are clamped to
        ' 0.
        Return Left(cSzoveg, Math.Max(nHossz, 0))
    End Function

    Public Function SRight(ByVal cSzoveg As String, ByVal nHossz As Integer) As String
        Return Right(cSzoveg, nHossz)
    End Function

    Public Function DataGridExport(ByVal grd As DataGridView, ByVal cFilename As String) As Boolean
        Dim fAdatExport As New frm_X_AdatExport
        fAdatExport.cFileName = cFilename
        fAdatExport.grd = grd
        Return fAdatExport.ShowDialog() = Windows.Forms.DialogResult.OK
    End Function

    Public Function AlapertelmezettPenznem(Optional lUjraLekerdez As Boolean = False) As String
        Static cRetvalue As String = ""

        ' An empty result is not cached, so the query runs again on every call until a default
        ' currency exists.
        If cRetvalue = "" Or lUjraLekerdez Then
            Dim dt As DataTable
            dt = SQL.Sql2DataTable("SELECT [Pénznem] FROM pt_t_penznemekesbankszamlak WHERE [Alapértelmezett]=TRUE LIMIT 1", False, Nothing)
            ' LIMIT 1 allows at most one row. With no default currency the cached value stays "".
            If dt.Rows.Count = 1 Then cRetvalue = dt.Rows(0)(0)
            dt.Dispose()
        End If

        Return cRetvalue

    End Function

    ''' <summary>
    ''' A tömbben megkeresi a cMit értéket, és visszaadja az indexét, ha nem találja, akkor -1-et
    ''' </summary>
    Public Function TombenKeres(ByRef aTomb() As String, ByVal cMit As String, Optional lErrRaiseHaNemTalalta As Boolean = False) As Integer
        Dim i As Integer
        TombenKeres = -1

        ' A Nothing array counts as not found.
        If IsNothing(aTomb) Then
            If lErrRaiseHaNemTalalta Then
                Err.Raise(1, , x("Tömben keresett értéket nem találta: " & cMit))
            End If

            TombenKeres = -1
            Exit Function
        End If


        For i = 0 To UBound(aTomb)
            ' Both sides go through UA the same way. The first matching index wins.
            If UA(aTomb(i), -1) = UA(cMit, -1) Then
                TombenKeres = i
                Exit Function
            End If
        Next

        'Esetlegeseb kivételt dobunk, hogy legyen visszatérési értéke a functionnek
        If lErrRaiseHaNemTalalta Then
            Err.Raise(1, , x("Tömben keresett értéket nem találta: " & cMit))
        End If

    End Function

    Public Function GetBuildDateString() As String
        ' This is the last write time of the running assembly file. The format gives ten digits:
        ' year, month, day, hour, minute.
        Dim fi As New System.IO.FileInfo(System.Reflection.Assembly.GetExecutingAssembly.Location)
        Dim dtTime As Date = fi.LastWriteTime
        Return Format(dtTime, "yyMMddHHmm")
    End Function

    Public Function GetMenuItem(mnuF As MenuStrip, cMenuneve As String) As ToolStripMenuItem
        Return GetMenuItemRekurziv(mnuF.Items, cMenuneve)
    End Function

    Private Function GetMenuItemRekurziv(menupontok As ToolStripItemCollection, cMenuneve As String) As ToolStripMenuItem
        For Each mii As ToolStripItem In menupontok
            ' Separators and other non-menu items are skipped, including their children.
            Dim mi As ToolStripMenuItem = TryCast(mii, ToolStripMenuItem)
            If mi Is Nothing Then Continue For

            ' The search is depth-first and an item is checked before its submenu, so the first
            ' match in menu order is returned.
            If mi.Name = cMenuneve OrElse R(mi.Text) = cMenuneve Then
                Return mi
            End If

            ' Most rekurzívan ellenőrizzük az almenüket
            Dim found As ToolStripMenuItem = GetMenuItemRekurziv(mi.DropDownItems, cMenuneve)
            If found IsNot Nothing Then
                Return found
            End If
        Next
        Return Nothing
    End Function
    Public Function GetMenuItem_20260909ig(mnuF As MenuStrip, cMenuneve As String) As ToolStripMenuItem
        ' VIGYÁZAT: EZ CSAK 2 szintű feljártot tesz lehetővé !!!!!
        Dim i As Integer, j As Integer, k As Integer

        ' Only the second and third levels are searched. Top-level items are never matched
        ' themselves.
        For i = 0 To mnuF.Items.Count - 1
            Dim mi_1 As ToolStripMenuItem = mnuF.Items.Item(i)

            For j = 0 To mi_1.DropDownItems.Count - 1
                If mi_1.DropDownItems.Item(j).GetType.Name = "ToolStripSeparator" Then GoTo KovElem

                Dim mi_2 As ToolStripMenuItem = mi_1.DropDownItems.Item(j)
                If mi_2.Name = cMenuneve Or R(mi_2.Text) = cMenuneve Then
                    Return mi_2
                End If

                If mi_2.DropDownItems.Count > 0 Then
                    For k = 0 To mi_2.DropDownItems.Count - 1
                        If mi_2.DropDownItems.Item(k).Name = cMenuneve Or R(mi_2.DropDownItems.Item(k).Text) = cMenuneve Then
                            Return mi_2.DropDownItems.Item(k)
                        End If
                    Next
                End If

KovElem:
            Next

        Next

        Return Nothing


    End Function

    ''' <summary>
    ''' Összeg kerekítése forintra
    ''' </summary>
    Public Function OtForintosKerekites(ByVal nOsszeg As Integer) As Single
        ' Rounds to the nearest 5 by the last digit: 1-2 go down to 0, 3-4 up to 5, 6-7 down to 5,
        ' 8-9 up to 10. For example 1237 gives 1235, 1238 gives 1240, and -1238 gives -1240,
        ' because the sign is taken off first and put back at the end.
        Dim nKerekitesiKulonbseg As Integer
        Dim forras_irany As Integer = IIf(nOsszeg < 0, -1, 1)
        ' Math.Abs throws OverflowException for Integer.MinValue, so nOsszeg must be above it. The
        ' Single result holds whole numbers exactly only up to 16,777,216.
        nOsszeg = System.Math.Abs(nOsszeg)

        ' Str puts a leading space before positive numbers, but the last character is always the
        ' ones digit.
        Select Case SRight(Str(nOsszeg), 1)
            Case "1" : nKerekitesiKulonbseg = -1
            Case "2" : nKerekitesiKulonbseg = -2
            Case "3" : nKerekitesiKulonbseg = 2
            Case "4" : nKerekitesiKulonbseg = 1
            Case "5" : nKerekitesiKulonbseg = 0
            Case "6" : nKerekitesiKulonbseg = -1
            Case "7" : nKerekitesiKulonbseg = -2
            Case "8" : nKerekitesiKulonbseg = 2
            Case "9" : nKerekitesiKulonbseg = 1
            Case "0" : nKerekitesiKulonbseg = 0
        End Select

        OtForintosKerekites = nOsszeg + nKerekitesiKulonbseg
        OtForintosKerekites = OtForintosKerekites * forras_irany
    End Function

    ''' <summary>
    ''' Az összeget ezres tagolással írja ki, tizedesek használata esetén két tizedesre
    ''' </summary>
    Public Function PenzKiir(ByVal nOsszeg As Double, Optional ByVal lTizedesekHasznalata As Boolean = False) As String
        Dim cFormatum As String = ""

        If lTizedesekHasznalata Then
            cFormatum = "." & Repeat("0", 2)
        Else
            nOsszeg = SRound(nOsszeg, 0)
        End If

        ' Trim removes the spaces left by the unused leading placeholders. In cFormatum the "."
        ' stands for the decimal separator of the current culture.
        Return Trim(Format(nOsszeg, cNF_egesz & cFormatum))
    End Function

    Public drPt_t_cegadatok As DataRow
    Sub Pt_t_cegadatok_Felolvas()

        'Cégadatok pt_t_cegadatok felolvasása, feltételezve, hogy csak egy cég van
        drPt_t_cegadatok_ini()

        ' drPt_t_cegadatok must have been set by the call above. A NULL column cannot be cast to
        ' String and throws.
        CegAlapAdatok.cNev = drPt_t_cegadatok("Név")

        CegAlapAdatok.cAdoszam = drPt_t_cegadatok("Adószám")
        ' Only this exact tax number switches demo mode on. Any other value switches it off.
        If CegAlapAdatok.cAdoszam = "11111111-1-11" Then
            lDemo = True
        Else
            lDemo = False
        End If
        CegAlapAdatok.cSzekhelyCim = drPt_t_cegadatok("Székhely cím")
        CegAlapAdatok.cSzekhelyHelyseg = drPt_t_cegadatok("Székhely helység")
        CegAlapAdatok.cSzekhelyIranyitoszam = drPt_t_cegadatok("Székhely irányítószám")

    End Sub

    ''' <summary>
    ''' A file-ból convertálja byte arraybe, majd az adatbázisba ekkkét array kerül a mezőbe
    ''' </summary>
    Public Sub UpdateFile2DatabaseField(ByVal cFileName As String, ByVal cTableName As String, ByVal cFileMezoNeve As String, ByVal nId As Integer)
        Dim cSql As String

        ' An empty file name sets the field to NULL instead of storing data.
        If cFileName <> "" Then

            Dim cmd As New PgSqlCommand
            Dim iLenght_UInt32 As UInt32 = 0
            Dim ImgByteArr() As Byte

            Dim FS As FileStream = New FileStream(cFileName, FileMode.Open, FileAccess.Read)
            iLenght_UInt32 = FS.Length
            ' CInt limits the file to Int32.MaxValue bytes. An empty file gives an empty array.
            ReDim ImgByteArr(CInt(iLenght_UInt32) - 1)
            FS.Read(ImgByteArr, 0, iLenght_UInt32)
            FS.Close()

            cSql = "UPDATE " & cTableName & " SET [" & cFileMezoNeve & "]=?" &
                    " WHERE [id]=" & nId


            cmd.Connection = SQL.PGcon
            cmd.CommandText = SQL.SqlForm(cSql)
            cmd.Parameters.AddWithValue("@FILE", ImgByteArr)

            Dim nCmdTimeoutHolnap As Integer = cmd.CommandTimeout
            ' 0 removes the time limit, so large files are not cut off by a timeout.
            cmd.CommandTimeout = 0

            cmd.ExecuteNonQuery()

        Else

            cSql = "UPDATE " & cTableName & " SET [" & cFileMezoNeve & "]=null" &
                    " WHERE [id]=" & nId
            SQL.Sql2Execute(cSql, False, -1, True, 60, -1, "", "id")

        End If

    End Sub


    ''' <summary>
    ''' Az adatbázisból a megadott mezőben található binary fileból ideiglenes file-t gyárt és azz adja vissza a visszatérési értékében
    ''' </summary>
    Public Function SelectFile2DatabaseField(ByVal cTableName As String, ByVal cFileMezoNeve As String, ByVal nId As Integer) As String

        Dim cSql As String = "SELECT [" & cFileMezoNeve & "] FROM " & cTableName & " WHERE [id]=" & nId & " LIMIT 1"
        Dim dt As DataTable = SQL.Sql2DataTable(cSql, False, Nothing)

        Dim binData() As Byte
        Dim cTempFile As String = Environ("TMP") & "\" & VeletlenSzam(10000000, 99999999) & ".tmp"

        ' CreateNew throws if the file exists, so any file already using the random name is
        ' deleted first.
        If File.Exists(cTempFile) Then File.Delete(cTempFile)

        Dim fNew As New FileStream(cTempFile,
                    FileMode.CreateNew,
                    FileAccess.ReadWrite)


        ' A row with this id must exist. A NULL field returns "" instead of a path.
        If Not IsDBNull(dt.Rows(0).Item(cFileMezoNeve)) Then
            binData = dt.Rows(0).Item(cFileMezoNeve)
            fNew.Write(binData, 0, binData.Length)
        Else
            'Az adatok nincsenek feltöltve
            fNew.Close()
            File.Delete(cTempFile)
            cTempFile = ""
        End If

        fNew.Close()

        Return cTempFile


    End Function
End Module
