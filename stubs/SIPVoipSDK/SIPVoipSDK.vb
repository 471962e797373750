' SIPVoipSDK: egyszerű helyettesítő az Abto VoIP SIP telefon SDK-hoz (CAbtoPhoneClass, CConfig,
' LogLevelType) a frm_Telefon által hívott tagokkal. SIP hangkészülék/SDK itt nem érhető el: a
' beállítások tárolódnak, az Initialize jelzi, hogy a regisztráció nem sikerült, a telefon soha nem
' kapcsolódik, a hívásindítás azonnal "hívás vége" eseménnyel zárul. Bekapcsolt naplózásnál
' (LogLevel, LogPath) minden hívott műveletet a naplófájlba ír.
Public Enum LogLevelType
    llNone
    llDetailed
End Enum

Public Class CConfig
    Public Property LogLevel As LogLevelType = LogLevelType.llNone
    Public Property LogPath As String = ""
    Public Property LicenseUserId As String = ""
    Public Property LicenseKey As String = ""
    Public Property RegDomain As String = ""
    Public Property ListenPort As Integer
    Public Property RegUser As String = ""
    Public Property RegAuthId As String = ""
    Public Property RegPass As String = ""
    Public Property KeepAliveTimeSIP As Integer
    Public Property KeepAliveTimeRTP As Integer
    Public Property RingToneEnabled As Integer
    Public Property MP3RecordingEnabled As Integer
    Friend Function Masolat() As CConfig
        Return DirectCast(MemberwiseClone(), CConfig)
    End Function
End Class

Public Class CAbtoPhoneClass
    Private Const cNincsEszkoz As String = "Nincs elérhető SIP telefon szolgáltatás ezen a gépen"
    Private alkalmazott As New CConfig
    Private nAktualisVonal As Integer = 1

    Public Event OnInitialized(Msg As String)
    Public Event OnRegistered(Msg As String)
    Public Event OnUnRegistered(Msg As String)
    Public Event OnIncomingCall(adress As String, lineId As Integer)
    Public Event OnEstablishedCall(adress As String, lineId As Integer)
    Public Event OnClearedCall(Msg As String, status As Integer, lineId As Integer)
    Public Event OnEstablishedConnection(addrFrom As String, addrTo As String, connectionId As Integer, lineId As Integer)
    Public Event OnClearedConnection(connectionId As Integer, lineId As Integer)
    Public Event OnPlayFinished(Msg As String)
    Public Event OnRecordFinished(Msg As String)
    Public Event OnDetectedAnswerTime(nTimeStamp As Integer, lineId As Integer)
    Public Event OnRemoteAlerting(nConnectionId As Integer, nResponseCode As Integer, cReasonMsg As String)
    Public Event OnVolumeUpdated()

    ''' <summary>A szerkeszthető beállítások; az ApplyConfig teszi őket érvényessé.</summary>
    Public ReadOnly Property Config As New CConfig
    Public Property PlaybackMuted As Integer
    Public Property RecordMuted As Integer
    Public Property PlaybackVolume As Integer = 100
    Public Property RecordVolume As Integer = 100

    Public Sub ApplyConfig()
        alkalmazott = Config.Masolat()
        Naplo("ApplyConfig: " & alkalmazott.RegUser & "@" & alkalmazott.RegDomain & ":" & alkalmazott.ListenPort)
    End Sub

    ''' <summary>Elindítja a telefont; beállított SIP szerver esetén a regisztráció sikertelen (nincs SIP kapcsolat).</summary>
    Public Sub Initialize()
        Naplo("Initialize")
        RaiseEvent OnInitialized(cNincsEszkoz)
        If alkalmazott.RegDomain <> "" Then
            RaiseEvent OnRegistered("503 Service Unavailable - " & cNincsEszkoz & " (" & alkalmazott.RegUser & "@" & alkalmazott.RegDomain & ")")
        End If
    End Sub

    Public Sub SetCurrentLine(nVonal As Integer)
        nAktualisVonal = nVonal
    End Sub
    ''' <summary>Kimenő hívás: kapcsolat híján azonnal befejeződik.</summary>
    Public Sub StartCall(cSzam As String)
        Naplo("StartCall: " & cSzam)
        RaiseEvent OnClearedCall("503 Service Unavailable - " & cNincsEszkoz & ": " & cSzam, 503, nAktualisVonal)
    End Sub

    ' Kapcsolat nélkül nincs fogadható, elutasítható, bontható vagy rögzíthető hívás: ezek csak naplóznak.
    Public Sub AnswerCall()
        Naplo("AnswerCall: nincs bejövő hívás a(z) " & nAktualisVonal & ". vonalon")
    End Sub
    Public Sub RejectCall()
        Naplo("RejectCall: nincs bejövő hívás a(z) " & nAktualisVonal & ". vonalon")
    End Sub
    Public Sub HangUpLastCall()
        Naplo("HangUpLastCall: nincs folyamatban lévő hívás")
    End Sub
    Public Sub TransferCall(cCel As String)
        Naplo("TransferCall: nincs folyamatban lévő hívás (" & cCel & ")")
    End Sub
    Public Sub SendTone(cHang As String)
        Naplo("SendTone: " & cHang & " (hangeszköz nélkül)")
    End Sub
    Public Sub StartRecording(cFajlNeve As String)
        Naplo("StartRecording: nincs rögzíthető hívás (" & cFajlNeve & ")")
    End Sub

    ''' <summary>Napló a beállított LogPath fájlba, ha a naplózás be van kapcsolva.</summary>
    Private Sub Naplo(cSzoveg As String)
        If alkalmazott.LogLevel = LogLevelType.llNone OrElse alkalmazott.LogPath = "" Then Exit Sub
        Try
            IO.File.AppendAllText(alkalmazott.LogPath, Now.ToString("yyyy.MM.dd HH:mm:ss") & " " & cSzoveg & Environment.NewLine)
        Catch ex As Exception
            ' A napló írásának hibája nem állíthatja meg a telefont.
        End Try
    End Sub
End Class
