' Builds the database side of the class: field and value pairs are gathered with InsertMezo and
' turned into a single INSERT statement by Insert, which sends it through Sql2Execute. Close shuts
' the shared PGcon connection and waits until it is closed. The constructor sets up the idle and
' typing timers and fills the SecureString credential fields, which GetPw turns back into plain
' strings when needed.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security
Imports Devart.Data.PostgreSql

Partial Public Class cls_sql
    Dim nPgRestoreOffset As Int64 = 0 '<-- Ez jelöli hányadik sortól kezdődően nézzen PostgreSQL adatokat
    Public cSzerverNevBeallitott As String = ""
    Dim lNezetekTorolve As Boolean = False
    Public lSqlNaplozas_Bekapcsolva As Boolean = False
    Dim lCreateNewDatabase As Boolean = False
    Public frmDolg As frm_X_Dolgozom = New frm_X_Dolgozom


    Public secPgMostPasswordLocal As SecureString = New SecureString
    Public secPgMostPasswordTm As SecureString = New SecureString
    Public secPgMostUserTm As SecureString = New SecureString

    Public secPgMostPasswordTSZ As SecureString = New SecureString
    Public secPgMostUserTSZ As SecureString = New SecureString
    Public secPgMostUser As SecureString = New SecureString '<- Ez a mostopró user-e

    Public lLocalAdatbazis As Boolean = False
    Public cTranzakcioneve As String = ""
    Public nCmbMaximalisSorokSzama = 75000
    Public lLetezoIndexTorlese As Boolean = False

    Public tmr_Gepeles As System.Windows.Forms.Timer = New System.Windows.Forms.Timer

    Public lTransactionActive As Boolean = False

    ''' <summary>
    ''' Calls Application.DoEvents while waiting for the connection to close, so the UI keeps
    ''' working. PGcon is then set to Nothing, so any later database call needs a new connection to
    ''' be created first.
    ''' </summary>
    Public Sub Close()

        PGcon.Close()
        Do Until PGcon.State = ConnectionState.Closed
            Application.DoEvents()
        Loop

        PGcon = Nothing
    End Sub
    Public Function Insert(aMezoEsErtek As sMezoEsErtek(), cTablaNeve As String) As Integer
        Dim i As Integer = 0
        Dim n As Integer = 0
        Dim cSQL As String = ""
        Dim cOszlopnevek As String
        Dim cErtekek As String
        Dim cValaszto As String = ""
        Dim cErtek As String = ""

        ' The table name and the field names go into the SQL text exactly as given. Only the
        ' values are formatted, through the pt helpers.
        cSQL = "INSERT INTO " & cTablaNeve & " "
        cErtekek = "("
        cOszlopnevek = "("

        For i = 0 To UBound(aMezoEsErtek)
            cOszlopnevek = cOszlopnevek & aMezoEsErtek(i).cMezo

            ' The value's runtime type name decides how it is written. For example, "abc" becomes
            ' a quoted string from pt.SqlT, a DateTime becomes a quoted date, and True becomes
            ' TRUE.
            Select Case aMezoEsErtek(i).oErtek.GetType().Name
                Case "Int16", "Int32", "Double", "Single", "Decimal"
                    cValaszto = pt.SqlSzam(aMezoEsErtek(i).oErtek, False)
                Case "String"
                    cValaszto = "'" & pt.SqlT(aMezoEsErtek(i).oErtek, -1, -1) & "'"
                Case "DateTime"
                    cValaszto = "'" & pt.SQL.SqlDatum(aMezoEsErtek(i).oErtek, False, False) & "'"
                Case "Boolean"
                    cValaszto = IIf(aMezoEsErtek(i).oErtek, "TRUE", "FALSE")
                Case Else
                    pt.HibaUz("Az SQL osztályban a(z) " & aMezoEsErtek(i).oErtek.GetType().Name & " típus nincs kezelve. Mező neve: " & aMezoEsErtek(i).cMezo & ".", Nothing, True, True, False, "")
            End Select

            cErtekek = cErtekek & cValaszto

            ' A comma follows every item except the last. With two fields (UBound = 1) this gives
            ' "([a],[b])" and "(v1,v2)".
            If (i <> UBound(aMezoEsErtek)) Then
                cOszlopnevek = cOszlopnevek & ","
                cErtekek = cErtekek & ","
            End If

        Next

        cErtekek = cErtekek & ")"
        cOszlopnevek = cOszlopnevek & ")"
        cSQL = cSQL & cOszlopnevek & " VALUES " & cErtekek

        ' n is passed to Sql2Execute together with "id", and its value after the call is what
        ' Insert returns.
        Sql2Execute(cSQL, False, n, True, 60, -1, "", "id")
        Return n
    End Function
    ''' <summary>
    ''' The array is ByRef, so the caller's array grows by one slot. A Nothing array becomes a
    ''' one-element array.
    ''' </summary>
    Public Sub InsertMezo(ByRef aMezoEsErtek As sMezoEsErtek(), cMezo As String, oErtek As Object)
        If IsNothing(aMezoEsErtek) Then
            ReDim aMezoEsErtek(0)
        Else
            ReDim Preserve aMezoEsErtek(UBound(aMezoEsErtek) + 1)
        End If

        ' Field names are wrapped in square brackets unless they already start with one. For
        ' example, "nev" becomes "[nev]".
        If Mid(cMezo, 1, 1) <> "[" Then
            cMezo = "[" & cMezo & "]"
        End If

        aMezoEsErtek(UBound(aMezoEsErtek)).cMezo = cMezo
        aMezoEsErtek(UBound(aMezoEsErtek)).oErtek = oErtek
    End Sub

    ''' <summary>
    ''' The SecureString is copied to an unmanaged BSTR and read into a managed string. Finally
    ''' zeroes and frees the BSTR even if the read throws, but the returned string is an ordinary
    ''' managed string.
    ''' </summary>
    Public Function GetPw(sec As SecureString) As String
        Dim ptrBstr As IntPtr = Marshal.SecureStringToBSTR(sec)
        Try
            Return Marshal.PtrToStringBSTR(ptrBstr)
        Finally
            Marshal.ZeroFreeBSTR(ptrBstr)
        End Try
    End Function

    Public Sub New()
        ' 300000 ms is 5 minutes. Because AutoReset is False, the timer fires once each time it is
        ' started.
        _idleTimer = New System.Timers.Timer
        _idleTimer.Interval = 300000
        _idleTimer.AutoReset = False
        AddHandler _idleTimer.Elapsed, AddressOf IdleTimerElapsed
        Me.IdleTimerElapsedStop()

        ' The typing timer starts disabled, with a 1-second interval.
        tmr_Gepeles.Enabled = False
        tmr_Gepeles.Interval = 1000

        ' When this local directory exists, the local password is built in place and made
        ' read-only. Otherwise it is loaded with JelszotBetolto like the other credentials.
        If Directory.Exists("C:\ZALDAVIK_MOTOR") Then
            secPgMostPasswordLocal.AppendChar("P"c)
            secPgMostPasswordLocal.AppendChar("L"c)
            secPgMostPasswordLocal.AppendChar("A"c)
            secPgMostPasswordLocal.AppendChar("C"c)
            secPgMostPasswordLocal.AppendChar("E"c)
            secPgMostPasswordLocal.AppendChar("H"c)
            secPgMostPasswordLocal.AppendChar("O"c)
            secPgMostPasswordLocal.AppendChar("L"c)
            secPgMostPasswordLocal.AppendChar("D"c)
            secPgMostPasswordLocal.AppendChar("E"c)
            secPgMostPasswordLocal.AppendChar("R"c)
            secPgMostPasswordLocal.AppendChar("1"c)
            secPgMostPasswordLocal.MakeReadOnly()
        Else
            most_runtime.Class1.JelszotBetolto(secPgMostPasswordLocal, most_runtime.Class1.BelepesiAdatok.PostgreSqlLocalhost.Password)
        End If

        most_runtime.Class1.JelszotBetolto(secPgMostUser, most_runtime.Class1.BelepesiAdatok.PostgreSqlSrv3.Username)
        most_runtime.Class1.JelszotBetolto(secPgMostPasswordTSZ, most_runtime.Class1.BelepesiAdatok.PostgreSqlSrv3.Password)
        most_runtime.Class1.JelszotBetolto(secPgMostUserTSZ, most_runtime.Class1.BelepesiAdatok.PostgreSqlSrv3.Username)
    End Sub
End Class
