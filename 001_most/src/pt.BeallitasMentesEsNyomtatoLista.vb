' Helpers for a shared module: they open the customer data sheet form, coerce values to numbers or
' booleans, open files through the shell, fill printer and paper-tray combo boxes, convert images
' to and from Base64, and save single control values as settings. The next customer code is taken
' from the largest all-digit code in pt_t_ugyfel plus one. The same query fills the new customer
' form and later writes the code into an existing row; that write joins an open SQL transaction
' when there is one. Saving a setting reads the value by control type, then picks the store from
' the control's name prefix.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Math
Imports System.Reflection
Imports Microsoft.VisualBasic.FileIO
Imports System.Net.Mail
Imports System.Globalization
Imports Newtonsoft
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Newtonsoft.Json
Imports System.Xml.Serialization
Imports OpenPop.Pop3
Imports OpenPop.Mime
Imports OpenPop.Mime.Header
Imports System.Management

Partial Module pt
    ''' <summary>
    ''' Format in which DateTimePicker values are stored as setting strings, so the time part is not
    ''' kept.
    ''' </summary>
    Public Const cDatumFormat As String = "yyyy.MM.dd"

#Region "Aktuális felületi állapot beállításainak chk mezőiben mentése - Visszatöltés"
    ''' <summary>
    ''' Returns True only when the form closes with OK, and only then copies the form's new id into
    ''' the ByRef argument; on cancel the caller's value (default -1) is left as it was.
    ''' </summary>
    Public Function t_UjUgyfelfelviteleVagyModositasa(fOwnerForm As Form, Optional cFormCaption As String = "Új ügyfél felvitele a törzsbe", Optional nPt_t_ugyfel_id As Integer = 0, Optional cFeligBegepeltNev As String = "", Optional ByRef nPt_t_ugyfel_id_uj As Integer = -1, Optional nPt_m_bizonylat_fej_id As Integer = 0) As Boolean
        Application.UseWaitCursor = True
        Application.DoEvents()
        Dim f_Ugyfel As New frm_t_Ugyfel_Adatlap
        ' An id of zero or less leaves nID unset, so the form opens empty for a new customer.
        If nPt_t_ugyfel_id > 0 Then f_Ugyfel.nID = nPt_t_ugyfel_id
        f_Ugyfel.Text = cFormCaption
        Application.UseWaitCursor = False
        f_Ugyfel.txt_Ugyfelneve.Text = cFeligBegepeltNev
        f_Ugyfel.txt_Ugyfelneve_p.Text = cFeligBegepeltNev
        f_Ugyfel.nPt_m_bizonylat_fej_id = nPt_m_bizonylat_fej_id
        ' A code is prefilled only for a new customer and only when the code generation setting
        ' reads as true.
        If nPt_t_ugyfel_id = 0 Then
            If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_UgyfelKodgeneralasa", "") Then
                'Kiszámítjuk az új ügyfélkódot, és bemásoljuk
                Dim dt As DataTable
                ' The nested REPLACE calls strip every digit, so only non-empty codes made
                ' entirely of digits qualify. The bigint cast makes "12" outrank "9", which a text
                ' sort would not. With the codes "7", "12" and "A5", the code "A5" is excluded,
                ' "12" is the top row and 13 is offered.
                dt = SQL.Sql2DataTable("SELECT [Ügyfélkód] FROM pt_t_ugyfel WHERE REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE([Ügyfélkód],'0',''),'1',''),'2',''),'3',''),'4',''),'5',''),'6',''),'7',''),'8',''),'9','')='' AND [Ügyfélkód]<>'' ORDER BY [Ügyfélkód]::bigint DESC LIMIT 1", False, Nothing)
                If dt.Rows.Count = 0 Then
                    ' No numeric code exists yet, so numbering starts at 1.
                    f_Ugyfel.txt_Ugyfelkod.Text = 1
                Else
                    ' Sval turns the text into a Decimal before adding one, so leading zeros are
                    ' lost: "007" becomes 8.
                    f_Ugyfel.txt_Ugyfelkod.Text = Sval(dt.Rows(0).Item(0)) + 1
                End If
            End If
        End If
        If ShowForm(f_Ugyfel, f_Ugyfel.ToolTip1, fOwnerForm, frm_Main.ÜgyfelekToolStripMenuItem, True, True) = DialogResult.OK Then
            nPt_t_ugyfel_id_uj = f_Ugyfel.nPt_t_ugyfel_id_uj
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Assigns a generated code to an already saved customer row; nothing happens when the code
    ''' generation setting is off. The value is computed the same way as in the form prefill.
    ''' </summary>
    Public Sub UgyfelkodGeneralasaHaKell(nPt_t_ugyfel_id As Integer)
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_UgyfelKodgeneralasa", "") Then
            'Az új ügyfélkódot a t_ugyfel törzsbe beírjuk
            Dim dt As DataTable
            Dim cSzam As String = ""
            dt = SQL.Sql2DataTable("SELECT [Ügyfélkód] FROM pt_t_ugyfel WHERE REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE([Ügyfélkód],'0',''),'1',''),'2',''),'3',''),'4',''),'5',''),'6',''),'7',''),'8',''),'9','')='' AND [Ügyfélkód]<>'' ORDER BY [Ügyfélkód]::bigint DESC LIMIT 1", False, Nothing)
            If dt.Rows.Count = 0 Then
                cSzam = "1"
            Else
                cSzam = Sval(dt.Rows(0).Item(0)) + 1
            End If
            ' The code text goes through SqlT and the id through SqlSzam before being concatenated
            ' into the statement.
            Dim cSql As String = "UPDATE pt_t_ugyfel SET [Ügyfélkód]='" & SqlT(cSzam, -1, -1) & "' WHERE [id]=" & SqlSzam(nPt_t_ugyfel_id, False)

            ' Inside an open transaction the update is queued with the rest of that work;
            ' otherwise it is run directly.
            If SQL.lTransactionActive Then
                SQL.Add2Transaction(cSql, -1, -1, False, "id")
            Else
                SQL.Sql2Execute(cSql, False, -1, True, 60, -1, "", "id")
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Late-bound comparison with True; any value whose comparison raises an error, such as
    ''' non-numeric text, falls to the handler and gives False.
    ''' </summary>
    Public Function SBool(Optional xMit As Object = Nothing) As Boolean
        On Error GoTo hiba
        If xMit = True Then Return True Else Return False
        Exit Function
hiba:
        Return False
    End Function

    ''' <summary>
    ''' Returns 0 for Nothing, DBNull or unparsable text. Spaces are removed and commas become dots
    ''' before an invariant-culture parse, so "1 234,5" gives 1234.5, but "1,234.5" turns into
    ''' "1.234.5" and gives 0. Exponent forms like "1E3" are not allowed and also give 0.
    ''' </summary>
    Public Function Sval(Optional xMit As Object = Nothing) As Decimal
        Try
            If xMit Is Nothing OrElse xMit Is DBNull.Value Then Return 0

            Dim res As String = xMit.ToString().Trim().Replace(" ", "").Replace(",", ".")
            Dim deVal As Decimal
            If Decimal.TryParse(res, NumberStyles.AllowLeadingSign Or NumberStyles.AllowThousands Or NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, deVal) Then
                Return deVal
            End If

        Catch
        End Try

        Return 0
    End Function

    ''' <summary>
    ''' Double-returning variant built on Val, which reads leading numeric characters and ignores
    ''' the rest, so "12abc" gives 12 here where Sval gives 0. A DataRowView argument gives 0.
    ''' </summary>
    Public Function Sval_eredeti(Optional xMit As Object = Nothing) As Double
        On Error GoTo hiba
        If (IsNothing(xMit)) Then xMit = "0"
        If xMit Is DBNull.Value Then Return 0
        If IsNothing(xMit) Then Return 0
        If xMit.GetType().Name = "DataRowView" Then Return 0
        ' Val only knows the dot as the decimal separator, so "3,5" is rewritten to "3.5" to give
        ' 3.5.
        xMit = Replace(xMit, ",", ".")
        Sval_eredeti = Val(xMit)
        Exit Function
hiba:
        Return 0
    End Function

#Region "File vizsgálatok (létezik, nem létezik) és megnyitás"
    ''' <summary>
    ''' Opens the path with its shell-associated application; any failure is reported through HibaUz
    ''' instead of being raised.
    ''' </summary>
    Public Sub FileMutatHaVan(cFileName As String)
        On Error GoTo hibakezeles
        Diagnostics.Process.Start(cFileName)
        Exit Sub
hibakezeles:
        HibaUz("Fájl megnyitása nem sikerült.", Err.GetException, False, True)
    End Sub

#End Region

#Region "Printer lista kezelés"
    ''' <summary>
    ''' The Static array caches installed printer names across calls and is filled only when empty
    ''' or when a rescan is requested. lVirPrintKihagyasa takes precedence over lCsakVirPrint, and
    ''' with both False every printer is listed.
    ''' </summary>
    Public Sub PrinterList2Combo(cmb As ComboBox, Optional lVirPrintKihagyasa As Boolean = False, Optional lCsakVirPrint As Boolean = False, Optional lNyomtatokUjraBeolvasasa As Boolean = False)

        Static Printer_List() As String
        ' Pass True after printers were added or removed; otherwise the list from the first call
        ' is reused.
        If lNyomtatokUjraBeolvasasa Then Printer_List = Nothing
        If IsNothing(Printer_List) Then
            ' With no printers installed the array stays Nothing, so the next call scans again.
            For Each _Printer As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                If IsNothing(Printer_List) Then
                    ReDim Printer_List(0)
                Else
                    ReDim Preserve Printer_List(UBound(Printer_List) + 1)
                End If
                Printer_List(UBound(Printer_List)) = _Printer
            Next
        End If
        'Printer_List combo betöltése
        Dim nIndex As Integer = 0
        Dim n As Integer
        cmb.Items.Clear()
        cmb.DropDownWidth = 500
        For n = 0 To SUBound(Printer_List)
            If lVirPrintKihagyasa Then
                If Not EzEgyVirtualisPrinter(Printer_List(n)) Then cmb.Items.Add(Printer_List(n))
            Else
                If lCsakVirPrint Then
                    If EzEgyVirtualisPrinter(Printer_List(n)) Then cmb.Items.Add(Printer_List(n))
                Else
                    cmb.Items.Add(Printer_List(n))
                End If
            End If
        Next
        ' A selection is made only when exactly one printer survives the filter.
        If cmb.Items.Count = 1 Then cmb.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' A printer counts as virtual when its name contains "VirPrint" or "MessagePrinter"; the name
    ''' and both markers all go through UA before InStr compares them.
    ''' </summary>
    Public Function EzEgyVirtualisPrinter(cPrinterNeve As String) As Boolean
        If InStr(UA(cPrinterNeve, -1), UA("VirPrint", -1)) > 0 Then Return True

        If InStr(UA(cPrinterNeve, -1), UA("MessagePrinter", -1)) > 0 Then Return True

        Return False
    End Function

    ''' <summary>
    ''' Lists the paper sources of the named printer. The first tray is selected, and the combo is
    ''' disabled when the printer reports none.
    ''' </summary>
    Public Sub PrinterTalcaList2Combo(cPrinterName As String, cmbTalca As ComboBox)
        'https://stackoverflow.com/questions/6412579/set-active-paper-tray-for-programmatic-print-job
        Dim pd As New PrintDocument()
        ' Setting PrinterName makes PaperSources reflect that printer rather than the default one.
        pd.PrinterSettings.PrinterName = cPrinterName
        Dim ps As PaperSource
        cmbTalca.Items.Clear()
        For i As Integer = 0 To pd.PrinterSettings.PaperSources.Count - 1
            ps = pd.PrinterSettings.PaperSources.Item(i)
            cmbTalca.Items.Add(ps.SourceName)
        Next i
        If cmbTalca.Items.Count > 0 Then cmbTalca.SelectedIndex = 0
        If cmbTalca.Items.Count < 1 Then
            cmbTalca.Enabled = False
        Else
            cmbTalca.Enabled = True
        End If
    End Sub
#End Region

#Region "Termék fájlok kezelése"
    ''' <summary>
    ''' Function for converting Image to Base64-string
    ''' </summary>
    ''' <param name="Image">Image object</param>
    ''' <returns>Base64-string</returns>
    Public Function ImageToBase64(ByVal Image As Image, Optional format As ImageFormat = Nothing) As String
        ' Nothing gives an empty string; when no format is given the image is encoded as PNG.
        If IsNothing(Image) Then Return ""
        If IsNothing(format) Then format = ImageFormat.Png
        Dim stream As New System.IO.MemoryStream
        Image.Save(stream, format)
        Dim byteArray As Byte() = stream.ToArray()
        Dim base64String As String = Convert.ToBase64String(byteArray)

        Return base64String
    End Function
    Public Function Base64ToImage(base64String As String)
        Dim byteArray() As Byte = Convert.FromBase64String(base64String)
        Dim stream As New MemoryStream(byteArray, 0, byteArray.Length)
        stream.Write(byteArray, 0, byteArray.Length)
        ' GDI+ needs the source stream to stay open while the image lives; the stream is not
        ' disposed here, so the returned image stays usable.
        Dim img As Image = Image.FromStream(stream, True)

        Return img
    End Function
#End Region


    ''' <summary>
    ''' Matches on the exact runtime type name, so a subclass of a listed control falls to Case
    ''' Else, which shows a message and then ends the whole program with End whatever button is
    ''' pressed.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)>
    Public Sub EgyBeallitasMenteseVezerloAlapjan(obj As Object, Optional lMindenki As Boolean = True, Optional cErtekParameter As String = "", Optional nBeallitasCsoportId As Integer = 0)
        Dim cErtek = ""
        Dim cVezerloNeve = ""
        Select Case obj.GetType().Name
            Case "usr_HtmlEditor"
                Dim cont As usr_HtmlEditor = obj
                cVezerloNeve = cont.Name
                cErtek = cont.txt_Szerkesztes.Text
            Case "ComboBox"
                Dim cont As ComboBox = obj
                cVezerloNeve = cont.Name
                cErtek = cont.Text
            Case "CheckBox"
                Dim cont As CheckBox = obj
                cVezerloNeve = cont.Name
                ' CheckState is stored as its numeric value converted to text: 0 unchecked, 1
                ' checked, 2 indeterminate.
                cErtek = cont.CheckState
            Case "RadioButton"
                Dim cont As RadioButton = obj
                cVezerloNeve = cont.Name
                cErtek = IIf(cont.Checked, 1, 0)
            Case "NumericUpDown"
                Dim cont As NumericUpDown = obj
                cVezerloNeve = cont.Name
                cErtek = cont.Value
            Case "TextBox"
                Dim cont As TextBox = obj
                cVezerloNeve = cont.Name
                cErtek = cont.Text
            Case "LinkLabel"
                Dim cont As LinkLabel = obj
                cVezerloNeve = cont.Name
                ' Nothing is read from the LinkLabel itself; the stored value is whatever the
                ' caller passed in cErtekParameter.
                cErtek = cErtekParameter
            Case "PictureBox"
                Dim cont As PictureBox = obj
                cVezerloNeve = cont.Name
                cErtek = Color2Integer(cont.BackColor)
            Case "usr_Kepvalaszto"
                Dim cont As usr_Kepvalaszto = obj
                cVezerloNeve = cont.Name
                cErtek = ImageToBase64(cont.PictureBox1.Image)
            Case "DateTimePicker"
                Dim cont As DateTimePicker = obj
                cVezerloNeve = cont.Name
                cErtek = Format(cont.Value, cDatumFormat)
            Case "usr_HtmlSzinvalaszto"
                Dim cont As usr_HtmlSzinvalaszto = obj
                cVezerloNeve = cont.Name
                cErtek = Trim(cont.txt_Szinkod.Text)
            Case Else
                MsgBox("Ehhez a vezérlőtípushoz (" & obj.GetType().Name & ") nincs leprogramozva az EgybeallitasMentesevezerloAlapjan mentés / visszatöltés. A program most kilép.", MsgBoxStyle.YesNoCancel, Nothing)
                End
        End Select
        'Ha a vezérlő neve "set_" előtaggal kezdődik, akkor nem a felhasználóhoz kötötten kerül mentésre.
        'Ha a "set_" után "reg" következik, akkor a beállítás a regisztrációs kulcsba kerül elhelyezésre.
        Dim lSet_reg = False
        ' "set_" names are stored for everyone: if characters 5 to 7 are "reg" SaveSetting is
        ' used, otherwise RegWrite_AB. The first 12 characters are then cut, so
        ' "set_sql_chk_UgyfelKodgeneralasa" is stored as "UgyfelKodgeneralasa". The prefix must
        ' therefore be exactly 12 characters long.
        If Mid(cVezerloNeve, 1, 4) = "set_" Then
            lSet_reg = IIf(Mid(cVezerloNeve, 5, 3) = "reg", True, False)
            cVezerloNeve = Mid(cVezerloNeve, 13)
        Else
            ' Other controls are saved per user and per form through SaveSetting, under user id,
            ' form name and control name joined by underscores; a control not on a form is
            ' skipped. dtPt_v_t_felhasznalo must hold at least one row.
            Dim ctrl As Control = obj
            If IsNothing(ctrl.FindForm) Then Exit Sub
            cVezerloNeve = dtPt_v_t_felhasznalo.Rows(0).Item("id") & "_" & ctrl.FindForm.Name & "_" & cVezerloNeve
            lSet_reg = True
        End If
        If lSet_reg Then
            SaveSetting(Application.ProductName, "Beállítások", cVezerloNeve, cErtek)
        Else
            ' Non-"reg" names are passed to RegWrite_AB with the "Beállítások_" prefix, together
            ' with lMindenki and the group id.
            Call RegWrite_AB("Beállítások_" & cVezerloNeve, cErtek, lMindenki, nBeallitasCsoportId)
        End If
    End Sub

    ''' <summary>
    ''' Drops the first 12 characters exactly like the "set_" branch, so callers pass the full
    ''' prefixed name. The value is always written through RegWrite_AB with group id 0.
    ''' </summary>
    Public Sub EgybeallitasMenteseVezerloNeveAlapjan(cVezerloNeve As String, cErtek As String, lMindenki As Boolean)
        cVezerloNeve = Mid(cVezerloNeve, 13)
        Call RegWrite_AB("Beállítások_" & cVezerloNeve, cErtek, lMindenki, 0)
    End Sub
End Module
