' ADODB: helyettesíti a Windows ADO COM-könyvtárát (Connection, Command, Recordset, Fields és három
' felsorolás) a program által hívott tagokkal, a System.Data.Odbc fölött (unixODBC).
' Az Access/Jet/dBASE meghajtók itt nem léteznek, ezért az Open érthető hibával leáll, amit a hívók
' már kezelnek. A Recordset kliensoldali: a lekérdezés minden sorát egyszerre betölti.
Imports System.Data.Odbc

Public Enum CursorLocationEnum
    adUseServer = 2
    adUseClient = 3
End Enum
Public Enum CursorTypeEnum
    adOpenForwardOnly = 0
    adOpenStatic = 3
End Enum
Public Enum LockTypeEnum
    adLockReadOnly = 1
    adLockPessimistic = 2
End Enum

Public Class Connection
    Friend odbc As OdbcConnection
    Public Property ConnectionString As String
    Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer

    ''' <summary>0 = zárt, 1 = nyitott (adStateClosed / adStateOpen).</summary>
    Public ReadOnly Property State As Integer
        Get
            Return If(odbc IsNot Nothing AndAlso odbc.State = ConnectionState.Open, 1, 0)
        End Get
    End Property

    Public Sub Open(Optional cConnectionString As String = Nothing)
        If cConnectionString IsNot Nothing Then ConnectionString = cConnectionString
        Dim uj As New OdbcConnection()
        Try
            uj.ConnectionString = ConnectionString
            uj.Open()
        Catch ex As Exception
            uj.Dispose()
            Throw New InvalidOperationException("Az adatforrás nem nyitható meg, mert a hozzá tartozó ODBC meghajtó ezen a gépen nem érhető el (" & ConnectionString & "): " & ex.Message, ex)
        End Try
        odbc = uj
    End Sub

    Public Sub Close()
        If odbc IsNot Nothing Then odbc.Dispose()
        odbc = Nothing
    End Sub

    ''' <summary>Lefuttatja az SQL-t; sorokat adó utasításnál azok egy nyitott Recordsetben jönnek vissza.</summary>
    Public Function Execute(cSql As String) As Recordset
        Dim rs As New Recordset()
        rs.Betolt(Me, cSql)
        Return rs
    End Function
End Class

Public Class Command
    Public Property ActiveConnection As Connection
    Public Property CommandText As String
    Public Function Execute() As Recordset
        Return ActiveConnection.Execute(CommandText)
    End Function
End Class

Public Class Field
    ''' <summary>A mező értéke; üres (NULL) mezőnél DBNull.Value.</summary>
    Public ReadOnly Property Value As Object
    Friend Sub New(oErtek As Object)
        Value = oErtek
    End Sub
    Public Overrides Function ToString() As String
        Return Convert.ToString(Value)
    End Function
End Class

Public Class Fields
    Private ReadOnly rs As Recordset
    Friend Sub New(r As Recordset)
        rs = r
    End Sub
    ''' <summary>Mező sorszám (0-tól) vagy név szerint; nem létező névre kivételt dob.</summary>
    Default Public ReadOnly Property Item(index As Object) As Field
        Get
            If rs.tabla Is Nothing Then Throw New InvalidOperationException("A Recordset zárva van.")
            Dim oszlop As DataColumn
            If TypeOf index Is String Then
                oszlop = rs.tabla.Columns(CStr(index))
                If oszlop Is Nothing Then Throw New IndexOutOfRangeException("A mező nem található a gyűjteményben: " & CStr(index))
            Else
                oszlop = rs.tabla.Columns(CInt(index))
            End If
            If rs.EOF Then Throw New InvalidOperationException("Nincs aktuális rekord (BOF vagy EOF).")
            Return New Field(rs.tabla.Rows(rs.pozicio)(oszlop))
        End Get
    End Property
End Class

Public Class Recordset
    Friend tabla As DataTable
    Friend pozicio As Integer
    Public Property Source As String
    Public Property ActiveConnection As Connection
    ''' <summary>
    ''' CursorType, CursorLocation and LockType are only stored here; every query is read in full at
    ''' once, while ADO honours these settings.
    ''' </summary>
    Public Property CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly
    Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
    Public Property LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly
    Public ReadOnly Property Fields As Fields

    Public Sub New()
        Fields = New Fields(Me)
    End Sub

    ''' <summary>Forrás: egy Command, egy SQL-szöveg, vagy (paraméter nélkül) a Source és az ActiveConnection.</summary>
    Public Sub Open(Optional oSource As Object = Nothing)
        Dim cmd = TryCast(oSource, Command)
        If cmd IsNot Nothing Then
            Betolt(cmd.ActiveConnection, cmd.CommandText)
        Else
            If oSource IsNot Nothing Then Source = CStr(oSource)
            Betolt(ActiveConnection, Source)
        End If
    End Sub

    Friend Sub Betolt(cn As Connection, cSql As String)
        If cn Is Nothing OrElse cn.State <> 1 Then Throw New InvalidOperationException("A kapcsolat nincs megnyitva.")
        ActiveConnection = cn
        Source = cSql
        Using c As New OdbcCommand(cSql, cn.odbc), r = c.ExecuteReader()
            If r.FieldCount > 0 Then
                Dim t As New DataTable()
                t.Load(r)
                tabla = t
                pozicio = 0
            End If
        End Using
    End Sub

    Public ReadOnly Property EOF As Boolean
        Get
            ' A recordset left without a table, such as after a statement that returns no rows or
            ' after Close, reports EOF here, whereas ADO raises an error on a closed recordset.
            Return tabla Is Nothing OrElse pozicio >= tabla.Rows.Count
        End Get
    End Property
    Public ReadOnly Property RecordCount As Integer
        Get
            ' The row count is returned for any cursor type, whereas ADO often gives -1 for a
            ' forward-only cursor.
            Return If(tabla Is Nothing, -1, tabla.Rows.Count)
        End Get
    End Property
    Public Sub MoveFirst()
        pozicio = 0
    End Sub
    Public Sub MoveNext()
        If EOF Then Throw New InvalidOperationException("Nincs aktuális rekord (EOF).")
        pozicio += 1
    End Sub
    Public Sub Close()
        tabla = Nothing
    End Sub
End Class
