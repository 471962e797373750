' Shared helpers for the invoicing program: choosing a document block before a new document is
' opened, filling user and customer pickers, converting a PostScript file to PDF with an external
' Ghostscript executable, and looking up and applying currency exchange rates.
' BizonylatTombValaszto either brings an already open new-document window forward or hands back,
' through its ByRef arguments, the block id and the pending document id to continue (0 for a fresh
' one). The rate lookups read pt_arfolyam for one day. When nothing is stored, they either ask the
' user through ArfolyamLekerdezese or walk back up to ten days with ArfolyamLekeres and store what
' they find. AratszamolArfolyamon sits on top of them: it converts an amount through HUF and
' rounds it to nEgységárTizedesekSzáma decimals.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Strings
Imports MySql.Data.MySqlClient
Imports System.Reflection
Imports System.IO
Imports System.Drawing.Imaging
Imports [String] = System.String
Imports OnlineSzamla.Api
Imports System.Web.Script.Serialization
Imports System.Web
Imports System.Security.Cryptography
Imports OnlineSzamla.Api.Class

Partial Module pt

    ' -1: nincs bizonylatszinten rögzített alapértelmezett ÁFA; a bizonylat és a tétel adatlap között adja át az értéket.
    Public nAlapertelmezettAfaEzenBizonylaton_Id As Integer = -1
    ''' <summary>
    ''' Number of decimals used when AratszamolArfolyamon rounds converted prices; as an Integer
    ''' field it is 0 until it is set.
    ''' </summary>
    Public nEgységárTizedesekSzáma As Integer
    ''' <summary>
    ''' Returns True when the caller may go on. Either an open window for this document type was
    ''' brought forward, and the ByRef ids are left untouched, or both ids were filled in. A header
    ''' id of 0 means a new document is to be started, and a positive one means a pending temporary
    ''' document is resumed. False means there is no usable block or the user cancelled.
    ''' </summary>
    Public Function BizonylatTombValaszto(ByVal nPt_x_bizonylattipus As Integer, ByVal mnu As ToolStripMenuItem, ByRef nPt_t_bizonylat_tombok_id As Integer, ByRef nPt_m_bizonylat_fej_id As Integer) As Boolean
        ' The new instance only supplies the type name to compare against the open MDI children;
        ' it is replaced by the matching child when one is found.
        Dim frm As New frm_M_UjBizonylatRogzitese ' Megkeresem a példányt.

        For Each item In frm_Main_ref.MdiChildren
            If frm.GetType.Name = item.GetType.Name Then
                If Not IsNothing(item) Then
                    frm = item
                    ' Only a window for the same document type counts as a match. This reads the
                    ' first row of that form's block table, so such a form needs its block loaded.
                    ' A window of another type is passed over and the search goes on.
                    If frm.dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = nPt_x_bizonylattipus Then
                        item.Focus()
                        item.BringToFront()
                        Return True
                    End If
                End If
            End If
        Next

        BizonylatTombValaszto = False
        Dim lVanEleromhatoBizonylatTomb As Boolean = False
        ' Usable blocks are those of this document type that are not flagged as modified, are
        ' active, and are allowed for the user's group by the condition CsoportEgedelyTombokre
        ' builds for the id column.
        Dim dt_Tombok2 As DataTable = SQL.Sql2DataTable("SELECT id FROM pt_t_bizonylat_tombok WHERE pt_x_bizonylattipus_id=" & nPt_x_bizonylattipus & " AND [Módosítva]=FALSE AND " & CsoportEgedelyTombokre("id") & " AND [Aktív]=TRUE")
        If dt_Tombok2.Rows.Count = 0 Then
            If MsgBox("Nincs használható bizonylattömb, új bizonylat nem készíthető!" & vbNewLine & vbNewLine & _
                      "A tömbök kezelése a Törzsadatok/Bizonylat tömbök menüpont alatt lehetséges. Létrehozás a jobb alsó sarokban található Felvitel gombra kattintva." & vbNewLine & vbNewLine & _
                      "Új tömbök karbantartása most?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                ' The maintenance menu is opened only when its menu item is enabled, which stands
                ' for the user's right to use it.
                If frm_Main.BizonylatTömbökToolStripMenuItem.Enabled Then
                    frm_Main.BizonylatTömbökToolStripMenuItem.PerformClick()
                Else
                    MsgBox("Önnek nincs megfelelő jogosultsága a bizonylattömbök karbantartásához.", MsgBoxStyle.Exclamation)
                End If
            End If
            BizonylatTombValaszto = False
        Else
            ' This table holds the current user's unfinished documents of this type: header rows
            ' whose serial number starts with 'tmp' and whose tmp flag is set.
            Dim dt_Tombok As DataTable = SQL.Sql2DataTable("SELECT [Kelt],[Ügyfél neve],[id] FROM pt_v_m_bizonylat_fej WHERE [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & " " & _
                                                           "AND pt_x_bizonylattipus_id=" & nPt_x_bizonylattipus & " " & _
                                                           "AND SUBSTR([Bizonylat sorszám],1,3)='tmp' " & _
                                                           "AND [tmp]=TRUE ")

            ' The picker is shown whenever there is a choice to make, that is a pending document
            ' to resume or more than one usable block. E.g. one block and no pending document
            ' skips the dialog, while one block with two pending documents still shows it.
            If dt_Tombok.Rows.Count > 0 Or dt_Tombok2.Rows.Count > 1 Then ' Nincs legutóbbi bizonylat, de van legalább egy nyitva hagyott
                Dim frmElotte As New frm_M_UjBizonylatElottiTombvalaszto()
                frmElotte.nPt_x_bizonylattipus_id = nPt_x_bizonylattipus
                frmElotte.Text = mnu.Text & " - tömb kiválasztása"
                frmElotte.TabPage1.Text = frmElotte.Text
                If ShowForm(frmElotte, frmElotte.ToolTip1, frm_Main, mnu, True, True) = Windows.Forms.DialogResult.OK Then
                    nPt_t_bizonylat_tombok_id = frmElotte.lst_Tombok.SelectedValue
                    ' When the user chose to start a new document, the selected grid row is
                    ' ignored and 0 is returned as the header id.
                    If Not frmElotte.lUjSzamlaKezdese Then
                        nPt_m_bizonylat_fej_id = GridId(frmElotte.Usr_datagridview1.DataGridView1)
                    Else
                        nPt_m_bizonylat_fej_id = 0
                    End If
                    BizonylatTombValaszto = True
                Else
                    BizonylatTombValaszto = False
                End If
            Else ' Nincs folyamatban lévő bizonylat
                ' With exactly one usable block and nothing pending, that block is taken without
                ' asking and a new document is started.
                nPt_t_bizonylat_tombok_id = dt_Tombok2.Rows(0)("id")
                nPt_m_bizonylat_fej_id = 0
                BizonylatTombValaszto = True
            End If
        End If
    End Function

    ' Feltölti a pt_t_felhasznalo tábla összes Aktív=true sorát egy combobox-ba.
    Public Sub FillFelhasznaloCombo(ByRef cmb As ComboBox, ByVal lOsszes As Boolean)
        ' Only active users are listed, ordered by name; Sql2ComboBox decides through lOsszes
        ' whether an extra entry labelled Összes is offered.
        SQL.Sql2ComboBox("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE ORDER BY [Név]", cmb, Nothing, lOsszes, "", "Összes")
    End Sub
    Public Sub FillUgyfelCombo(ByRef usrcmb As usr_ComboKeresovel, Optional ByVal lOsszes As Boolean = False, Optional ByVal cWhere As [String] = "", Optional ByVal cComboLabelSzovege As [String] = "")
        ' Builds the list of thirteen columns handed to the combo's Ini, growing the array by one
        ' slot before each name is stored.
        Dim WhereFeltetel() As [String] = New [String](0) {}
        WhereFeltetel(UBound(WhereFeltetel)) = "Számlázási név"
        ReDim Preserve WhereFeltetel(UBound(WhereFeltetel) + 1)
        WhereFeltetel(UBound(WhereFeltetel)) = "Adószám"
        ReDim Preserve WhereFeltetel(UBound(WhereFeltetel) + 1)
        WhereFeltetel(UBound(WhereFeltetel)) = "Adószám közösségi"
        ReDim Preserve WhereFeltetel(UBound(WhereFeltetel) + 1)
        WhereFeltetel(UBound(WhereFeltetel)) = "Ügyfélkód"
        ReDim Preserve WhereFeltetel(UBound(WhereFeltetel) + 1)
        WhereFeltetel(UBound(WhereFeltetel)) = "Számlázási irányítószám"
        ReDim Preserve WhereFeltetel(UBound(WhereFeltetel) + 1)
        WhereFeltetel(UBound(WhereFeltetel)) = "Számlázási település"
        ReDim Preserve WhereFeltetel(UBound(WhereFeltetel) + 1)
        WhereFeltetel(UBound(WhereFeltetel)) = "Számlázási cím"
        ReDim Preserve WhereFeltetel(UBound(WhereFeltetel) + 1)
        WhereFeltetel(UBound(WhereFeltetel)) = "Email"
        ReDim Preserve WhereFeltetel(UBound(WhereFeltetel) + 1)
        WhereFeltetel(UBound(WhereFeltetel)) = "Számlatovábbítás email"
        ReDim Preserve WhereFeltetel(UBound(WhereFeltetel) + 1)
        WhereFeltetel(UBound(WhereFeltetel)) = "Kapcsolattartó neve"
        ReDim Preserve WhereFeltetel(UBound(WhereFeltetel) + 1)
        WhereFeltetel(UBound(WhereFeltetel)) = "Telefon"
        ReDim Preserve WhereFeltetel(UBound(WhereFeltetel) + 1)
        WhereFeltetel(UBound(WhereFeltetel)) = "Ügyfél ID"
        ReDim Preserve WhereFeltetel(UBound(WhereFeltetel) + 1)
        WhereFeltetel(UBound(WhereFeltetel)) = "id"

        ' Any caller filter goes first and is joined with AND, and active customers with a
        ' non-empty billing name are required in every case. E.g. cWhere "[X]=1" gives " [X]=1 AND
        ' [Aktív]=TRUE AND [Számlázási név]<>'' ", while an empty cWhere leaves just the last two
        ' conditions.
        usrcmb.Ini(WhereFeltetel, "pt_v_t_ugyfel", IIf(cWhere <> "", " " & cWhere & " AND ", "") & "[Aktív]=TRUE AND [Számlázási név]<>'' ", "Számlázási név", lOsszes, False, False)
        ' A colon is appended to the given label text; an empty text keeps the combo's own label.
        If cComboLabelSzovege <> "" Then usrcmb.lbl_Kivalaszt.Text = cComboLabelSzovege & ":"

    End Sub
    Public Function Ps2Pdf2(ByVal cPsFileName As [String], ByVal cPdfFileName As [String]) As Boolean
        Dim sipArg(10) As [String]
        cPdfFileName = "C:\TEMP\valami.pdf"
        cPsFileName = "C:\TEMP\valami.ps"
        If System.IO.File.Exists(cPdfFileName) Then
            System.IO.File.Delete(cPdfFileName)
        End If

        sipArg(0) = "ps2pdf"
        sipArg(1) = "-dNOPAUSE"
        sipArg(2) = "-dBATCH"
        sipArg(3) = "-dSAFER"
        sipArg(4) = "-r300"
        sipArg(5) = "-sDEVICE=pdfwrite"
        sipArg(6) = "-sOutputFile=" & cPdfFileName
        sipArg(7) = "-c"
        sipArg(8) = ".setpdfwrite"
        sipArg(9) = "-f"
        sipArg(10) = cPsFileName

        Dim psargs() As [String] = {
        "-q",
        "-dNOPAUSE",
        "-dBATCH",
        "-dSAFER",
        "-sDEVICE=pdfwrite",
        "-o",
        "-sOutputFile=C:\TEMP\valami.pdf",
        "C:\TEMP\valami.ps"
    }

        ' Success is judged only by whether the PDF file exists at this point.
        If Not System.IO.File.Exists(cPdfFileName) Then
            MsgBox("PDF file nem található, nem sikerült létrehozni.", MsgBoxStyle.Critical)
            Return False
        End If
        Return True

    End Function
    Public Function Ps2Pdf(ByVal cPsFileName As [String], ByVal cPdfFileName As [String]) As Boolean
        ' Any runtime error below, including the FileNotFoundException thrown for a missing input,
        ' jumps to hiba. There Err.Description is shown and False is returned instead of the
        ' exception reaching the caller.
        On Error GoTo hiba
        Dim process As New Process
        ' The Ghostscript console executable is expected next to the application's own executable;
        ' without it no conversion is attempted.
        Dim TextXxxx As [String] = Application.StartupPath & "\gswin32c.exe"
        If Not System.IO.File.Exists(TextXxxx) Then
            MsgBox("PDF fájl létreozása nem lehetséges mert egy fájl hiányzik:" & vbCrLf & TextXxxx, MsgBoxStyle.Critical)
            process.Dispose()
            Return False
        End If

        If Not System.IO.File.Exists(cPsFileName) Then
            Throw New System.IO.FileNotFoundException("Fájl nem található: " & cPsFileName)
        End If

        ' An old PDF with the same name is removed first, so the existence check after the run
        ' reflects only this conversion.
        If System.IO.File.Exists(cPdfFileName) Then
            System.IO.File.Delete(cPdfFileName)
        End If
        Dim cKimenet As [String] = ""

        Dim cFileName As String = ""
        process.StartInfo.FileName = TextXxxx
        ' -o names the output file and also makes Ghostscript run in batch mode without pausing.
        ' Both paths are quoted so that names with spaces stay one argument each.
        process.StartInfo.Arguments = "-q -dNOPAUSE -sDEVICE=pdfwrite -o """ & cPdfFileName & """ """ & cPsFileName & """"
        process.StartInfo.UseShellExecute = False
        process.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        process.StartInfo.CreateNoWindow = True
        process.Start()
        ' Blocks the calling thread until Ghostscript exits; the outcome is then judged from the
        ' output file below rather than from the process.
        process.WaitForExit()
        process.Dispose()


        If Not System.IO.File.Exists(cPdfFileName) Then
            MsgBox("PDF file nem található, nem sikerült létrehozni.", MsgBoxStyle.Critical)
            Return False
        End If
        Return True
hiba:

        MsgBox("PDF fájl létrehozása nem sikerült: " & Err.Description, MsgBoxStyle.Critical)
        If process IsNot Nothing Then process.Dispose()
        Return False
    End Function
    'TenylegesNapiArfolyam esetben az Árfolyam caseknél le kell szűrni.
    Public Function ArfolyamAdatbazisbol(ByVal cPenznem As [String], ByVal dDatum As Date, ByVal cAlapPenznem As [String], Optional ByVal lSilent As Boolean = False, Optional ByVal lCsakTenylegesnapiArfolyamotNezze As Boolean = False) As Double
        ' Returns the value of one unit of cPenznem in cAlapPenznem for dDatum. An empty currency
        ' counts as the base currency, so 1 is returned.
        If Strim(cPenznem) = "" Then
            Return 1 'Ha nincs pénznem akkor vagy a szöveg alapján biztos, hogy HUF. (a kettő azonos nem lehet egymással)
        End If
        ' Kept for the whole run and shared by every call of this function. Once the user declines
        ' to enter a missing rate, later misses are no longer prompted for and go straight to the
        ' ten-day fallback.
        Static lMarVoltArfolyamLekerdezes As Boolean = False
        Dim cTmp As Double
        Dim dt As DataTable

        ' Only the first three characters take part, so a code followed by more text is compared
        ' by its code; the match with the base currency ignores case.
        cPenznem = SLeft(cPenznem, 3)

        If String.Equals(cPenznem, cAlapPenznem, StringComparison.OrdinalIgnoreCase) Then Return 1
        cTmp = 0

        ' A stored rate is accepted in either direction of the pair, and zero rates are excluded.
        dt = SQL.Sql2DataTable("SELECT * FROM pt_arfolyam WHERE [Dátum]='" & Format(dDatum, "yyyy-MM-dd") & "' AND ( " & _
                                   "   ([Pénznem]='" & SqlT(cPenznem) & "' AND [Bázis pénznem]='" & SqlT(cAlapPenznem) & "')" & _
                                   "    OR" & _
                                   "    ([Pénznem]='" & SqlT(cAlapPenznem) & "' AND [Bázis pénznem]='" & SqlT(cPenznem) & "') ) " & _
                                   "AND [Árfolyam]<>0 " & _
                                   "LIMIT 1")
        If dt.Rows.Count = 1 Then
            Dim cCelPenznem As String = "" & dt.Rows(0)("Pénznem")
            Dim cBazisPenznem As String = "" & dt.Rows(0)("Bázis pénznem")
            Dim ntmpErtek As Double = dt.Rows(0)("Árfolyam")
            ' A row stored the other way round is inverted. E.g. asking for EUR in HUF when the
            ' row holds Pénznem=HUF, Bázis pénznem=EUR and Árfolyam=0.0025 gives 1/0.0025 = 400.
            If String.Equals(cCelPenznem, cPenznem, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(cBazisPenznem, cAlapPenznem, StringComparison.OrdinalIgnoreCase) Then
                cTmp = ntmpErtek
            Else
                If ntmpErtek = 0 Then
                    ' Ne legyen nullával osztás.
                Else
                    cTmp = 1 / ntmpErtek
                End If
            End If
            Return cTmp
        Else
            ' In this mode only a rate stored for that exact day counts. There is no prompt and no
            ' fallback, and 0 tells the caller that none exists.
            If lCsakTenylegesnapiArfolyamotNezze Then Return 0
            If Not lSilent AndAlso Not lMarVoltArfolyamLekerdezes Then
                If MsgBox("A számítások elvégzéséhez szükség van a(z) " & cPenznem & "/" & cAlapPenznem & " árfolyam megadására " & Format(dDatum, cDatumFormat) & " napra. Beállítás most?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    cTmp = ArfolyamLekerdezese(cPenznem, dDatum, False, cAlapPenznem:=cAlapPenznem)
                Else
                    ' After a refusal the result stays 0 for this call, and later calls skip the
                    ' prompt.
                    lMarVoltArfolyamLekerdezes = True
                End If
            Else
                'Ha nincs, akkor vesz 10 nappal korábbiért.
                Dim ncTmp As Double
                ' Tries the requested day and then each of the ten days before it, eleven days in
                ' all, stopping at the first positive rate. That rate is stored under the day it
                ' was found for, so a later call for that day finds it directly. If none is found,
                ' 0 is returned.
                For i As Integer = 0 To -10 Step -1
                    ncTmp = ArfolyamLekeres(dDatum.AddDays(i), cPenznem)
                    If ncTmp > 0 Then
                        ArfolyamAdatbazisbaIrasa(cPenznem, dDatum.AddDays(i), ncTmp, cAlapPenznem)
                        cTmp = CSng(ncTmp)
                        Exit For
                    End If
                Next
            End If
            Return cTmp
        End If
    End Function
    ''' <summary>
    ''' Same lookup with the company's bookkeeping currency from drPt_t_cegadatok as the fixed base,
    ''' reading only the direct direction of the pair and returning a Single. Its static prompt flag
    ''' is its own and separate from the one in ArfolyamAdatbazisbol.
    ''' </summary>
    Public Function ArfolyamAdatbazisbol_20260106ig(ByVal cPenznem As [String], ByVal dDatum As Date, Optional ByVal lSilent As Boolean = False) As Single
        If Strim(cPenznem) = "" Then
            Return 1 'Ha nincs pénznem akkor vagy a szöveg alapján biztos, hogy HUF. (a kettő azonos nem lehet egymással)
        End If
        Static lMarVoltArfolyamLekerdezes As Boolean = False
        Dim cTmp As Single
        Dim dt As DataTable
        ' A currency equal to the bookkeeping currency needs no lookup.
        If cPenznem = drPt_t_cegadatok("Könyvvezetés pénznem") Then Return 1
        cTmp = 0

        ' Only rows stored as cPenznem against the bookkeeping currency are read; a row stored the
        ' other way round is not found here.
        dt = SQL.Sql2DataTable("SELECT * FROM pt_arfolyam " & _
                               "WHERE [Dátum]='" & SQL.SqlDatum(dDatum) & "' AND [Pénznem]='" & SqlT(cPenznem) & "' AND [Bázis pénznem]='" & drPt_t_cegadatok("Könyvvezetés pénznem") & "' " & _
                               "AND [Árfolyam]<>0 " & _
                               "LIMIT 1")
        If dt.Rows.Count = 1 Then
            cTmp = dt.Rows(0)("Árfolyam")
        Else
            ' The same prompt-once rule applies: after a refusal, later misses in this function
            ' use the fallback loop.
            If Not lSilent And Not lMarVoltArfolyamLekerdezes Then
                If MsgBox("A számítások elvégzéséhez szükség van a(z) " & cPenznem & "/" & drPt_t_cegadatok("Könyvvezetés pénznem") & " árfolyam megadására " & Format(dDatum, cDatumFormat) & " napra. Beállítás most?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    cTmp = ArfolyamLekerdezese(cPenznem, dDatum,, cAlapPenznem:=drPt_t_cegadatok("Könyvvezetés pénznem"))
                Else
                    lMarVoltArfolyamLekerdezes = True
                End If
            Else
                'Ha nincs, akkor vesz 10 nappal korábbiért.
                Dim ncTmp As Double
                For i As Integer = 0 To -10 Step -1
                    ncTmp = ArfolyamLekeres(dDatum.AddDays(i), cPenznem)
                    If ncTmp > 0 Then
                        ' The rate found for an earlier day is inserted directly under that day's
                        ' date, so the next lookup for that day finds it.
                        SQL.Sql2Execute("INSERT INTO pt_arfolyam SET " & _
                                        "[Árfolyam]=" & SqlSzam(ncTmp) & "," & _
                                        "[Dátum]='" & SQL.SqlDatum(dDatum.AddDays(i)) & "'," & _
                                        "[Bázis pénznem]='" & drPt_t_cegadatok("Könyvvezetés pénznem") & "'," & _
                                        "[Pénznem]='" & SqlT(cPenznem) & "'")
                        cTmp = ncTmp
                        Exit For
                    End If
                Next
            End If
        End If
        Return cTmp
    End Function
    ''' <summary>
    ''' Converts nAr from cForrasPenznem to cCelPenznem by going through HUF. It multiplies by the
    ''' source rate, divides by the target rate and rounds to nEgységárTizedesekSzáma decimals.
    ''' Every failure is reported through HibaUz and yields 0, so a 0 result looks the same as a
    ''' zero price.
    ''' </summary>
    Public Function AratszamolArfolyamon(ByVal nAr As Double, ByVal cForrasPenznem As String, ByVal cCelPenznem As String, ByVal dArfolyamDatuma As Date, Optional ByVal lRogzitettArfolyam As Boolean = False, Optional ByVal nKenyszeritettArfolyam As Double = -1) As Double

        If nAr = 0 Then Return 0
        ' Codes are trimmed, upper-cased and cut to three characters, so ' eur ' and 'EUR' compare
        ' equal.
        cForrasPenznem = SLeft(Trim(cForrasPenznem).ToUpperInvariant(), 3)
        cCelPenznem = SLeft(Trim(cCelPenznem).ToUpperInvariant(), 3)

        If cForrasPenznem = "" Then
            HibaUz("A forráspénznem nincs megadva.")
            Return 0
        End If
        If cCelPenznem = "" Then
            HibaUz("A célpénznem nincs megadva.")
            Return 0
        End If
        ' The same currency on both sides returns the amount as given, without rounding.
        If cForrasPenznem = cCelPenznem OrElse Not nAr <> 0 Then Return nAr
        ' A forced rate is taken as the HUF value of one foreign unit. E.g. with 400, 10 EUR to
        ' HUF gives 4000, and 4000 HUF to EUR gives 10.
        If nKenyszeritettArfolyam > 0 Then
            ' Kényszerített árfolyam használata.
            If cCelPenznem = "HUF" Then
                Return SRound(nAr * nKenyszeritettArfolyam, nEgységárTizedesekSzáma)
            ElseIf cForrasPenznem = "HUF" Then
                Return SRound(nAr / nKenyszeritettArfolyam, nEgységárTizedesekSzáma)
            Else
                HibaUz("Kényszerített árfolyam csak akkor használható, ha a forrás- vagy célpénznem HUF.")
                Return 0
            End If
        End If

        Dim nForrasEladasiArfolyam As Double
        Dim nCelVetelArfolyam As Double
        ' Fixed rates come from pt_t_rogzitett_arfolyam with a case-insensitive currency match:
        ' the selling rate for the source and the buying rate for the target, with HUF counting as
        ' 1.
        If lRogzitettArfolyam Then
            If cForrasPenznem = "HUF" Then
                nForrasEladasiArfolyam = 1
            Else
                Dim ds = SQL.Sql2DataTable("SELECT [Rögzített eladási árfolyam] FROM pt_t_rogzitett_arfolyam WHERE [Pénznem] ILIKE '" & SqlT(cForrasPenznem) & "' LIMIT 1")
                If ds.Rows.Count = 0 OrElse IsDBNull(ds.Rows(0)("Rögzített eladási árfolyam")) Then
                    HibaUz("Nincs beállítva rögzített eladási árfolyam. Pénznem=" & cForrasPenznem)
                    Return 0
                Else
                    nForrasEladasiArfolyam = ds.Rows(0)("Rögzített eladási árfolyam")
                End If
            End If
            If cCelPenznem = "HUF" Then
                nCelVetelArfolyam = 1
            Else
                Dim ds = SQL.Sql2DataTable("SELECT [Rögzített vételi árfolyam] FROM pt_t_rogzitett_arfolyam WHERE [Pénznem] ILIKE '" & SqlT(cCelPenznem) & "' LIMIT 1")
                If ds.Rows.Count = 0 OrElse IsDBNull(ds.Rows(0)("Rögzített vételi árfolyam")) Then
                    HibaUz("Nincs beállítva rögzített vételi árfolyam. Pénznem=" & cCelPenznem)
                    Return 0
                Else
                    nCelVetelArfolyam = ds.Rows(0)("Rögzített vételi árfolyam")
                End If
            End If
        Else
            If cForrasPenznem = "HUF" Then
                nForrasEladasiArfolyam = 1
            Else
                ' Daily rates are looked up against HUF for the given date, so this may prompt the
                ' user or fall back to earlier days as ArfolyamAdatbazisbol does.
                nForrasEladasiArfolyam = ArfolyamAdatbazisbol(cForrasPenznem, dArfolyamDatuma, "HUF")
            End If
            If cCelPenznem = "HUF" Then
                nCelVetelArfolyam = 1
            Else
                nCelVetelArfolyam = ArfolyamAdatbazisbol(cCelPenznem, dArfolyamDatuma, "HUF")
            End If
        End If
        ' A missing or non-positive rate stops the conversion before any division by it.
        If nForrasEladasiArfolyam <= 0 Then
            HibaUz("Nem áll rendelkezésre árfolyam. Pénznem=" & cForrasPenznem)
            Return 0
        End If
        If nCelVetelArfolyam <= 0 Then
            HibaUz("Nem áll rendelkezésre árfolyam. Pénznem=" & cCelPenznem)
            Return 0
        End If

        ' E.g. 100 EUR to USD with EUR at 400 and USD at 360 gives 100 * 400 / 360 = 111.111...,
        ' which becomes 111.11 with two decimals.
        Dim nEredmeny As Double = nAr * nForrasEladasiArfolyam / nCelVetelArfolyam

        Return SRound(nEredmeny, nEgységárTizedesekSzáma)
    End Function

End Module
