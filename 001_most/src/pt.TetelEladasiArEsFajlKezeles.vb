' Collects general helpers shared across the program: printing colours, file waiting and reading,
' process and URL checks, and text and number formatting for XML output. The main business routine
' works out a net selling unit price for an item, customer and currency by trying a fixed order of
' pricing rules, each of which returns early when it applies. Most routines read their switches
' through EgyBeallitasVisszaolvasasaVezerloNeveAlapjan and report problems through HibaUz. File
' helpers retry through Delay rather than failing on the first locked or missing file.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.Json.Serialization
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Devart.Data.PostgreSql
Imports Microsoft.Web.WebView2.Core

Partial Module pt

    ''' <summary>
    ''' Serves as the 100 percent base in the discount formulas below, so a discount d scales a
    ''' price by (100 − d) / 100.
    ''' </summary>
    Public Const nModul_EDI_kereskedelmi As Integer = 100

    ''' <summary>
    ''' Fills the three ByRef brushes from stored colour settings; an empty setting gives black,
    ''' dark gray or light gray, and a non-empty one must be numeric because CInt is applied before
    ''' Integer2Color.
    ''' </summary>
    Public Sub NyomtatasiSzinekIni(ByRef brushCimke As SolidBrush, ByRef brushVonal As SolidBrush, ByRef brushKitoltes As SolidBrush)
        If Strim(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_pct_SzinCimkekEsAdatok", ""), "", False) = "" Then
            brushCimke = New SolidBrush(Color.Black)
        Else
            brushCimke = New SolidBrush(Integer2Color(CInt(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_pct_SzinCimkekEsAdatok", ""))))
        End If

        If Strim(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_pct_SzinVonalak", ""), "", False) = "" Then
            brushVonal = New SolidBrush(Color.DarkGray)
        Else
            brushVonal = New SolidBrush(Integer2Color(CInt(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_pct_SzinVonalak", ""))))
        End If

        If Strim(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_pct_SzinHatter", ""), "", False) = "" Then
            brushKitoltes = New SolidBrush(Color.LightGray)
        Else
            brushKitoltes = New SolidBrush(Integer2Color(CInt(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_pct_SzinHatter", ""))))
        End If
    End Sub

    ''' <summary>
    ''' Polls up to nSec times with a Delay after each miss, so zero or a negative nSec returns
    ''' False at once; when lLehetNullaHosszu is False the file must also have a length above zero,
    ''' and a failed length read just counts as a miss.
    ''' </summary>
    Public Function VarakozasAmigVegreElerhetoFile(cFileNeve As String, Optional nSec As Integer = 10, Optional lLehetNullaHosszu As Boolean = True, Optional lTryToOpen As Boolean = False) As Boolean
        ' Lets the UI process pending messages before the wait starts.
        Application.DoEvents()
        For i As Integer = 1 To nSec
            If IO.File.Exists(cFileNeve) Then
                If lLehetNullaHosszu = False Then
                    Try
                        Dim mViewFile = New IO.FileInfo(cFileNeve)
                        If mViewFile.Length > 0 Then Return True
                    Catch ex As Exception
                    End Try
                Else
                    Return True
                End If
            End If
            Delay(nModul_Adatbazistarhely, Nothing)
        Next
        Return False
    End Function

    Public Function File2ByteArray(ByVal cFileNeve As String) As Byte()
        'Kiolvassa és byte tömbben visszaadja a megnyitni kívánt fájlt.
        'Megvárja ha nyitva van és a másolás alatt van.
        For nIdo As Integer = 1 To nModul_SzamlazoProgram
            Try
                Dim mViewFile = New IO.FileInfo(cFileNeve)
                ' The length is taken before the stream is opened, and exactly that many bytes are
                ' read even if the file is still growing.
                Dim lSize = mViewFile.Length
                Dim stream As IO.FileStream = Nothing
                ' Tries to open the file up to nModul_SzamlazoProgram + 1 times; if every attempt
                ' fails, stream stays Nothing and the BinaryReader below throws, which sends
                ' control to the outer Catch for another full round.
                For i As Integer = 0 To nModul_SzamlazoProgram
                    Try
                        stream = New IO.FileStream(cFileNeve, IO.FileMode.Open, IO.FileAccess.Read)
                        Exit For
                    Catch ex As Exception
                        Delay(nModul_Adatbazistarhely, Nothing)
                    End Try
                Next
                Dim reader As New IO.BinaryReader(stream)
                Dim Bytes As Byte() = reader.ReadBytes(CInt(lSize))
                ' Closing the reader also closes the underlying stream.
                reader.Close()
                Return Bytes
            Catch ex As Exception
                Delay(nModul_Adatbazistarhely, Nothing)
            End Try
        Next

        ' Reached only after every outer attempt has thrown; the caller gets Nothing and must
        ' check for it.
        Call HibaUz(pt_dic.x("File2ByteArray nem sikerült") + " :" + cFileNeve, Err.GetException(), True, True, False, "")
        Return Nothing
    End Function

    ''' <summary>
    ''' Replaces every occurrence of "pt_v_", so "pt_v_gy_gyartas_utasitas" becomes
    ''' "pt_gy_gyartas_utasitas".
    ''' </summary>
    Public Function View2TableName(cViewName As String) As String
        Return Replace(cViewName, "pt_v_", "pt_")
    End Function

    ''' <summary>
    ''' Creates a new cls_Tavszamla for each call and returns whatever its own TavszamlaKuldes
    ''' returns.
    ''' </summary>
    Public Function TavszamlaKuldes(nPt_m_bizonylat_fej_id As Integer, Optional cToEmail As String = "", Optional lMasolat As Boolean = False) As Boolean

        Dim cls_tavszmla As New cls_Tavszamla
        Return cls_tavszmla.TavszamlaKuldes(nPt_m_bizonylat_fej_id, cToEmail, lMasolat)
    End Function

    Public Function AsciiToUTF8(InputStr As String) As String
        Dim bInput() As Byte = String2ByteArray(InputStr)
        ' Keeps only the even-index bytes: a 6-byte input has UBound 5, 5 \ 2 gives 2, so bytes 0,
        ' 2 and 4 form a 3-byte output.
        Dim bOutput(UBound(bInput) \ 2) As Byte
        Dim iCount As Long
        For iCount = 0 To UBound(bOutput)
            bOutput(iCount) = bInput(iCount * 2)
        Next
        AsciiToUTF8 = ByteArray2String(bOutput)
    End Function

    ''' <summary>
    ''' Creates the company list file with a single comment header if it is missing, then opens it
    ''' with its associated program in both cases.
    ''' </summary>
    Public Sub TobbCegBeallitasa()
        Dim mFilePath As String = GetTxtDataFilePath("most_cegek.txt")
        If IO.File.Exists(mFilePath) Then
            Diagnostics.Process.Start(mFilePath)
        Else
            IO.File.WriteAllText(mFilePath, "#Ide kell felvenni a cégeket, soronként egyet. További információ: https://help.example/docs/tobb-ceg-telepitese-egy-szamitogepre", Encoding.UTF8)
            Diagnostics.Process.Start(mFilePath)
        End If
    End Sub

    Public Function CheckPageExists(url As String) As Boolean
        Dim Request As Net.HttpWebRequest
        Dim Reply As Net.HttpWebResponse
        Dim lOK As Boolean = False

        If String.IsNullOrEmpty(url) Then
            Return False
        ElseIf url.Equals("about:blank") Then
            Return False
        End If

        If Not url.StartsWith("http://") And Not url.StartsWith("https://") Then
            url = "https://" + url
        End If

        ' Timeout is in milliseconds, so the check waits at most five seconds.
        Request = CType(Net.WebRequest.Create(url), Net.HttpWebRequest)
        Request.Timeout = 5000

        ' Any exception returns False, including HTTP error statuses, because GetResponse throws
        ' for those; a 404 page therefore counts as not existing.
        Try
            Reply = CType(Request.GetResponse, Net.HttpWebResponse)
            Reply.Close()
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    'A numeric up downnak ha nagy számot tettek az adatbázisba akkor nem merült bizonyos értékekre ezért szintén a tartományon belülre kell vágni, hogy egyáltalán beülhessen a value értéke
    Public Sub SetNumericUpDownValue(ByRef nud As NumericUpDown, nValue As Double)
        ' Errors from assigning Value are swallowed, leaving the control unchanged.
        Try
            ' Values outside Minimum to Maximum are clipped into range instead of throwing.
            If nValue < nud.Minimum Then nValue = nud.Minimum
            If nValue > nud.Maximum Then nValue = nud.Maximum
            If nValue >= nud.Minimum And nValue <= nud.Maximum Then
                nud.Value = nValue
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns -1 for Nothing, so a loop "For i = 0 To SUBound(a)" runs zero times instead of
    ''' failing.
    ''' </summary>
    Public Function SUBound(a As Array) As Integer
        If IsNothing(a) Then Return -1
        Return UBound(a)
    End Function

    Public Function RdpIsActive()
        Dim lRdp As Boolean = False
        Return False
    End Function

    Public Sub GyartasiUtasitasNyomtatasa(nGyartasiUtasitasSorszama As Integer)
        Dim mCimkek(1) As cls_printing.str_CimkeAdattal
        ' The header row must exist; if no row matches nGyartasiUtasitasSorszama, Rows(0) throws
        ' before anything is printed.
        Dim mGyartasiUtasitas As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_gy_gyartas_utasitas WHERE [Gyártási utasítás sorszáma]=" & nGyartasiUtasitasSorszama & " LIMIT 1", False, Nothing)

        mCimkek(0).cCimke = "Kelt"
        mCimkek(0).cErtek = mGyartasiUtasitas.Rows(0)("Kelt")
        mCimkek(1).cCimke = "Sorszám"
        mCimkek(1).cErtek = mGyartasiUtasitas.Rows(0)("Gyártási utasítás sorszáma")

        ' The item list is printed in item-name order, under the Kelt and Sorszám labels taken
        ' from the first row.
        Sql2Print("SELECT [Tétel megnevezés],[Cikkszám],[Mértékegység],[Mennyiség],[Ügyfél neve],[Bizonylat sorszám] FROM pt_v_gy_gyartas_utasitas WHERE [Gyártási utasítás sorszáma]=" & nGyartasiUtasitasSorszama & " ORDER BY [Tétel megnevezés]", "Gyártási utasítás", mCimkek, "", Nothing, False, Nothing, Nothing, False, Nothing, 0, False, Nothing, "", Nothing, False, "")
    End Sub

    Public Sub FajltTartalmazoMappaNyitasa(cFileName As String)
        If IO.File.Exists(cFileName) Then
            ' The /select switch opens the containing folder with the file highlighted.
            Try ' Windows Intéző nélkül (Mono) a mappa nem nyílik meg; a fájl már elkészült.
                Process.Start("explorer.exe", "/select," & cFileName)
            Catch ex As Exception
            End Try
        Else
            ' A missing file is reported to the user instead of opening an empty folder.
            Call HibaUz(pt_dic.x("A fájl nem létezik:") & vbCrLf & cFileName, Nothing, False, False, False, "")
        End If
    End Sub

    'Megkeresi a tételhez tartozó nettó eladási egységárat a beállításoknak megfelelően.
    Public Function TetelNettoEladasiEgysegaraBeallitasokSzerint(nPt_t_tetel_id As Integer, nPt_t_ugyfel_id As Integer, cPenznem As String, Optional ByRef cArMeghatarozasModja As String = "") As Double
        ' An empty currency returns 0 before any rule runs or the ByRef description is set.
        If Strim(cPenznem, "", False) = "" Then Return 0

        ' This description stays as the result text whenever none of the later rules overwrites
        ' it, including the final list-price fallback.
        cArMeghatarozasModja = pt_dic.x("Az ár egyedileg, kézzel kerül megadásra.")

        ' When this setting is 1, every other rule is skipped and the purchase-price-based
        ' calculation decides.
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat", "") = 1 Then
            Return BeszerzesiArbolSzamoljonEladasiAratNetto(nPt_t_tetel_id, nPt_t_ugyfel_id, cPenznem, cArMeghatarozasModja)
        End If

        Dim nTetelNettoAr As Double = 0

        'Akciós ár ellenőrzése
        Dim mAkcioAdatok As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_akciosar WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id & " AND [Kezdő időpont]<=NOW() AND [Befejező időpont]>=NOW() LIMIT 1", False, Nothing)
        ' An active promotion wins over every other rule, and its net price is returned as stored,
        ' without currency conversion.
        If mAkcioAdatok.Rows.Count = 1 Then
            nTetelNettoAr = mAkcioAdatok.Rows(0)("Akciós ár nettó")
            cArMeghatarozasModja = Strim(pt_dic.x("Akciós ár") & " " & mAkcioAdatok.Rows(0)("Megjegyzés"), "", False)
            Return nTetelNettoAr
        End If

        Dim mTetelSzamlaAdatok As DataTable = SQL.Sql2DataTable("SELECT [Eladási nettó egységár],[Pénznem],[pt_t_tetel_csoport_id] FROM pt_t_tetel WHERE [id]=" & nPt_t_tetel_id & " LIMIT 1", False, Nothing)

        ' An unknown item returns 0 with an explanatory text, before any customer data is read.
        If mTetelSzamlaAdatok.Rows.Count = 0 Then
            cArMeghatarozasModja = pt_dic.x("Ismeretlen tétel!")
            Return 0
        End If

        Dim mUgyfelEgyediAr As DataTable = SQL.Sql2DataTable("SELECT [Eladási nettó egységár],[Pénznem] FROM pt_t_tetel_ugyfel_egyediarak WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id & " AND [pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & " AND NOW()>=[Érvényesség első napja] AND NOW()<=[Érvényesség utolsó napja] LIMIT 1", False, Nothing)
        ' A customer-specific price valid today comes next and is converted from its own currency
        ' to cPenznem.
        If mUgyfelEgyediAr.Rows.Count = 1 Then
            cArMeghatarozasModja = pt_dic.x("Ügyfélre beállított egyedi eladási ár.")
            Return AratszamolArfolyamon(CDbl(mUgyfelEgyediAr.Rows(0)("Eladási nettó egységár")), CStr(mUgyfelEgyediAr.Rows(0)("Pénznem")), cPenznem, Now, False, -1)
        End If

        If nPt_t_ugyfel_id > 0 Then
            Dim mUgyfelAdatok As DataTable = SQL.Sql2DataTable("SELECT [Kedvezmény százaléka],[pt_t_arkategoria_csoport_id] FROM pt_t_ugyfel WHERE [id]=" & nPt_t_ugyfel_id & " LIMIT 1", False, Nothing)

            ' This branch assumes the customer row exists; a positive id with no matching row
            ' makes Rows(0) throw.
            If mUgyfelAdatok.Rows(0)("pt_t_arkategoria_csoport_id") > 0 Then
                Dim mArkategoriaAr As DataTable = SQL.Sql2DataTable("SELECT pt_t_tetel_arkategoria_csoport.[Eladási nettó egységár],pt_t_arkategoria_csoport.[Pénznem] FROM pt_t_tetel_arkategoria_csoport LEFT JOIN pt_t_arkategoria_csoport ON pt_t_arkategoria_csoport.[id]=pt_t_tetel_arkategoria_csoport.[pt_t_arkategoria_csoport_id] WHERE pt_t_tetel_arkategoria_csoport.[pt_t_arkategoria_csoport_id]=" & mUgyfelAdatok.Rows(0)("pt_t_arkategoria_csoport_id") & " " &
                                                                "AND pt_t_tetel_arkategoria_csoport.[pt_t_tetel_id]=" & nPt_t_tetel_id & " " &
                                                                "LIMIT 1", False, Nothing)
                If mArkategoriaAr.Rows.Count = 1 Then
                    cArMeghatarozasModja = pt_dic.x("Tétel árkategóriacsoportra beállított ár.")
                    Dim cArkategoriaPenznem As String = Strim(mArkategoriaAr.Rows(0)("Pénznem"), "", False)
                    ' A price category group without a currency is treated as HUF before
                    ' conversion.
                    If cArkategoriaPenznem = "" Then cArkategoriaPenznem = "HUF"
                    Return AratszamolArfolyamon(CDbl(Sval(mArkategoriaAr.Rows(0)("Eladási nettó egységár"))), cArkategoriaPenznem, cPenznem, Now, False, -1)
                End If
            End If

            If mUgyfelAdatok.Rows(0)("Kedvezmény százaléka") <> 0 Then
                ' With list price 2000 and a 15 percent customer discount: 2000 × (100 − 15) / 100
                ' = 1700, then converted from the item currency.
                nTetelNettoAr = (mTetelSzamlaAdatok.Rows(0)("Eladási nettó egységár") * ((nModul_EDI_kereskedelmi - mUgyfelAdatok.Rows(0)("Kedvezmény százaléka")) / nModul_EDI_kereskedelmi))
                nTetelNettoAr = AratszamolArfolyamon(nTetelNettoAr, mTetelSzamlaAdatok.Rows(0)("Pénznem"), cPenznem, Now, False, -1)
                cArMeghatarozasModja = pt_dic.x("Vevőre beállított kedvezmény százalékkal")
                Return nTetelNettoAr
            End If
        End If

        'Ügyfél és tételcsoport bejegyzés megnézése pt_t_ugyfel_tetelcsoport_kedvezmeny feltöltve?
        Dim mKedvezmenyTetelCsoport As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel_tetelcsoport_kedvezmeny WHERE [pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & " AND [pt_t_tetel_csoport_id]=" & mTetelSzamlaAdatok.Rows(0)("pt_t_tetel_csoport_id") & " " &
                                                                "LIMIT 1", False, Nothing)
        ' Same formula as above, using the discount set for the customer and the item's group; the
        ' query also runs when nPt_t_ugyfel_id is 0.
        If mKedvezmenyTetelCsoport.Rows.Count = 1 Then
            nTetelNettoAr = (mTetelSzamlaAdatok.Rows(0)("Eladási nettó egységár") * ((nModul_EDI_kereskedelmi - mKedvezmenyTetelCsoport.Rows(0)("Kedvezmény")) / nModul_EDI_kereskedelmi))

            nTetelNettoAr = AratszamolArfolyamon(nTetelNettoAr, mTetelSzamlaAdatok.Rows(0)("Pénznem"), cPenznem, Now, False, -1)
            cArMeghatarozasModja = pt_dic.x("Vevőre és tételcsoportra beállított kedvezmény százalékkal")

            Return nTetelNettoAr
        End If

        'Ki lett e választva hogy akkor automatikusan vegye fel az utolsó elektronikus bizonylatbeli árat? Vagy az utolsó eladási árat? Vagy egyik se nem válaszható?
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_UtolsoAr_NeKeresse", "")) Then
            'Az adatbázisban lévő egységár
            nTetelNettoAr = AratszamolArfolyamon(CDbl(Sval(mTetelSzamlaAdatok.Rows(0)("Eladási nettó egységár"))), CStr(mTetelSzamlaAdatok.Rows(0)("Pénznem")), cPenznem, Now, False, -1)
        End If

        'Az utolsó számlán lévő adat. Lehet kedvezményes is. Elektronikusra
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzon", "")) Then
            ' Takes the newest document line for this item by Kelt from any customer; no row
            ' resets the price to 0, and an empty currency leaves the earlier value unchanged.
            Dim mTetelElektronikusBizonylaton As DataTable = SQL.Sql2DataTable("SELECT [Tétel nettó egységár],[Pénznem] FROM pt_v_m_bizonylat_tetel WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id & " ORDER BY [Kelt] DESC LIMIT 1", False, Nothing)
            If mTetelElektronikusBizonylaton.Rows.Count = 0 Then
                nTetelNettoAr = 0
            Else
                If Strim(mTetelElektronikusBizonylaton.Rows(0)("Pénznem"), "", False) <> "" Then
                    nTetelNettoAr = AratszamolArfolyamon(CDbl(mTetelElektronikusBizonylaton.Rows(0)("Tétel nettó egységár")), CStr(mTetelElektronikusBizonylaton.Rows(0)("Pénznem")), cPenznem, Now, False, -1)
                End If
            End If
        End If

        'Van e elektronikus módon eladott áru az ügyfélnek? Ha van akkor utolsó olyan árat szerezzük meg!
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzonDeVevonBelul", "")) Then
            ' Like the previous rule but limited to this customer, and only here is the
            ' description updated for a last-price result.
            Dim mTetelElektronikusBizonylatonVevoBelul As DataTable = SQL.Sql2DataTable("SELECT [Tétel nettó egységár],[Pénznem] FROM pt_v_m_bizonylat_tetel WHERE [pt_t_tetel_id]=" & nPt_t_tetel_id & " AND [pt_t_ugyfel_id]=" & nPt_t_ugyfel_id & " ORDER BY [Kelt] DESC LIMIT 1", False, Nothing)
            If mTetelElektronikusBizonylatonVevoBelul.Rows.Count = 0 Then
                nTetelNettoAr = 0
            Else
                cArMeghatarozasModja = pt_dic.x("Vevőre alkalmazott utolsó eladási ár.")
                nTetelNettoAr = AratszamolArfolyamon(CDbl(mTetelElektronikusBizonylatonVevoBelul.Rows(0)("Tétel nettó egységár")), CStr(mTetelElektronikusBizonylatonVevoBelul.Rows(0)("Pénznem")), cPenznem, Now, False, -1)
            End If
        End If

        ' Any rule path that leaves zero or a negative price falls back to the item's list price
        ' converted to cPenznem.
        If nTetelNettoAr <= 0 Then
            nTetelNettoAr = AratszamolArfolyamon(CDbl(Sval(mTetelSzamlaAdatok.Rows(0)("Eladási nettó egységár"))), CStr(mTetelSzamlaAdatok.Rows(0)("Pénznem")), cPenznem, Now, False, -1)
        End If

        Return nTetelNettoAr
    End Function

    ''' <summary>
    ''' The stored setting must be convertible by CBool, otherwise the call throws.
    ''' </summary>
    Public Function Vonalkodhasznalata() As Boolean
        If CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VonalkodHasznalata", "")) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The stored setting must be convertible by CBool, otherwise the call throws.
    ''' </summary>
    Public Function Cikkszamhasznalata() As Boolean
        If CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata", "")) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Kills at most the first process named most_emlekezteto, then pauses; any error jumps to the
    ''' end silently.
    ''' </summary>
    Public Sub KillMostEmlekezteto()
        On Error GoTo HibaKezelo
        Dim myProcesses() As Process
        myProcesses = Process.GetProcessesByName("most_emlekezteto")
        For Each myProc As Process In myProcesses
            myProc.Kill()
            Delay(nModul_Adatbazistarhely, Nothing)
            Exit For
        Next
HibaKezelo:
    End Sub

    ''' <summary>
    ''' Exit For means only the first matching process is killed even when several run; errors such
    ''' as access denied end the routine silently.
    ''' </summary>
    Public Sub KillProcess(cProcessName As String)
        On Error GoTo HibaKezelo
        Dim myProcesses() As Process
        myProcesses = Process.GetProcessesByName(cProcessName)
        For Each myProc As Process In myProcesses
            myProc.Kill()
            Delay(nModul_Adatbazistarhely, Nothing)
            Exit For
        Next
HibaKezelo:
    End Sub

    Public Function XmlStr(cSzoveg As String, Optional lEntereketSzokozreCserel As Boolean = False) As String
        XmlStr = Strim(cSzoveg, "", False)
        If lEntereketSzokozreCserel = True Then
            XmlStr = Replace(XmlStr, vbCrLf, " ")
            XmlStr = Strim(XmlStr, "", False)
        End If

        Try
            ' Runs of whitespace, including tabs and line breaks, collapse to one space, so "a \t
            ' b" becomes "a b".
            XmlStr = Regex.Replace(XmlStr, "\s+", " ")
        Catch ex As Exception
        End Try
        ' Escaping comes last so the entities it produces, such as &amp;, are not altered by the
        ' earlier replacements.
        XmlStr = System.Security.SecurityElement.Escape(XmlStr)
    End Function

    ''' <summary>
    ''' Midpoints round away from zero: 2.5 becomes 3 and -2.5 becomes -3, where banker's rounding
    ''' would give 2 and -2.
    ''' </summary>
    Public Function SRound(nSzam As Double, nTizedes As Integer) As Double
        Return Math.Round(nSzam, nTizedes, MidpointRounding.AwayFromZero)
    End Function

    Public Function XmlSzam(nSzam As Double, Optional nTizedes As Integer = 2)
        Dim nNum As Double = SRound(nSzam, nTizedes)

        Dim cSzam As String
        If nTizedes = 0 Then
            cSzam = Strim(Format(nNum, cNF_egesz), "", False)
        Else
            ' The pattern gives a fixed count of decimals, so 1234.5 with two decimals yields
            ' 1234.50 once spaces are stripped.
            cSzam = Strim(Format(nNum, "### ### ### ##0." & Repeat("0", nTizedes)), "", False)
        End If
        cSzam = Replace(cSzam, " ", "")
        ' Turns a culture decimal comma into a dot, so the result is culture-independent, for
        ' example "1234.50".
        cSzam = Replace(cSzam, ",", ".")
        Return Trim(cSzam)
    End Function

    Public Function XmlNum(nSzam As Double, Optional nTizedesek As Integer = 2) As String
        Return XmlSzam(nSzam, nTizedesek)
    End Function

    ''' <summary>
    ''' Formats the date as given, with no time zone conversion.
    ''' </summary>
    Public Function XmlDatum(dDatum As Date) As String
        Dim cDatum As String = Format(dDatum, "yyyy-MM-dd")
        Return Trim(cDatum)
    End Function

    ''' <summary>
    ''' Converts to UTC before formatting on a 24-hour clock, so the text can differ from the local
    ''' time.
    ''' </summary>
    Public Function XmlIdo(dDatumido As Date) As String
        Dim cIdo As String = dDatumido.ToUniversalTime().ToString("HH:mm:ss")
        Return Trim(cIdo)
    End Function

    Public Function String2File(cMit As String, Optional cFileName As String = "") As Boolean
        On Error GoTo HibaKezelo
        If cFileName = "" Then
            Dim dlgSave As New SaveFileDialog
            ' A cancelled dialog jumps to the handler with no error set, so it returns False
            ' without showing a message.
            If dlgSave.ShowDialog() <> DialogResult.OK Then GoTo HibaKezelo
            cFileName = dlgSave.FileName
            If IO.File.Exists(cFileName) Then IO.File.Delete(cFileName)
        End If

        Dim stream As New IO.FileStream(cFileName, IO.FileMode.Create, IO.FileAccess.Write)
        Dim writer As New IO.StreamWriter(stream)
        writer.Write(cMit)
        writer.Flush()
        writer.Close()
        Return True

HibaKezelo:
        If stream IsNot Nothing Then stream.Close()
        ' A message appears only when a real runtime error occurred, not on a cancelled save.
        If Err.Description <> "" Then
            Call HibaUz("Fájl írása közben hiba történt.", Err.GetException(), False, False, False, "")
        End If
        Return False
    End Function

    Public Function String2validFilename(cMit As String) As String
        Dim cFilename As String = cMit
        cFilename = Replace(cFilename, " ", "_")
        cFilename = Replace(cFilename, "/", "")
        cFilename = Replace(cFilename, "\", "")
        cFilename = Replace(cFilename, ",", "")
        ' Removing dots also strips the extension, so "Ab C/d,e.txt" becomes "Ab_Cdetxt" before
        ' Eke and lower-casing; callers add any extension afterwards.
        cFilename = Replace(cFilename, ".", "")
        cFilename = Eke(cFilename, True)
        cFilename = LCase(cFilename)
        Return cFilename
    End Function

    Public Function EmailKuldesSmtpBeVanAllitva() As Boolean
        ' Disabled email counts as configured, so callers go ahead without SMTP details.
        If CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_EmailKikapcsolva", "")) = True Then
            Return True
        ElseIf EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailSmtpSzerver", "") = "" Then
            If pt_MsgBox.MsgBox("A Fájl / Beállitások / Email fülön az email küldéshez kötelezően szükséges adatok nincsenek megadva, beállítja most?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, Nothing) = MsgBoxResult.Yes Then FajlBeallitasokForm("E-mail")
            ' Returns False even after the user opens the settings form, so the caller must call
            ' again to see the new state.
            Return False
        Else
            Return True
        End If
    End Function

End Module
