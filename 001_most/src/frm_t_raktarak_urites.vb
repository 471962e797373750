''' <summary>
''' Kiválasztott raktárral kapcsolatos részleges törlés: a raktár bizonylatai (mozgásai) egy
''' napig bezárólag, a készlet sorai (lejárati dátumokkal, gyári számokkal) és a foglalásai,
''' a bejelöltek szerint, egy tranzakcióban.
''' </summary>
Public Class frm_t_raktarak_urites

    ''' <summary>
    ''' Id of the raktár to clear; the caller sets it before showing the form, and zero or less
    ''' makes OK stop with an error.
    ''' </summary>
    Public nPt_t_raktarak_id As Integer = 0

    Private Sub frm_t_raktarak_urites_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The label text is reused in the confirmation message, so the user sees which raktár will
        ' be cleared.
        lbl_Raktar.Text = pt_dic.x("Raktár") & ": " & pt.Id2Megnevezes(nPt_t_raktarak_id, "pt_t_raktarak", "Raktár elnevezése")
        dtp_Eddig.Value = Now.Date
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If nPt_t_raktarak_id <= 0 Then
            pt.SetError(lbl_Raktar, ErrorProvider1, pt_dic.x("Nincs kiválasztva raktár."))
            Exit Sub
        End If
        If Not chk_Mozgasok.Checked And Not chk_Keszlet.Checked And Not chk_Foglalasok.Checked Then
            pt.SetError(chk_Mozgasok, ErrorProvider1, pt_dic.x("Nincs kijelölve, mi legyen törölve."))
            Exit Sub
        End If
        If pt_MsgBox.MsgBox(pt.K(Me.Text) & vbCrLf & lbl_Raktar.Text & vbCrLf & vbCrLf & pt_dic.x("A törlés nem vonható vissza. Folytatja?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub

        pt.Dolgozom(Me, True)
        ' A header belongs to the raktár if the raktár is its base, partner or document-less base
        ' raktár, so transfers where it is only the partner are deleted too; all three
        ' placeholders get the same id.
        Dim cRaktarFej As String = "([Alap pt_t_raktarak_id]=? OR [Partner pt_t_raktarak_id]=? OR [Bizonylat nélküli alap pt_t_raktarak_id]=?)"
        Dim cKeszletSorok As String = "(SELECT [id] FROM pt_raktar_keszlet WHERE [pt_t_raktarak_id]=?)"
        Dim nMozgas, nKeszlet, nFoglalas As Integer
        Dim lOk As Boolean = pt.SQL.BeginTransaction(Me.Text, IsolationLevel.ReadCommitted, Nothing)
        If lOk And chk_Mozgasok.Checked Then
            Dim cFejek As String = "(SELECT [id] FROM pt_raktar_mozgas_fej WHERE " & cRaktarFej & " AND [Kelt]<=?)"
            ' The end is widened to the last second of the chosen day, e.g. day D gives D
            ' 23:59:59, so headers dated later that day still count; the same array feeds both
            ' deletes.
            Dim aFejek() As Object = {nPt_t_raktarak_id, nPt_t_raktarak_id, nPt_t_raktarak_id, dtp_Eddig.Value.Date.AddDays(1).AddSeconds(-1)}
            ' Items go first because they are found through their headers; deleting the headers
            ' first would empty the subquery and leave the items.
            lOk = pt.SQL.Add2TransactionP("DELETE FROM pt_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id] IN " & cFejek, aFejek, -1, -1, True, "id")
            If lOk Then lOk = pt.SQL.Add2TransactionP("DELETE FROM pt_raktar_mozgas_fej WHERE [id] IN " & cFejek, aFejek, -1, nMozgas, True, "id")
        End If
        If lOk And chk_Keszlet.Checked Then
            ' Expiry-date and serial-number rows are found through the raktár's stock rows, so
            ' they must go before pt_raktar_keszlet itself.
            lOk = pt.SQL.Add2TransactionP("DELETE FROM pt_raktar_keszlet_lejaratidatum WHERE [pt_raktar_keszlet_id] IN " & cKeszletSorok, {nPt_t_raktarak_id}, -1, -1, True, "id")
            If lOk Then lOk = pt.SQL.Add2TransactionP("DELETE FROM pt_raktar_keszlet_gyariszam WHERE [pt_raktar_keszlet_id] IN " & cKeszletSorok, {nPt_t_raktarak_id}, -1, -1, True, "id")
            If lOk Then lOk = pt.SQL.Add2TransactionP("DELETE FROM pt_raktar_keszlet WHERE [pt_t_raktarak_id]=?", {nPt_t_raktarak_id}, -1, nKeszlet, True, "id")
        End If
        If lOk And chk_Foglalasok.Checked Then
            lOk = pt.SQL.Add2TransactionP("DELETE FROM pt_gy_keszlet_foglalas WHERE [pt_t_raktarak_id]=?", {nPt_t_raktarak_id}, -1, nFoglalas, True, "id")
        End If
        ' Each step runs only while lOk is True, and EndTransaction is called only after every
        ' chosen delete succeeded; the counters passed as the fourth argument are what the message
        ' reports.
        If lOk AndAlso pt.SQL.EndTransaction() Then
            pt.Dolgozom(Me, False)
            pt_MsgBox.MsgBox(pt_dic.x("Kész") & ": " & Me.Text & vbCrLf &
                             IIf(chk_Mozgasok.Checked, pt_dic.x("Törölt raktári bizonylatok") & ": " & nMozgas & vbCrLf, "") &
                             IIf(chk_Keszlet.Checked, pt_dic.x("Törölt készlet sorok") & ": " & nKeszlet & vbCrLf, "") &
                             IIf(chk_Foglalasok.Checked, pt_dic.x("Törölt foglalások") & ": " & nFoglalas, ""), MsgBoxStyle.Information, Me.Text)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            ' On any failure the open transaction is cancelled and the form stays open.
            If pt.SQL.lTransactionActive Then pt.SQL.CancelTransaction()
            pt.Dolgozom(Me, False)
        End If
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
