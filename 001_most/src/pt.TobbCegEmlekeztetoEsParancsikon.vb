' Keeps reminder rows in pt_emlekezteto in step with open quotes, pro forma invoices and unpaid
' invoices, and removes a document's reminder by its serial number. It also manages a shortcut to
' the reminder executable in the Windows Startup folder, using the path from Most_EmlekeztetoExe.
' TobbCegKezelese reads the company list file, found through GetTxtDataFilePath, into the shared
' aTobbCeg array and can show a company picker on the login form. The remaining helpers open a
' grid form for a query, add a customer's addresses to the settlement table, and convert colors to
' and from a packed integer.
Imports System.IO

Partial Module pt

    ''' <summary>
    ''' Besides its other uses, this is the name of the per-user folder under LocalAppData that
    ''' GetTxtDataFilePath creates.
    ''' </summary>
    Public Const cTermekMegnevezese As String = "ZaldaVik MOST"

    ''' <summary>
    ''' Filled by TobbCegKezelese, one entry per usable line of the company file, in file order. It
    ''' is Nothing when the file is missing or has no usable lines.
    ''' </summary>
    Public aTobbCeg() As sTobbCeg

    Public cFelhokod As String

    ''' <summary>
    ''' Adds reminders for quotes, pro forma invoices and invoices whose validity or due date is
    ''' today or later. Supplier documents are skipped, and nothing happens unless the reminder
    ''' program is installed and its start setting is on. Each reminder is keyed by document serial
    ''' number plus date, so running this again adds no duplicates.
    ''' </summary>
    Public Sub Bizonylathoz_EmlekeztetoToltese(ByVal nBiztip As Biztip)
        If nBiztip = Biztip.Szallito Then Exit Sub
        If Not MostEmlekeztetotelepitveVan() Then Exit Sub
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_chk_MostEmlekeztetoInditasa", "") = False Then Exit Sub

        '**Emlékeztetők feltöltése tételek alapján, egy-egy bizonylat tipusón belül egy emlékeztető lesz az adott bizonylathoz tartozó minden tétel esetén

        Dim Ma As Date = Snow(False, False)
        Dim r As DataTable
        Dim i As Integer
        Dim cFigyelmeztetesSzobe As String = ""
        Dim cSQL As String = ""
        Dim cBizonylatSorszama As String

        Select Case nBiztip

            Case Biztip.Arajanlat
                ' The self left join pairs each quote item with any item whose source item id
                ' points back to it. Grouping keeps that source id, and the HAVING clause then
                ' keeps only rows with no follow-up item. So only quotes that no other document
                ' was made from remain.
                cSQL = "select pt_v_m_bizonylat_tetel_cel.[Forrás pt_m_bizonylat_tetel_id], pt_v_m_bizonylat_tetel.[Árajánlat érvényes eddig] AS datum,pt_v_m_bizonylat_tetel.[Bizonylat sorszám],pt_v_m_bizonylat_tetel.[Ügyfél neve],pt_v_m_bizonylat_tetel.[Bizonylat bruttó érték],pt_v_m_bizonylat_tetel.[Pénznem],pt_v_m_bizonylat_tetel.pt_t_felhasznalo_id from pt_v_m_bizonylat_tetel left join pt_v_m_bizonylat_tetel as pt_v_m_bizonylat_tetel_cel on pt_v_m_bizonylat_tetel.id = pt_v_m_bizonylat_tetel_cel.[Forrás pt_m_bizonylat_tetel_id] " &
                       "where pt_v_m_bizonylat_tetel.[pt_x_bizonylattipus_id]=" & nBiztip & " AND " &
                             "pt_v_m_bizonylat_tetel.[Érvénytelen]=FALSE AND " &
                             "pt_v_m_bizonylat_tetel.[tmp]=FALSE and " &
                             "pt_v_m_bizonylat_tetel.[Árajánlat érvényes eddig]>='" & SQL.SqlDatum(Ma, False, False) & "' " &
                       "group by pt_v_m_bizonylat_tetel_cel.[Forrás pt_m_bizonylat_tetel_id],pt_v_m_bizonylat_tetel.[Árajánlat érvényes eddig],pt_v_m_bizonylat_tetel.[Bizonylat sorszám],pt_v_m_bizonylat_tetel.[Ügyfél neve],pt_v_m_bizonylat_tetel.[Bizonylat bruttó érték],pt_v_m_bizonylat_tetel.[Pénznem],pt_v_m_bizonylat_tetel.pt_t_felhasznalo_id " &
                       "having COALESCE(pt_v_m_bizonylat_tetel_cel.[Forrás pt_m_bizonylat_tetel_id],0)=0"

            Case Biztip.Dijbekero
                ' Uses the same join and filter as the quote case, so only pro forma invoices with
                ' no follow-up item remain. The due date serves as the reminder date.
                cSQL = "select pt_v_m_bizonylat_tetel_cel.[Forrás pt_m_bizonylat_tetel_id], pt_v_m_bizonylat_tetel.[Fizetési határidő] AS datum,pt_v_m_bizonylat_tetel.[Bizonylat sorszám],pt_v_m_bizonylat_tetel.[Ügyfél neve],pt_v_m_bizonylat_tetel.[Bizonylat bruttó érték],pt_v_m_bizonylat_tetel.[Pénznem],pt_v_m_bizonylat_tetel.pt_t_felhasznalo_id from pt_v_m_bizonylat_tetel left join pt_v_m_bizonylat_tetel as pt_v_m_bizonylat_tetel_cel on pt_v_m_bizonylat_tetel.id = pt_v_m_bizonylat_tetel_cel.[Forrás pt_m_bizonylat_tetel_id] " &
                       "where pt_v_m_bizonylat_tetel.[pt_x_bizonylattipus_id]=" & nBiztip & " AND " &
                             "pt_v_m_bizonylat_tetel.[Érvénytelen]=FALSE AND " &
                             "pt_v_m_bizonylat_tetel.[tmp]=FALSE and " &
                             "pt_v_m_bizonylat_tetel.[Fizetési határidő]>='" & SQL.SqlDatum(Ma, False, False) & "' " &
                       "group by pt_v_m_bizonylat_tetel_cel.[Forrás pt_m_bizonylat_tetel_id],pt_v_m_bizonylat_tetel.[Fizetési határidő],pt_v_m_bizonylat_tetel.[Bizonylat sorszám],pt_v_m_bizonylat_tetel.[Ügyfél neve],pt_v_m_bizonylat_tetel.[Bizonylat bruttó érték],pt_v_m_bizonylat_tetel.[Pénznem],pt_v_m_bizonylat_tetel.pt_t_felhasznalo_id " &
                       "having COALESCE(pt_v_m_bizonylat_tetel_cel.[Forrás pt_m_bizonylat_tetel_id],0)=0"

            Case Biztip.Szamla
                ' No join is needed here. DISTINCT folds the item rows of one invoice into one
                ' row, and only invoices with a paid amount below the gross value are kept.
                cSQL = "SELECT DISTINCT [Bizonylat sorszám],[pt_t_felhasznalo_id],[Fizetési határidő] as datum,[Ügyfél neve],[Pénznem],[Bizonylat bruttó érték] " &
                               "FROM pt_v_m_bizonylat_tetel " &
                               "WHERE [pt_x_bizonylattipus_id]=" & nBiztip & " AND [Érvénytelen]=FALSE AND [tmp]=FALSE AND " &
                                           "[Fizetési határidő]>='" & SQL.SqlDatum(Ma, False, False) & "' AND " &
                                           "[Kifizetett összeg]<[Bizonylat bruttó érték]"

        End Select

        r = SQL.Sql2DataTable(cSQL, False, Nothing)

        cBizonylatSorszama = ""

        For i = 0 To r.Rows.Count - 1

            ' The serial number is the key that both the duplicate check below and
            ' Bizonylathoz_EmlekeztetoTorlese use.
            cBizonylatSorszama = Strim(r.Rows(i)("Bizonylat sorszám"), "", False)

            ' A reminder counts as existing only if both the serial number and the date match. If
            ' a document's date changes, a new reminder is made. Because each insert runs before
            ' the next row is checked, two result rows for the same document in one pass still
            ' give a single reminder.
            With SQL.Sql2DataTable("SELECT * FROM pt_emlekezteto WHERE [Egyéb hivatkozási szám]='" & SqlT(cBizonylatSorszama, -1, -1) & "' AND [Figyelmeztetés időpontja]='" & SQL.SqlDatum(CDate(r.Rows(i)("datum")), False, False) & "' LIMIT 1", False, Nothing)
                If .Rows.Count = 0 Then

                    'ha még nincs emlékeztető
                    Select Case nBiztip
                        Case Biztip.Arajanlat
                            ' The amount format groups digits in threes with spaces, so 1234567.5
                            ' becomes "1 234 567.50", followed by the currency and the customer
                            ' name.
                            cFigyelmeztetesSzobe = "Árajánlatból nem készült más bizonylat: " & Format(r.Rows(i)("datum"), cDatumFormat) & ", " & Strim(Format(r.Rows(i)("Bizonylat bruttó érték"), "### ### ### ##0.00"), "", False) & " " & r.Rows(i)("Pénznem") & ", " & Strim(r.Rows(i)("Ügyfél neve"), "", False)
                        Case Biztip.Dijbekero
                            cFigyelmeztetesSzobe = "Díjbekérőből nem készült számla: " & Format(r.Rows(i)("datum"), cDatumFormat) & ", " & Strim(Format(r.Rows(i)("Bizonylat bruttó érték"), "### ### ### ##0.00"), "", False) & " " & r.Rows(i)("Pénznem") & ", " & Strim(r.Rows(i)("Ügyfél neve"), "", False)
                        Case Biztip.Szamla
                            cFigyelmeztetesSzobe = "Számla fizetési határideje lejár: " & Format(r.Rows(i)("datum"), cDatumFormat) & ", " & Strim(Format(r.Rows(i)("Bizonylat bruttó érték"), "### ### ### ##0.00"), "", False) & " " & r.Rows(i)("Pénznem") & ", " & Strim(r.Rows(i)("Ügyfél neve"), "", False)
                    End Select

                    ' The recipient is the user recorded on the document, and the reminder time is
                    ' the document date. A period is added to the end of the text.
                    SQL.Sql2Execute("INSERT INTO pt_emlekezteto SET [pt_most_modulok_ID]=10," &
                                    "[Címzett pt_t_felhasznalo_id]=" & Sval(r.Rows(i)("pt_t_felhasznalo_id")) & "," &
                                    "[Figyelmeztetés időpontja]='" & SQL.SqlDatum(CDate(r.Rows(i)("datum")), False, False) & "'," &
                                    "[Figyelmeztetés szövege]='" & SqlT(cFigyelmeztetesSzobe, -1, -1) & ".'," &
                                    "[Egyéb hivatkozási szám]='" & SqlT(cBizonylatSorszama, -1, -1) & "'", False, -1, True, 60, -1, "", "id")
                End If
            End With

        Next

    End Sub

    ''' <summary>
    ''' Finds the document's serial number from its header id and deletes a reminder stored under
    ''' that serial number. Because of LIMIT 1, at most one row is removed per call.
    ''' </summary>
    Public Sub Bizonylathoz_EmlekeztetoTorlese(ByVal nPt_m_bizonylat_fej_id As Integer)
        'Emlékező törlése, új vagy módisított bizonylat mentése esetén

        Dim cSorszam As String = ""
        Dim r As DataTable

        r = SQL.Sql2DataTable("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
        ' If the header id is unknown, no rows come back and nothing is deleted.
        If r.Rows.Count = 1 Then
            cSorszam = Strim(r.Rows(0).Item(0), "", False)
            SQL.Sql2Execute("DELETE FROM pt_emlekezteto WHERE [Egyéb hivatkozási szám]='" & SqlT(cSorszam, -1, -1) & "' LIMIT 1", False, -1, True, 60, -1, "", "id")
        End If
        r.Dispose()

    End Sub

    ''' <summary>
    ''' Creates the Startup folder shortcut through the WScript.Shell COM object, using late
    ''' binding, and then starts the reminder program once.
    ''' </summary>
    Public Sub Shortcut_Letrehoz()

        '***************************************************************
        ' Windows indításakor fusson most_emlekezteto.exe
        '***************************************************************

        Dim cShortcutCim As String
        Dim cFajlCelja As String
        Dim cStartup As String
        Dim oWShell As Object
        Dim oLink As Object

        cShortcutCim = "ZaldaVik MOST Emlékeztető"
        cFajlCelja = Most_EmlekeztetoExe()
        cStartup = Environment.GetFolderPath(System.Environment.SpecialFolder.Startup)

        ' From here on, any failure in creating the shortcut or starting the program jumps to Hiba
        ' and is reported with HibaUz. The path lookups above this line are outside that handler.
        On Error GoTo Hiba

        oWShell = CreateObject("WScript.Shell")

        oWShell = CreateObject("WScript.Shell")
        cStartup = Environment.GetFolderPath(System.Environment.SpecialFolder.Startup)

        ' Shortcut_Torol deletes this same fixed file name. If the shortcut already exists, Save
        ' overwrites it with the settings set below.
        oLink = oWShell.CreateShortcut(cStartup & "\most_emlekezteto.lnk")
        oLink.TargetPath = cFajlCelja
        oLink.Description = cShortcutCim
        oLink.WorkingDirectory = System.IO.Path.GetDirectoryName(cFajlCelja)
        oLink.WindowStyle = 4
        ' The shortcut takes its icon from the reminder executable itself.
        oLink.IconLocation = cFajlCelja
        oLink.Save()

        'Az emlékeztető elindítása
        Process.Start(cFajlCelja)

        Exit Sub

Hiba:
        HibaUz("A MOST Emlékeztető indító ikon létrehozása a Windows Inditópult-ban vagy elindítása nem sikerült.", Err.GetException(), False, False, False, "")
        Exit Sub

    End Sub

    ''' <summary>
    ''' Deletes the Startup shortcut made by Shortcut_Letrehoz. A missing shortcut is not an error,
    ''' because the file is only deleted after the existence check.
    ''' </summary>
    Public Sub Shortcut_Torol()

        '***************************************************************
        ' A most_emlekezteto.lnk törlése a Windows Indítópult-ból, ha létezik
        '***************************************************************

        Dim cStartup As String

        ' Errors such as a locked or protected file go to Hiba and are reported, not thrown.
        On Error GoTo Hiba

        cStartup = Environment.GetFolderPath(System.Environment.SpecialFolder.Startup)

        If System.IO.File.Exists(cStartup & "\most_emlekezteto.lnk") Then
            System.IO.File.Delete(cStartup & "\most_emlekezteto.lnk")
        End If

        Exit Sub

Hiba:
        HibaUz("A MOST Emlékeztető indító ikon törlése a Windows Inditópult-ból nem sikerült.", Err.GetException(), False, False, False, "")
        Exit Sub

    End Sub

    ''' <summary>
    ''' Programs under Program Files keep their txt files in LocalAppData\ZaldaVik MOST instead, so
    ''' they can be written per user. Both paths are lowered so the prefix test ignores case.
    ''' CreateDirectory does nothing if the folder exists.
    ''' </summary>
    Function GetTxtDataFilePath(ByVal cTxtFajlNeve As String) As String

        Dim cProgramFilesApp As String
        Dim cAppDataApp As String

        ' Only the program folder is tested, not the executable's full path.
        cProgramFilesApp = Application.StartupPath.ToLower

        'Amennyiben a program a ProgramFiles vagy ProgramFiles(x86) könyvtárban van, áttérünk a felhasználó AppData könyvtárába.
        If cProgramFilesApp.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles).ToLower) OrElse cProgramFilesApp.StartsWith(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86).ToLower) Then

            'A felhasználó LocalAppData könyvtárában a termék nevével létrehozott könyvtárat használjuk.
            cAppDataApp = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), cTermekMegnevezese)
            Directory.CreateDirectory(cAppDataApp)
            ' For example, with the program under Program Files this gives LocalAppData plus the
            ' product folder plus most_cegek.txt. With the program in D:\Apps it gives
            ' D:\Apps\most_cegek.txt.
            Return Path.Combine(cAppDataApp, cTxtFajlNeve)

        Else
            'Amennyiben a ProgramFiles-on kívül van az exe, akkor a program könyvtárában keressük a txt fájlt.
            Return Path.Combine(Application.StartupPath, cTxtFajlNeve)
        End If

    End Function

    ''' <summary>
    ''' Returns True only when the company file lists at least two companies. When an optional login
    ''' form is passed in, it also fills and shows that form's company picker.
    ''' </summary>
    Public Function TobbCegKezelese(Optional ByRef rFrm_Login As frm_Login = Nothing) As Boolean

        Dim i, k As Integer
        Dim cCegekTxtFajlNeve As String
        Dim r As StreamReader
        Dim cSor As String
        Dim sTC As sTobbCeg
        Dim aCegek() As String

        'most_cegek.txt -ben tároljuk hány cég van egy exe-hez.
        cCegekTxtFajlNeve = GetTxtDataFilePath("most_cegek.txt")

        ' aTobbCeg is reset so a list from an earlier call never survives. When the file is
        ' missing, the function returns False with aTobbCeg set to Nothing.
        TobbCegKezelese = False
        aTobbCeg = Nothing

        If System.IO.File.Exists(cCegekTxtFajlNeve) Then

            ' The file is read in the system default encoding, not as UTF-8.
            r = New System.IO.StreamReader(cCegekTxtFajlNeve, System.Text.Encoding.Default)

            ' The loop body runs before EndOfStream is first checked. For an empty file, ReadLine
            ' gives Nothing, Trim turns it into "", and the line is skipped.
            Do

                cSor = Trim(r.ReadLine())

                'Az üres és a # jellel kezdődő sorokat kihagyjuk.
                If cSor <> "" And SLeft(cSor, 1) <> "#" Then

                    'Feltöltjük a struktúrát.
                    sTC.cCegNeve = ""
                    ' sTC is a structure that is reused for every line, so each field is reset
                    ' here. The copy stored in the array at the end of the line does not change
                    ' later.
                    sTC.cAdatbazisNeve = ""
                    sTC.cFelhokod = ""
                    sTC.nSzerverPort = 5432
                    sTC.cSzerverNeve = ""

                    ' k counts commas: field 1 is the company name, field 2 the server and field 3
                    ' the database. Any further fields are ignored, and a value cannot contain a
                    ' comma. For example, "Office, db.local:5433, main" gives "Office", "
                    ' db.local:5433" and " main", and the spaces are trimmed later.
                    k = 1

                    For i = 0 To cSor.Length - 1

                        If cSor(i) <> "," Then
                            Select Case k
                                Case 1
                                    'Cégneve (itt a felhasználó által választható)
                                    sTC.cCegNeve &= cSor(i)
                                Case 2
                                    'A PostgreSQL szerver neve.
                                    sTC.cSzerverNeve &= cSor(i)
                                Case 3
                                    'A pgSQL adatbázis neve
                                    sTC.cAdatbazisNeve &= cSor(i)
                            End Select

                        Else
                            k += 1
                        End If

                    Next

                    'Ha van : (kettőspont), akkor alapértelmezéstől eltérő portot adtak meg.
                    aCegek = Split(sTC.cSzerverNeve, ":")
                    ' With the example above, the split gives " db.local" and "5433", so the port
                    ' becomes 5433. Without a colon, the port stays at 5432. Any parts after a
                    ' second colon are ignored.
                    If UBound(aCegek) > 0 Then
                        sTC.cSzerverNeve = aCegek(0)
                        sTC.nSzerverPort = Sval(aCegek(1))
                    End If

                    'Hozzáadjuk az új céget a céglistához.
                    If IsNothing(aTobbCeg) Then
                        ' The array grows by one element for each usable line.
                        ReDim aTobbCeg(0)
                    Else
                        ReDim Preserve aTobbCeg(UBound(aTobbCeg) + 1)
                    End If

                    aTobbCeg(UBound(aTobbCeg)) = sTC

                End If

            Loop Until r.EndOfStream

            r.Close()

            'Ha legfeljebb egy cég van, nincs mit választani.
            If IsNothing(aTobbCeg) Then Return False
            ' With exactly one company, the function returns False, but aTobbCeg still holds that
            ' single entry for other code to use.
            If UBound(aTobbCeg) = 0 Then Return False

            TobbCegKezelese = True

            'A mezők tisztítása
            For i = 0 To UBound(aTobbCeg)

                aTobbCeg(i).cAdatbazisNeve = Trim(aTobbCeg(i).cAdatbazisNeve)
                aTobbCeg(i).cCegNeve = Trim(aTobbCeg(i).cCegNeve)
                aTobbCeg(i).cFelhokod = Trim(aTobbCeg(i).cFelhokod)
                ' cFelhokod is never read from the file. It stays empty unless the line had no
                ' database field, in which case the next line copies the server name into it.
                aTobbCeg(i).cSzerverNeve = Trim(aTobbCeg(i).cSzerverNeve)

                'Kompatibilitási verzió, ahol nincs adatbázis neve, csak egy mező: szervernév.
                If aTobbCeg(i).cAdatbazisNeve = "" Then aTobbCeg(i).cFelhokod = aTobbCeg(i).cSzerverNeve

            Next

            'Feltöltjük a bejelentkező form céglistáját.
            If Not IsNothing(rFrm_Login) Then

                ' Items are added in array order, so the list's SelectedIndex is also the index
                ' into aTobbCeg.
                For i = 0 To UBound(aTobbCeg)
                    rFrm_Login.lst_Cegek.Items.Add(aTobbCeg(i).cCegNeve)
                Next

                ' The company group box is placed exactly over the tab control. The tab control is
                ' disabled so a company must be chosen first.
                rFrm_Login.grp_TobbCeg.Location = rFrm_Login.TabControl1.Location
                rFrm_Login.grp_TobbCeg.Size = rFrm_Login.TabControl1.Size
                rFrm_Login.TabControl1.Enabled = False
                rFrm_Login.grp_TobbCeg.Visible = True

                rFrm_Login.lst_Cegek.Focus()
                ' The first company is preselected after the list gets focus, so the picker always
                ' has a selection.
                rFrm_Login.lst_Cegek.SelectedIndex = 0

            End If

        End If

    End Function

    Public Function Most_EmlekeztetoExe() As String

        ' The reminder exe is expected beside this one. For example C:\App\MOST.EXE becomes
        ' C:\App\most_emlekezteto.exe. The name is matched regardless of case, and any other exe
        ' name is returned unchanged.
        Most_EmlekeztetoExe = Application.ExecutablePath
        ' Replace without a compare argument is case-sensitive, so only an upper-case ".EXE" is
        ' rewritten here.
        Most_EmlekeztetoExe = Replace(Most_EmlekeztetoExe, ".EXE", ".exe")
        Most_EmlekeztetoExe = Replace(Most_EmlekeztetoExe, "most.exe", "most_emlekezteto.exe", , , CompareMethod.Text)

    End Function

    ''' <summary>
    ''' Opens a grid form for the query. The print button shows only when a print callback is given.
    ''' One flag sets both the grid's date-with-time display and the date filter's time handling. In
    ''' full-screen mode the form is resizable and opened through ShowForm with the main form.
    ''' Otherwise it is a fixed-border modal dialog that blocks until it is closed.
    ''' </summary>
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining Or Runtime.CompilerServices.MethodImplOptions.NoOptimization)>
    Public Sub SqlMutat(ByVal cSQL As String, ByVal cCim As String, Optional ByVal lTeljesKepernyo As Boolean = False, Optional ByVal lDatumotIdovelIrjaKi_param As Boolean = False, Optional ByVal cTablaNeveCounthoz As String = "", Optional ByVal cDatumSzureshezHasznaltMezoNeve As String = "", Optional ByVal NyomtatasFuggveny As Action(Of Integer) = Nothing)

        Dim fSQLTabla As frm_x_datagridview

        fSQLTabla = New frm_x_datagridview()

        fSQLTabla.NyomtatasFuggveny = NyomtatasFuggveny
        fSQLTabla.cmd_Nyomtat.Visible = Not IsNothing(NyomtatasFuggveny)
        fSQLTabla.Text = cCim

        fSQLTabla.cSQL = cSQL
        fSQLTabla.cTablaNeveCounthoz = cTablaNeveCounthoz
        fSQLTabla.Usr_datagridview1.lDatumotIdovelIrjaKi = lDatumotIdovelIrjaKi_param
        fSQLTabla.Usr_DatumTolIg1.DatumotIdovelKezelje = lDatumotIdovelIrjaKi_param
        fSQLTabla.cDatumSzureshezHasznaltMezoNeve = cDatumSzureshezHasznaltMezoNeve

        If lTeljesKepernyo Then

            fSQLTabla.FormBorderStyle = FormBorderStyle.Sizable
            fSQLTabla.MinimizeBox = True
            fSQLTabla.MaximizeBox = True

            ShowForm(fSQLTabla, frm_Main_ref.ToolTip1, frm_Main_ref, Nothing, False, True)

        Else

            fSQLTabla.FormBorderStyle = FormBorderStyle.FixedSingle
            fSQLTabla.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' F1 opens the online help for the form that raised the event. The sender must be a Form, or
    ''' the CType cast throws.
    ''' </summary>
    Private Sub frm_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            OnlineSugo(CType(sender, Form), Nothing, "")
        End If
    End Sub

    ''' <summary>
    ''' The result is True unless an error reaches ErrorHandler, which reports it with HibaUz and
    ''' returns False.
    ''' </summary>
    Function w_pt_AdoAzonositoEllenorzes() As Boolean

        On Error GoTo ErrorHandler

        w_pt_AdoAzonositoEllenorzes = True

        Exit Function

ErrorHandler:
        HibaUz("Webes lekérés nem sikerült!", Err.GetException(), False, False, False, "")
        w_pt_AdoAzonositoEllenorzes = False

    End Function

    ''' <summary>
    ''' Elektronikus számla aláírása
    ''' </summary>
    ''' <param name="cPdfFileNeve">Számla/szállítólevél PDF fájljának a neve</param>
    ''' <param name="nPt_m_bizonylat_fej_id">Számla/szállítólevél azonosítója</param>
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining Or Runtime.CompilerServices.MethodImplOptions.NoOptimization)>
    Function w_pt_SzamlaAlairas(ByVal cPdfFileNeve As String, ByVal nPt_m_bizonylat_fej_id As Integer) As Boolean

        On Error GoTo ErrorHandler

        Exit Function
' Errors are reported with HibaUz, and the function then returns False.
ErrorHandler:
        HibaUz("Elektronikus számla aláírása és időbélyegzése NEM sikerült!", Err.GetException(), False, False, False, "")
        w_pt_SzamlaAlairas = False

    End Function

    ''' <summary>
    ''' Makes sure the customer's billing and mailing country, settlement and postcode each exist as
    ''' a row in pt_t_telepules, inserting a row only when no match is found.
    ''' </summary>
    Public Sub TelepulesTorzsAktualizalUgyfelAlapjan(ByVal nPt_t_ugyfel_id As Integer)

        Dim r As DataTable, r2 As DataTable

        r = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE id=" & nPt_t_ugyfel_id, False, Nothing)

        ' If the customer id is unknown, nothing happens.
        If r.Rows.Count = 1 Then

            r2 = SQL.Sql2DataTable("SELECT * FROM pt_t_telepules WHERE [Ország]='" & SqlT(r.Rows(0)("Számlázási ország"), -1, -1) & "' AND [Település neve]='" & SqlT(r.Rows(0)("Számlázási település"), -1, -1) & "' AND [Irányítószám]='" & SqlT(r.Rows(0)("Számlázási irányítószám"), -1, -1) & "' LIMIT 1", False, Nothing)

            ' If any of the six address fields is empty, the method exits without inserting
            ' anything. This applies even when only the mailing address is incomplete.
            If Strim(r.Rows(0)("Számlázási ország"), "", False) = "" Then Exit Sub
            If Strim(r.Rows(0)("Számlázási település"), "", False) = "" Then Exit Sub
            If Strim(r.Rows(0)("Számlázási irányítószám"), "", False) = "" Then Exit Sub

            If Strim(r.Rows(0)("Postázási ország"), "", False) = "" Then Exit Sub
            If Strim(r.Rows(0)("Postázási település"), "", False) = "" Then Exit Sub
            If Strim(r.Rows(0)("Postázási irányítószám"), "", False) = "" Then Exit Sub

            If r2.Rows.Count = 0 Then

                SQL.Sql2Execute("INSERT INTO pt_t_telepules SET [Ország]='" & SqlT(r.Rows(0)("Számlázási ország"), -1, -1) & "',[Település neve]='" & SqlT(r.Rows(0)("Számlázási település"), -1, -1) & "',[Irányítószám]='" & SqlT(r.Rows(0)("Számlázási irányítószám"), -1, -1) & "'", False, -1, True, 60, -1, "", "id")

            End If

            ' The mailing address is looked up again only after the billing insert. If both
            ' addresses are the same, the row just added is found, so no duplicate is inserted.
            r2 = SQL.Sql2DataTable("SELECT * FROM pt_t_telepules WHERE [Ország]='" & SqlT(r.Rows(0)("Postázási ország"), -1, -1) & "' AND [Település neve]='" & SqlT(r.Rows(0)("Postázási település"), -1, -1) & "' AND [Irányítószám]='" & SqlT(r.Rows(0)("Postázási irányítószám"), -1, -1) & "' LIMIT 1", False, Nothing)

            If r2.Rows.Count = 0 Then

                SQL.Sql2Execute("INSERT INTO pt_t_telepules SET [Ország]='" & SqlT(r.Rows(0)("Postázási ország"), -1, -1) & "',[Település neve]='" & SqlT(r.Rows(0)("Postázási település"), -1, -1) & "',[Irányítószám]='" & SqlT(r.Rows(0)("Postázási irányítószám"), -1, -1) & "'", False, -1, True, 60, -1, "", "id")

            End If

        End If

    End Sub

    ''' <summary>
    ''' Packs red into the low byte, green into the middle byte and blue into the high byte, the
    ''' Win32 COLORREF layout, and drops alpha. For example, R=255, G=128, B=0 gives 33023.
    ''' </summary>
    Public Function Color2Integer(ByVal cColor As Color) As Integer
        Return cColor.B * 65536 + cColor.G * 256 + cColor.R
    End Function

    Public Function Integer2Color(ByVal intColor As Integer) As Color
        ' This reverses Color2Integer: 33023 gives R=255, G=128, B=0. Color.FromArgb with three
        ' values returns a fully opaque color.
        Dim R As Integer = (intColor \ 1) And 255
        Dim G As Integer = (intColor \ 256) And 255
        Dim B As Integer = (intColor \ 65536) And 255
        Return Color.FromArgb(R, G, B)
    End Function

End Module
