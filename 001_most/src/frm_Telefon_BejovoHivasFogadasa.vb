''' <summary>
''' Shows an incoming call for one line and handles the user's answer or rejection. While the form
''' is visible, a timer that re-arms itself plays the ringtone. Answering selects the stored line,
''' starts the call and opens a call-details form filled with this call's start time, line,
''' connection, number and caller id. Rejecting, or closing without clicking, publishes the user as
''' available again.
''' </summary>
Public Class frm_Telefon_BejovoHivasFogadasa

    Public dHívásKezdeteIdőpont As Date
    Public nLineId As Integer = 0
    Public nConnectionId As Integer = 0
    ''' <summary>
    ''' Only the tick handler increments this and nothing here resets it, so it keeps counting
    ''' across showings of the same form instance.
    ''' </summary>
    Private nCsengetesekSzamaEddig As Integer = 0
    ''' <summary>
    ''' Both buttons set this, and it is cleared each time the form becomes visible; FormClosing
    ''' uses it to tell a closing without any click apart from a user decision.
    ''' </summary>
    Private lFelhasznaloReagaltKattintott As Boolean = False

    Private Sub frm_Telefon_BejovoHivasFogadasa_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Ha a form bezáródása misztikus módon történt meg, akkor legyen elérhető státuszban a felhasználó
        If lFelhasznaloReagaltKattintott = False Then
            pt_telefon.FelhasznaloStatuszKozzetesz(pt_telefon.TelefonFelhasznaloStatusz.Elerheto)
        End If
    End Sub

    Private Sub cmd_Elutasit_Click(sender As Object, e As EventArgs) Handles cmd_Elutasit.Click

        lFelhasznaloReagaltKattintott = True

        cmd_Elutasit.Enabled = False
        cmd_Fogad.Enabled = False
        ' The timer is stopped before Audio.Stop so no later tick can restart the ringtone.
        tmr_Csenget.Enabled = False

        My.Computer.Audio.Stop()

        ' The line must be selected first so that RejectCall acts on this call's line rather than
        ' whichever line is current.
        fRef_frm_Telefon.AbtoPhone.SetCurrentLine(nLineId)
        fRef_frm_Telefon.AbtoPhone.RejectCall()

        fRef_frm_Telefon.lElutasitottBejovoHivas = True

        ' A felhasználó státusza legyen újra szabad
        pt_telefon.FelhasznaloStatuszKozzetesz(pt_telefon.TelefonFelhasznaloStatusz.Elerheto)

        Me.Hide()


    End Sub

    Private Sub cmd_Elutasit_EnabledChanged(sender As Object, e As EventArgs) Handles cmd_Elutasit.EnabledChanged
        fRef_frm_Telefon.GombEngedveTiltva(sender)
    End Sub

    Private Sub cmd_Fogad_Click(sender As Object, e As EventArgs) Handles cmd_Fogad.Click

        lFelhasznaloReagaltKattintott = True

        fRef_frm_Telefon.AbtoPhone.SetCurrentLine(nLineId)
        fRef_frm_Telefon.AbtoPhone.RecordMuted = 1
        fRef_frm_Telefon.AbtoPhone.AnswerCall()

        tmr_Csenget.Enabled = False

        My.Computer.Audio.Stop()

        Me.Hide()

        fRef_frm_Telefon.fTelefon_HivasAdatlap = New frm_Telefon_HivasAdatlap
        fRef_frm_Telefon.fTelefon_HivasAdatlap.dHívásKezdeteIdőpont = dHívásKezdeteIdőpont
        fRef_frm_Telefon.fTelefon_HivasAdatlap.cHivasIrany = "Be"
        fRef_frm_Telefon.fTelefon_HivasAdatlap.nLineId = nLineId
        fRef_frm_Telefon.fTelefon_HivasAdatlap.nConnectionId = nConnectionId
        fRef_frm_Telefon.fTelefon_HivasAdatlap.txt_Hivotelefonszama.Text = txt_Hivotelefonszama.Text
        fRef_frm_Telefon.fTelefon_HivasAdatlap.nPt_t_ugyfel_id = Convert.ToInt32(pt.Sval(txt_Hivoneve.Tag))
        ' The title uses the display name from the first row of the connection table, so that
        ' table must hold at least one row.
        fRef_frm_Telefon.fTelefon_HivasAdatlap.Text = "Hívásadatlap - " & fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat.Rows(0)("Kijelzett név")
        pt.fRef_frm_Telefon.SarokbaLe(pt.fRef_frm_Telefon.fTelefon_HivasAdatlap)

        ' The line id is cleared only after it has been copied to the details form.
        nLineId = 0
    End Sub

    Private Sub cmd_Fogad_EnabledChanged(sender As Object, e As EventArgs) Handles cmd_Fogad.EnabledChanged
        fRef_frm_Telefon.GombEngedveTiltva(sender)
    End Sub

    Private Sub tmr_Csenget_Tick(sender As Object, e As EventArgs) Handles tmr_Csenget.Tick

        ' The timer is disabled on entry and re-enabled only at the end, so each early exit stops
        ' the ringing for good.
        tmr_Csenget.Enabled = False

        ' With mode 1, the first tick plays at count 0 and sets the count to 1, and the next tick
        ' exits. Mode 2 never plays, and any other mode rings on every tick.
        If nCsengetesekSzamaEddig >= 1 And fRef_frm_Telefon.cmb_CsengetesiMod.SelectedIndex = 1 Then
            ' Csak egyszer kérleltessen
            Exit Sub
        ElseIf fRef_frm_Telefon.cmb_CsengetesiMod.SelectedIndex = 2 Then
            ' Ne legyen egyáltalán csengetés
            Exit Sub
        End If

        Dim f As String = "telephone-ring.wav"

        ' A missing file skips the sound but still counts the ring and re-arms the timer.
        If System.IO.File.Exists(f) Then
            My.Computer.Audio.Play(f, AudioPlayMode.Background)
        End If

        nCsengetesekSzamaEddig += 1

        tmr_Csenget.Enabled = True
    End Sub

    Private Sub frm_Telefon_BejovoHivasFogadasa_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True Then
            lFelhasznaloReagaltKattintott = False
            ' Calling the tick handler directly rings at once instead of waiting one timer
            ' interval.
            tmr_Csenget_Tick(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub frm_Telefon_BejovoHivasFogadasa_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
