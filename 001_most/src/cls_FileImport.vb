''' <summary>
''' Imports the rows of a tab separated UTF-8 text file into a master table, field by field as the
''' master-data screen describes them (EgyMezoFelvetele). The first row holds the column names;
''' columns may come in any order and unknown ones are skipped. A row whose unique field value is
''' already in the table updates that record, any other row is inserted. Everything runs in one
''' transaction, committed only when every row was accepted.
''' </summary>
Public Class cls_FileImport

    ''' <summary>
    ''' The screen's view or table; the rows are written to its table (pt_v_X → pt_X).
    ''' </summary>
    Public cSqlTableName As String = ""
    ''' <summary>
    ''' Records inserted or updated by the last ImportalasStart; 0 when nothing was committed.
    ''' </summary>
    Public nDb As Integer = 0

    Private Structure ImportMezo
        Dim cMezoNeve As String
        Dim lKotelezo As Boolean
        Dim lEgyediErtek As Boolean
        Dim cKapcsoltTabla As String
        Dim cKapcsoltMezo As String
        Dim lSzam As Boolean
        Dim lLogikai As Boolean
        Dim cIdMezo As String
        Dim lDatum As Boolean
    End Structure

    Private aMezok As New List(Of ImportMezo)

    ''' <summary>
    ''' One importable field. cKapcsoltTabla/cKapcsoltMezo name the table and column a combo's text
    ''' is looked up in; the id found is written to cIdMezo. lSzam: number, lLogikai: yes/no value,
    ''' lDatum: date.
    ''' </summary>
    Public Sub EgyMezoFelvetele(cMezoNeve As String, lKotelezo As Boolean, lEgyediErtek As Boolean, cKapcsoltTabla As String, cKapcsoltMezo As String,
                                lSzam As Boolean, lLogikai As Boolean, cIdMezo As String, lDatum As Boolean)
        Dim m As New ImportMezo
        m.cMezoNeve = cMezoNeve
        m.lKotelezo = lKotelezo
        m.lEgyediErtek = lEgyediErtek
        m.cKapcsoltTabla = pt.Strim(cKapcsoltTabla)
        m.cKapcsoltMezo = pt.Strim(cKapcsoltMezo)
        m.lSzam = lSzam
        m.lLogikai = lLogikai
        m.cIdMezo = pt.Strim(cIdMezo)
        m.lDatum = lDatum
        aMezok.Add(m)
    End Sub

    Public Sub ImportalasStart()
        If Not pt.Fejlesztes() Then On Error GoTo hiba
        nDb = 0
        Dim nSor As Integer = 0

        Dim cUzenet As String = pt_dic.x("Az import fájl formátuma tabulátorral tagolt szöveges és UTF8 kódolású.") & " " &
                                pt_dic.x("Az első sor az oszlopok neve, ezek a következők lehetnek (* kötelező, ! egyedi érték: ha már van ilyen rekord, akkor az módosul):") & vbCrLf
        For Each m As ImportMezo In aMezok
            cUzenet &= "'" & m.cMezoNeve & "'" & IIf(m.lKotelezo, "*", "") & IIf(m.lEgyediErtek, "!", "") & " "
        Next
        cUzenet &= vbCrLf & vbCrLf & pt_dic.x("Folytatás a fájl kiválasztásával?")
        If pt_MsgBox.MsgBox(cUzenet, MsgBoxStyle.YesNo + MsgBoxStyle.Question, pt_dic.x("Importálás")) <> MsgBoxResult.Yes Then Exit Sub

        Dim ofd As New OpenFileDialog
        ofd.Filter = "Szöveges fájlok (*.txt;*.csv)|*.txt;*.csv|Összes fájl (*.*)|*.*"
        If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim cTabla As String = pt.SQL.NezetNeve2TablaNeve(cSqlTableName)
        Dim aSorok As String() = IO.File.ReadAllLines(ofd.FileName, System.Text.Encoding.UTF8)
        If aSorok.Length < 2 Then Err.Raise(1, , pt_dic.x("A fájlban nincs adatsor."))

        ' The file's columns are matched to the fields by name, ignoring case.
        Dim aFejlec As String() = Split(aSorok(0), vbTab)
        Dim aOszlopMezo(UBound(aFejlec)) As Integer
        For i As Integer = 0 To UBound(aFejlec)
            aOszlopMezo(i) = -1
            For n As Integer = 0 To aMezok.Count - 1
                If pt.UA(aMezok(n).cMezoNeve) = pt.UA(pt.Strim(aFejlec(i))) Then aOszlopMezo(i) = n
            Next
        Next
        For n As Integer = 0 To aMezok.Count - 1
            If aMezok(n).lKotelezo AndAlso Array.IndexOf(aOszlopMezo, n) < 0 Then Err.Raise(1, , pt_dic.x("Kötelező oszlop hiányzik a fájlból:") & " " & aMezok(n).cMezoNeve)
        Next

        pt.SQL.BeginTransaction(pt_dic.x("Importálás") & ": " & cTabla, IsolationLevel.ReadCommitted, Nothing)
        Dim nDarab As Integer = 0
        For nSor = 1 To UBound(aSorok)
            If pt.Strim(aSorok(nSor)) = "" Then Continue For
            Dim aErtekek As String() = Split(aSorok(nSor), vbTab)
            Dim cSet As String = ""
            Dim cFeltetel As String = ""
            Dim aSet As New List(Of Object)
            Dim aFeltetel As New List(Of Object)
            For i As Integer = 0 To Math.Min(UBound(aErtekek), UBound(aOszlopMezo))
                If aOszlopMezo(i) < 0 Then Continue For
                Dim m As ImportMezo = aMezok(aOszlopMezo(i))
                Dim cErtek As String = pt.Strim(aErtekek(i))
                If m.lKotelezo AndAlso cErtek = "" Then Err.Raise(1, , pt_dic.x("Kötelező mező üres:") & " " & m.cMezoNeve)
                Dim cMezo As String = m.cMezoNeve
                Dim oErtek As Object
                If m.cKapcsoltTabla <> "" AndAlso m.cIdMezo <> "" Then
                    ' A combo's text is stored as the id of the linked record.
                    cMezo = m.cIdMezo
                    oErtek = 0
                    If cErtek <> "" Then
                        Dim dt As DataTable = pt.SQL.Sql2DataTableTranzakciobanP("SELECT [id] FROM " & m.cKapcsoltTabla & " WHERE [" & m.cKapcsoltMezo & "]=? LIMIT 1", {cErtek})
                        If dt.Rows.Count = 0 Then Err.Raise(1, , pt_dic.x("Nem található") & " " & m.cMezoNeve & ": " & cErtek)
                        oErtek = CInt(dt.Rows(0)("id"))
                    End If
                ElseIf m.lSzam Then
                    oErtek = pt.Sval(cErtek)
                ElseIf m.lLogikai Then
                    oErtek = pt.TombenKeres(New String() {"1", "X", "I", "IGEN", "TRUE", "YES"}, pt.UA(cErtek), False) >= 0
                ElseIf m.lDatum Then
                    oErtek = IIf(cErtek = "", DBNull.Value, pt.Str2DateTime(cErtek, "").Date)
                Else
                    oErtek = cErtek
                End If
                cSet &= IIf(cSet = "", "", ",") & "[" & cMezo & "]=?"
                aSet.Add(oErtek)
                If m.lEgyediErtek AndAlso cErtek <> "" Then cFeltetel &= IIf(cFeltetel = "", "", " AND ") & "[" & cMezo & "]=?" : aFeltetel.Add(oErtek)
            Next
            If cSet = "" Then Continue For

            Dim nId As Integer = 0
            If cFeltetel <> "" Then
                Dim dtVan As DataTable = pt.SQL.Sql2DataTableTranzakciobanP("SELECT [id] FROM " & cTabla & " WHERE " & cFeltetel & " LIMIT 1", aFeltetel.ToArray)
                If dtVan.Rows.Count > 0 Then nId = dtVan.Rows(0)("id")
            End If
            Dim lSiker As Boolean
            If nId > 0 Then
                aSet.Add(nId)
                lSiker = pt.SQL.Add2TransactionP("UPDATE " & cTabla & " SET " & cSet & " WHERE [id]=?", aSet.ToArray, -1, -1, True, "id")
            Else
                lSiker = pt.SQL.Add2TransactionP("INSERT INTO " & cTabla & " SET " & cSet, aSet.ToArray, -1, -1, True, "id")
            End If
            ' A refused statement has already rolled the transaction back and reported the error.
            If Not lSiker Then Exit Sub
            nDarab += 1
        Next

        If nDarab > 0 AndAlso pt.SQL.EndTransaction() Then nDb = nDarab
        Exit Sub
hiba:
        nDb = 0
        If pt.SQL.lTransactionActive Then pt.SQL.CancelTransaction()
        pt.HibaUz(pt_dic.x("Adatok importálása nem sikerült.") & " " & pt_dic.x("Sor") & ": " & (nSor + 1), Err.GetException)
    End Sub
End Class
