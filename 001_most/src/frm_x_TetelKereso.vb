''' <summary>
''' Tétel keresése a pultnál: az aktív tételek listája (a táblázat saját szűrőjével), igény szerint
''' csak a vonalkóddal rendelkezők és a pénztárgépes gyorskód oszloppal. Az OK-val kiválasztott
''' tétel azonosítója a táblázat "id" oszlopa. Ha a hívó a Rendben gombot teszi CancelButton-ná,
''' az ablak csak böngészésre szolgál, és választás nélkül zárul.
''' </summary>
Public Class frm_x_TetelKereso
    Public lGyorskodIsJelenjenmeg As Boolean = False
    Public lCsakVonalkodostetelekListazasa As Boolean = False

    Private Sub frm_x_TetelKereso_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        pt.Dolgozom(Me, True)
        Usr_datagridview1.Adatfeltoltes("SELECT [Megnevezés],[Cikkszám],[Vonalkód]," & IIf(lGyorskodIsJelenjenmeg, "[Pénztárgépen gyorskód],", "") &
                                        "[Mértékegység],[Eladási bruttó egységár],[Pénznem],[id] FROM pt_v_t_tetel WHERE [Aktív]=TRUE " &
                                        IIf(lCsakVonalkodostetelekListazasa, "AND [Vonalkód]<>'' ", "") & "ORDER BY [Megnevezés]",
                                        Nothing, "", Nothing, Nothing, "", "", "", "", False)
        pt.Dolgozom(Me, False)
    End Sub

    Private Function CsakBongeszes() As Boolean
        Return Me.CancelButton Is cmd_Rendben
    End Function

    Private Sub Kivalaszt()
        If CsakBongeszes() Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Kivalaszt()
    End Sub

    Private Sub Usr_datagridview1_EntertNyomtak() Handles Usr_datagridview1.EntertNyomtak
        If Not CsakBongeszes() Then Kivalaszt()
    End Sub

    Private Sub Usr_datagridview1_TablazatonDuplaKlikk() Handles Usr_datagridview1.TablazatonDuplaKlikk
        If Not CsakBongeszes() Then Kivalaszt()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
