' most_runtime: egyszerű helyettesítő a termék külön fordított belépési-adat könyvtárához
' (most_runtime.Class1). Semmit nem tartalmaz és nem dekódol: minden értéket a program
' konfigurációjából olvas. Sorrend: környezeti változó MOST_<FIÓK>_<MEZŐ> (pl.
' MOST_POSTGRESQLLOCALHOST_PASSWORD), majd a futó exe .config fájljának appSettings kulcsa
' <Fiók>.<Mező> (pl. PostgreSqlLocalhost.Password); ha egyik sincs megadva, az érték üres.
Imports System.Configuration
Imports System.Security

Public Class Class1

    ''' <summary>Egy bejelentkezési fiók felhasználóneve és jelszava a konfigurációból.</summary>
    Public Class Fiok
        Private ReadOnly cNev As String
        Friend Sub New(cFiokNeve As String)
            cNev = cFiokNeve
        End Sub
        Public ReadOnly Property Username As String
            Get
                Return Ertek("Username")
            End Get
        End Property
        Public ReadOnly Property Password As String
            Get
                Return Ertek("Password")
            End Get
        End Property
        Private Function Ertek(cMezo As String) As String
            Dim c = Environment.GetEnvironmentVariable(("MOST_" & cNev & "_" & cMezo).ToUpperInvariant())
            If c Is Nothing Then c = ConfigurationManager.AppSettings(cNev & "." & cMezo)
            Return If(c, "")
        End Function
    End Class

    Public Class BelepesiAdatok
        ''' <summary>A helyi PostgreSQL szerver (postgres felhasználó) jelszava.</summary>
        Public Shared ReadOnly PostgreSqlLocalhost As New Fiok("PostgreSqlLocalhost")
        ''' <summary>A központi (bejelentkezési) PostgreSQL szerver fiókja.</summary>
        Public Shared ReadOnly PostgreSqlSrv3 As New Fiok("PostgreSqlSrv3")
        ''' <summary>Az SMS-értesítéseket fogadó postafiók.</summary>
        Public Shared ReadOnly SmtpZaldaVikSms As New Fiok("SmtpZaldaVikSms")
    End Class

    ''' <summary>A szöveget karakterenként a SecureString-be tölti, majd csak olvashatóvá teszi.</summary>
    Public Shared Sub JelszotBetolto(sec As SecureString, cErtek As String)
        For Each ch In If(cErtek, "")
            sec.AppendChar(ch)
        Next
        sec.MakeReadOnly()
    End Sub
End Class
