''' <summary>
''' Data files of the Mercedes (RaldeLix Customer 360) DMS interface: one semicolon separated
''' UTF-8 text file per data set, with a header row, holding the records changed (or dated) since
''' the given day. Each *_SaveToFile writes its file into the working folder and returns its full
''' name, or "" when the file could not be made.
''' </summary>
Public Class cls_MbEdi

    ''' <summary>
    ''' Test run: only the first few records of each data set are written.
    ''' </summary>
    Public lTesztMod_CsakKevesRekodotKuld As Boolean = False
    ''' <summary>
    ''' Default first day of the data: the day of the last full DMS data service, or, before the
    ''' first one, the first day of the current year.
    ''' </summary>
    Public dAdatkuldesKezdoDatuma As Date

    Private Const nTesztRekordokSzama As Integer = 10

    Public Sub New()
        Dim cDms As String = pt.RegRead("DMS_frissítés_datum", "")
        If cDms.Length = 8 Then
            dAdatkuldesKezdoDatuma = New Date(CInt(Mid(cDms, 1, 4)), CInt(Mid(cDms, 5, 2)), CInt(Mid(cDms, 7, 2)))
        Else
            dAdatkuldesKezdoDatuma = New Date(Today.Year, 1, 1)
        End If
    End Sub

    Public Function CustomerAndPartners_SaveToFile(cMappa As String, dDatumtol As Date) As String
        Return Sql2CsvFile(cMappa, "Accounts",
            "SELECT [id] AS [AccountId],[Ügyfélkód] AS [CustomerCode],[Számlázási név] AS [Name],[Adószám] AS [TaxNumber],[Adószám közösségi] AS [EuTaxNumber]," &
            "[Számlázási ország] AS [Country],[Számlázási irányítószám] AS [PostCode],[Számlázási település] AS [City],[Számlázási cím] AS [Address]," &
            "[Telefon] AS [Phone],[Email] AS [Email],[Aktív] AS [Active],[Utolsó módosítás időpontja] AS [LastModified] " &
            "FROM pt_t_ugyfel WHERE [Utolsó módosítás időpontja]>=? ORDER BY [id]", {dDatumtol.Date})
    End Function

    ''' <summary>
    ''' The vehicles brought in for service since the day, with the data recorded at the visit.
    ''' </summary>
    Public Function Vehicles_SaveToFile(cMappa As String, dDatumtol As Date) As String
        Return Sql2CsvFile(cMappa, "Vehicles",
            "SELECT j.[pt_sz_bejelentetthiba_id] AS [ServiceOrderId],b.[pt_t_ugyfel_id] AS [AccountId],j.[Rendszám] AS [PlateNumber],j.[Alvázszám] AS [VIN]," &
            "j.[Gyártmány] AS [Make],j.[Típus] AS [Model],j.[Évjárat] AS [ModelYear],j.[Motorszám] AS [EngineNumber],j.[Forgalomba helyezés dátuma] AS [FirstRegistration]," &
            "j.[Műszaki érvényességi dátuma] AS [InspectionValidUntil],j.[Kilóméteróra állása] AS [Mileage],b.[Kelt] AS [VisitDate] " &
            "FROM pt_v_sz_bejelentetthiba_jarmu j LEFT JOIN pt_sz_bejelentetthiba b ON b.[id]=j.[pt_sz_bejelentetthiba_id] " &
            "WHERE b.[Kelt]>=? ORDER BY b.[Kelt],j.[pt_sz_bejelentetthiba_id]", {dDatumtol.Date})
    End Function

    ''' <summary>
    ''' The contact persons of the customers changed since the day.
    ''' </summary>
    Public Function Contacts_SaveToFile(cMappa As String, dDatumtol As Date) As String
        Return Sql2CsvFile(cMappa, "Contact",
            "SELECT k.[id] AS [ContactId],k.[pt_t_ugyfel_id] AS [AccountId],k.[Kapcsolattartó neve] AS [Name],k.[Kapcsolattartó telefon] AS [Phone],k.[Kapcsolattartó email(ek)] AS [Email] " &
            "FROM pt_t_ugyfel_kapcsolattarto k LEFT JOIN pt_t_ugyfel u ON u.[id]=k.[pt_t_ugyfel_id] " &
            "WHERE u.[Utolsó módosítás időpontja]>=? ORDER BY k.[id]", {dDatumtol.Date})
    End Function

    ''' <summary>
    ''' The customers' CRM cases opened since the day; the case's main process is the campaign.
    ''' </summary>
    Public Function Campaign_SaveToFile(cMappa As String, dDatumtol As Date) As String
        Return Sql2CsvFile(cMappa, "Campaign",
            "SELECT c.[id] AS [CampaignMemberId],f.[Főfolyamat elnevezése] AS [Campaign],c.[pt_t_ugyfel_id] AS [AccountId],c.[Kelt] AS [Date],c.[Határidő] AS [DueDate]," &
            "c.[Lezárva] AS [Closed],c.[Telefonszám] AS [Phone],c.[Email] AS [Email] " &
            "FROM pt_crm_ugy c LEFT JOIN pt_crm_fofolyamat f ON f.[id]=c.[pt_crm_fofolyamat_id] " &
            "WHERE c.[Kelt]>=? ORDER BY c.[id]", {dDatumtol.Date})
    End Function

    ''' <summary>
    ''' The recorded (not temporary) invoices dated from the day: one row per invoice.
    ''' </summary>
    Public Function ServiceSparePartsSales_SaveToFile(cMappa As String, dDatumtol As Date) As String
        Return Sql2CsvFile(cMappa, "ServiceSparePartsSales",
            "SELECT [id] AS [InvoiceId],[Bizonylat sorszám] AS [InvoiceNumber],[Kelt] AS [InvoiceDate],[Teljesítés dátuma] AS [DeliveryDate],[pt_t_ugyfel_id] AS [AccountId]," &
            "[Ügyfél neve] AS [CustomerName],[Pénznem] AS [Currency],[Bizonylat nettó érték] AS [NetAmount],[Bizonylat ÁFA érték] AS [VatAmount],[Bizonylat bruttó érték] AS [GrossAmount]," &
            "[Érvénytelen] AS [Cancelled] FROM pt_m_bizonylat_fej " &
            "WHERE [pt_x_bizonylattipus_id]=? AND [tmp]=FALSE AND [Kelt]>=? ORDER BY [id]", {pt.Biztip.Szamla, dDatumtol.Date})
    End Function

    ''' <summary>
    ''' The lines of the same invoices as ServiceSparePartsSales_SaveToFile.
    ''' </summary>
    Public Function ServiceSparePartsLines_SaveToFile(cMappa As String, dDatumtol As Date) As String
        Return Sql2CsvFile(cMappa, "ServiceSparePartsLines",
            "SELECT t.[pt_m_bizonylat_fej_id] AS [InvoiceId],t.[Sorrend] AS [LineNo],t.[Cikkszám] AS [PartNumber],t.[Tétel megnevezés] AS [Description],t.[Mennyiség] AS [Quantity]," &
            "t.[Mértékegység] AS [Unit],t.[Tétel nettó egységár] AS [UnitNetPrice],t.[Tétel nettó érték] AS [NetAmount],t.[ÁFA kulcs] AS [VatRate],t.[Tétel bruttó érték] AS [GrossAmount] " &
            "FROM pt_m_bizonylat_tetel t LEFT JOIN pt_m_bizonylat_fej f ON f.[id]=t.[pt_m_bizonylat_fej_id] " &
            "WHERE f.[pt_x_bizonylattipus_id]=? AND f.[tmp]=FALSE AND f.[Kelt]>=? ORDER BY t.[pt_m_bizonylat_fej_id],t.[Sorrend]", {pt.Biztip.Szamla, dDatumtol.Date})
    End Function

    ''' <summary>
    ''' Writes the query's rows as Adatkor_yyyyMMdd_HHmmss.csv. Text is quoted, numbers use a dot,
    ''' dates are yyyy-MM-dd (with HH:mm:ss when they carry a time).
    ''' </summary>
    Private Function Sql2CsvFile(cMappa As String, cAdatkor As String, cSql As String, aErtekek() As Object) As String
        If Not pt.Fejlesztes() Then On Error GoTo hiba
        If lTesztMod_CsakKevesRekodotKuld Then cSql &= " LIMIT " & nTesztRekordokSzama
        Dim dt As DataTable = pt.SQL.Sql2DataTableP(cSql, aErtekek, False)
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        Dim sb As New System.Text.StringBuilder
        For i As Integer = 0 To dt.Columns.Count - 1
            sb.Append(If(i = 0, "", ";")).Append(dt.Columns(i).ColumnName)
        Next
        sb.Append(vbCrLf)
        For Each dr As DataRow In dt.Rows
            For i As Integer = 0 To dt.Columns.Count - 1
                If i > 0 Then sb.Append(";")
                Dim o As Object = dr(i)
                If IsDBNull(o) Then Continue For
                If TypeOf o Is Date Then
                    Dim d As Date = CDate(o)
                    sb.Append(d.ToString(If(d.TimeOfDay.Ticks = 0, "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"), inv))
                ElseIf TypeOf o Is Boolean Then
                    sb.Append(If(CBool(o), "1", "0"))
                ElseIf TypeOf o Is String Then
                    sb.Append("""").Append(Replace(Replace(Replace(CStr(o), """", """"""), vbCr, " "), vbLf, " ")).Append("""")
                Else
                    sb.Append(Convert.ToString(o, inv))
                End If
            Next
            sb.Append(vbCrLf)
        Next
        Dim cFile As String = IO.Path.Combine(cMappa, cAdatkor & "_" & Format(Now, "yyyyMMdd_HHmmss") & ".csv")
        IO.File.WriteAllText(cFile, sb.ToString, New System.Text.UTF8Encoding(False))
        Return cFile
hiba:
        pt.HibaUz("DMS adatfájl készítése nem sikerült: " & cAdatkor, Err.GetException(), False, True, False, "")
        Return ""
    End Function
End Class
