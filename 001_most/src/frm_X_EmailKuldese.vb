' Lets the user write a subject and a rich-text body, keep a list of recipients and a list of
' attachments, and send the message either once to all recipients or separately to each one, with
' optional pauses between blocks. The two list boxes, lst_EmailCimlista and
' lstbox_csatoltFileneve, are the shared state. The link handlers add and remove entries, InfoKiir
' and CsatoltFileokMereteKiir refresh the labels from them, and cmd_Rendben_Click reads them to
' build cls_Mailer instances. The block size and delay are loaded from the registry in the Shown
' handler and written back at the start of every send click. Before showing the form, the caller
' can set lAzonnaliKuldes to start the send at once, and nKurzorPozicioSzovegben to place the
' caret in the body.
Imports System.IO

Public Class frm_X_EmailKuldese

    Public lRiportEmail As Boolean = False
    ''' <summary>
    ''' When True, the Shown handler clicks the send button right after loading the block settings,
    ''' so the send uses whatever subject, body and recipients the caller filled in beforehand.
    ''' </summary>
    Public lAzonnaliKuldes As Boolean = False

    ''' <summary>
    ''' Caret offset for the body text. The Shown handler applies it and focuses the editor only
    ''' when the value is above zero.
    ''' </summary>
    Public nKurzorPozicioSzovegben As Integer = 0

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the info label from the recipient count. Exactly one entry names that address; any
    ''' other count, zero included, reports only the number. It runs after each add or remove and
    ''' when the form is shown.
    ''' </summary>
    Sub InfoKiir()
        If lst_EmailCimlista.Items.Count = 1 Then
            lbl_Info.Text = "Az üzenet a(z) " & lst_EmailCimlista.Items(0) & " címre lesz kiküldve."
        Else
            lbl_Info.Text = "Az üzenet összesen " & lst_EmailCimlista.Items.Count & " címre lesz kiküldve."
        End If
    End Sub

    Private Sub frm_X_EmailKuldese_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' With no selection SelectedIndex is -1, so the removal is skipped rather than throwing.
        If lst_EmailCimlista.SelectedIndex < 0 Then Exit Sub
        lst_EmailCimlista.Items.RemoveAt(lst_EmailCimlista.SelectedIndex)
        InfoKiir()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

        ' The settings are stored under keys made of the form name and the control name, and they
        ' are saved before any check, so they persist even when the send is refused below.
        RegWrite_AB(Me.Name & "_" & nud_BlokkokEmailekSzama.Name, nud_BlokkokEmailekSzama.Value)
        RegWrite_AB(Me.Name & "_" & nud_BlokkokkesleltetesMp.Name, nud_BlokkokkesleltetesMp.Value)

        ' Without the module at most 3 recipients pass. For a list of 4 or 5 recipients this
        ' message appears instead of the domain check.
        If Not VanIlyenModul(modulekEnum.Hirlevelkuldo_G_10_000_500_000) AndAlso lst_EmailCimlista.Items.Count > 3 Then
            MsgBox("Hírlevél Küldő Program Modul nincs aktiválva. A maximális címzettek száma 3.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        If lst_EmailCimlista.Items.Count > 5 Then
            If Not Fejlesztes() Then
                ' Above 5 recipients, a sender address ending in this domain is refused unless
                ' Fejlesztes() is true. The comparison takes the last "ZALDAVIK.HU".Length
                ' characters of the address.
                If SRight(UA(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailSmtpEmail", ""), -1), "ZALDAVIK.HU".Length) = "ZALDAVIK.HU" Then
                    MsgBox("A maximális címtzettek száma 5. A ZaldaVik SMTP szervere nem használható tömeges emailek kiküldéséhez, ahhoz saját SMTP szerverrel kell rendelkeznie amit a Fájl / Beállítások / Email fülön tud beállítani.", MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If
            End If
        End If

        Dim n As Integer
        Dim i As Integer
        Dim cRiportSzoveg As String
        Dim lHiba As Boolean

        ' When the active control's type name matches usr_RichTextBox, the click inserts a line
        ' break at the caret of its inner RichTextBox and stops, so no send happens.
        If Me.ActiveControl.GetType.Name = Kontrollok.usr_RichTextBox.ToString Then
            Dim rich As usr_RichTextBox = Me.ActiveControl
            rich.RichTextBox1.SelectedText = vbCrLf
            Exit Sub
        End If

        ErrorProvider1.Clear()
        ' Subject and body must be non-empty. ErrorProvider1 is passed in so that the error mark
        ' appears beside the empty field.
        If TextBoxUres(txt_Targy, ErrorProvider1) Then Exit Sub
        If UsrRichBoxUres(UsrRichText_Szoveg, ErrorProvider1) Then Exit Sub

        ' An empty recipient list switches to the second tab and marks Label4.
        If lst_EmailCimlista.Items.Count = 0 Then
            TabControl1.SelectedIndex = 1
            ErrorProvider1.SetError(Label4, "A listában nincs egyetlen email sem.")
            Exit Sub
        End If

        n = 0
        cRiportSzoveg = ""

        ' Only sends to more than one recipient ask for confirmation. The question starts with the
        ' text of whichever radio button is checked.
        If lst_EmailCimlista.Items.Count > 1 Then
            Dim cKerdes = ""
            If rdo_EgyEmailTobbCimzettel.Checked Then
                cKerdes &= rdo_EgyEmailTobbCimzettel.Text & vbCrLf
            Else
                cKerdes &= rdo_TobbEmeailEgyesevel.Text & vbCrLf
            End If
            If MsgBox(cKerdes & K(ToolTip1.GetToolTip(cmd_Rendben)), MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        Dolgozom(Me, True)

        ' Each report line ends with the two characters backslash and n, because VB string
        ' literals have no escape sequences.
        cRiportSzoveg &= "Ez az email összefoglalás a(z) " & Application.ProductName & " programmal kiküldött emailekről.\n"
        cRiportSzoveg &= "\n"
        cRiportSzoveg &= "Küldés időpontja: " & Format(Snow, "yyyy.MM.dd HH:mm:ss") & "\n"
        cRiportSzoveg &= "Tárgy: " & txt_Targy.Text & "\n"
        cRiportSzoveg &= "Szöveg:\n-----\n" & UsrRichText_Szoveg.RichTextBox1.Text & "\n-----\n"
        cRiportSzoveg &= "\n"
        cRiportSzoveg &= "Email címek:\n"

        ' The range equals the recipient count, so both modes can set Value to i + 1 without
        ' exceeding Maximum.
        ProgressBar1.Maximum = lst_EmailCimlista.Items.Count
        ProgressBar1.Value = 0

        lHiba = False
        ' Builds one cls_Mailer per address, each with the same subject, body and attachments and
        ' a one-element recipient array. The first failed send sets lHiba and ends the loop, so
        ' later addresses are not tried and n holds the number sent successfully.
        If rdo_TobbEmeailEgyesevel.Checked Then
            For i = 0 To lst_EmailCimlista.Items.Count - 1
                ProgressBar1.Value = i + 1
                Dim Email As cls_Mailer
                ' Stays Nothing when there are no attachments; otherwise the array is rebuilt from
                ' the list on every iteration.
                Dim csatoltFileok() As String = Nothing
                If lstbox_csatoltFileneve.Items.Count > 0 Then
                    ReDim csatoltFileok(lstbox_csatoltFileneve.Items.Count - 1)

                    For k As Integer = 0 To lstbox_csatoltFileneve.Items.Count - 1
                        csatoltFileok(k) = lstbox_csatoltFileneve.Items(k)
                    Next
                End If

                Email = New cls_Mailer(New String() {lst_EmailCimlista.Items.Item(i)}, txt_Targy.Text, UsrRichText_Szoveg.RichTextBox1.Text, "", "", "", "", 0, False, csatoltFileok, Nothing, "", "", "", 30000, False)
                If Not Email.Kuldes() Then
                    lHiba = True
                    Exit For
                End If
                cRiportSzoveg &= Format(i + 1, "0000") & "->" & lst_EmailCimlista.Items(i) & "\n"
                n += 1

                ' Pauses after each full block except after the last address. Example: block size
                ' 10, delay 20, 25 recipients gives waits after n = 10 and n = 20 and none after
                ' 25. Each Sleep of 20 * 1000 ms blocks the UI thread, so Refresh is called first
                ' to show the waiting text.
                If n Mod nud_BlokkokEmailekSzama.Value = 0 AndAlso i < lst_EmailCimlista.Items.Count - 1 AndAlso nud_BlokkokkesleltetesMp.Value > 0 Then
                    lbl_Info.Text = n & "/" & lst_EmailCimlista.Items.Count & " email elküldve. Várakozás " & nud_BlokkokkesleltetesMp.Value & "mp..."
                    Me.Refresh()

                    System.Threading.Thread.Sleep(nud_BlokkokkesleltetesMp.Value * 1000)
                End If
                lbl_Info.Text = n & "/" & lst_EmailCimlista.Items.Count & " email elküldve."
                Me.Refresh()
            Next
            cRiportSzoveg &= "\n"
        End If

        ' Single-message mode puts every address into one array for one cls_Mailer, so n becomes 1
        ' on success and stays 0 on failure. The progress bar fills while the array is built,
        ' before anything is sent.
        If rdo_EgyEmailTobbCimzettel.Checked Then
            Dim csatoltFileok() As String = Nothing
            If lstbox_csatoltFileneve.Items.Count > 0 Then
                ReDim csatoltFileok(lstbox_csatoltFileneve.Items.Count - 1)

                For k As Integer = 0 To lstbox_csatoltFileneve.Items.Count - 1
                    csatoltFileok(k) = lstbox_csatoltFileneve.Items(k)
                Next
            End If

            Dim aCimlista(lst_EmailCimlista.Items.Count - 1) As String
            For i = 0 To lst_EmailCimlista.Items.Count - 1
                ProgressBar1.Value = i + 1
                aCimlista(i) = lst_EmailCimlista.Items.Item(i)
            Next
            Dim EmailTobb As New cls_Mailer(aCimlista, txt_Targy.Text, UsrRichText_Szoveg.RichTextBox1.Text, "", "", "", "", 0, False, csatoltFileok, Nothing, "", "", "", 30000, False)
            If Not EmailTobb.Kuldes() Then
                lHiba = True
            Else
                ' UBound + 1 is the array length, which equals the recipient count.
                cRiportSzoveg &= "Emailek küldése sikerült az összes " & UBound(aCimlista) + 1 & " címre."
                n += 1
            End If
            cRiportSzoveg &= "\n"
        End If

        cRiportSzoveg &= "RIPORT VÉGE\n"
        Dolgozom(Me, False)

        Dim cAzEmail As String = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_EmailSmtpEmail", "")
        ' A single recipient sent successfully closes the form silently. Every other outcome,
        ' including one recipient that failed with n = 0, shows the count, plus a warning when
        ' lHiba is set.
        If lst_EmailCimlista.Items.Count = 1 And n = 1 Then
        Else
            MsgBox("Összesen " & n & " email lett kiküldve. " & IIf(lHiba, "A küldés hibával megszakadt!!!", ""), IIf(lHiba, MsgBoxStyle.Exclamation, MsgBoxStyle.Information), Me.Text)
        End If

        ' The result is OK whenever execution reaches this point, whether or not lHiba is set.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
    Private Sub txt_Szoveg_GotFocus(sender As Object, e As EventArgs)
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txt_Szoveg_Leave(sender As Object, e As EventArgs)
        Me.AcceptButton = cmd_Rendben
    End Sub

    ''' <summary>
    ''' A file whose full path is already in the list is refused. Cancelling passes an empty string,
    ''' which FileCsatolasa ignores.
    ''' </summary>
    Private Sub lnk_Csatolas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Csatolas.LinkClicked
        Dim Ofd As New OpenFileDialog
        If Ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            For i = 0 To lstbox_csatoltFileneve.Items.Count - 1
                If Ofd.FileName = lstbox_csatoltFileneve.Items(i) Then
                    MsgBox("Ez a fájl már csatolva van!", MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If
            Next
            FileCsatolasa(Ofd.FileName)
        Else
            FileCsatolasa("")
        End If
    End Sub

    ''' <summary>
    ''' The path is added only when it is non-empty and File.Exists returns True for it; the total
    ''' size is then recomputed.
    ''' </summary>
    Sub FileCsatolasa(ByVal cFileNeve)
        If cFileNeve = "" Or Not File.Exists(cFileNeve) Then

        Else
            lstbox_csatoltFileneve.Items.Add(cFileNeve)

            Dim fiFile As New IO.FileInfo(cFileNeve)

            CsatoltFileokMereteKiir()
        End If
    End Sub

    ''' <summary>
    ''' Sums the current byte length of every listed file, so each file is measured as it is now on
    ''' disk. The KB total is grouped with spaces, then trimmed: 2 621 440 bytes gives 2560 KB,
    ''' shown as "2 560 KB".
    ''' </summary>
    Private Sub CsatoltFileokMereteKiir()
        Dim fMeret As Single = 0
        For i As Integer = 0 To lstbox_csatoltFileneve.Items.Count - 1
            Dim fiFile As New IO.FileInfo(lstbox_csatoltFileneve.Items(i))
            fMeret += fiFile.Length
        Next
        lbl_CsatoltFilemerete.Text = Trim(Format(fMeret / 1024, "### ### ### ##0")) & " KB"
    End Sub

    Private Sub lnk_csatoltFilemellozese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_csatoltFilemellozese.LinkClicked
        ' Only the selected attachment is removed, and the size label is recomputed from the files
        ' that remain.
        If lstbox_csatoltFileneve.SelectedIndex > -1 Then
            lstbox_csatoltFileneve.Items.RemoveAt(lstbox_csatoltFileneve.SelectedIndex)
            CsatoltFileokMereteKiir()
        End If
    End Sub

    Private Sub lnk_Uj_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Uj.LinkClicked
        ' InputBox returns an empty string on Cancel, so Cancel adds nothing. Any other input is
        ' added exactly as typed, with no format or duplicate check.
        Dim cALcim = InputBox(ToolTip1.GetToolTip(lnk_Uj), Me.Text & " - " & lnk_Uj.Text)
        If cALcim = "" Then Exit Sub
        lst_EmailCimlista.Items.Add(cALcim)
        InfoKiir()
    End Sub

    Private Sub txt_csatoltFileneve_DoubleClick(sender As Object, e As EventArgs)

    End Sub

    Private Sub txt_csatoltFileneve_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub lnk_SzovegMentese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_SzovegMentese.LinkClicked
        ' The body text is stored under the registry key held in the link's Tag.
        RegWrite_AB(lnk_SzovegMentese.Tag, UsrRichText_Szoveg.RichTextBox1.Text)
        BuborekTipp(sender, "Szöveg rögzítve.", lnk_SzovegMentese.Text)
    End Sub

    Private Sub lnk_CsomagosszesitoSzovege_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_CsomagosszesitoSzovege.LinkClicked
        Dim AutomatikusEmailekSzovege As String = ""
        ' Edits a registry-stored template for the packing-summary notification email. The value
        ' is written back only when the dialog returns OK, so Cancel leaves the stored text
        ' unchanged.
        AutomatikusEmailekSzovege = RegRead_AB("csomagertesito_email_szovege", "")
        If SzovegBeker(AutomatikusEmailekSzovege, lnk_CsomagosszesitoSzovege.Text, _
                       "Ez a szöveg jelenik meg a csomagolási összesítő értesítő emailben automatikusan. " & _
                       "Az <Adatok> blokkban lesznek a számla és egyéb adatok.") = Windows.Forms.DialogResult.OK Then
            RegWrite_AB("csomagertesito_email_szovege", AutomatikusEmailekSzovege)
        End If
    End Sub

    Private Sub lnk_Megtekint_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Megtekint.LinkClicked

        ErrorProvider1.Clear()
        ' A single attachment is selected automatically, so it can be viewed without picking it
        ' first.
        If lstbox_csatoltFileneve.Items.Count = 1 Then lstbox_csatoltFileneve.SelectedIndex = 0
        If lstbox_csatoltFileneve.SelectedIndex > -1 Then
            FileMutatHaVan(lstbox_csatoltFileneve.Items(lstbox_csatoltFileneve.SelectedIndex))
        Else
            SetError(sender, ErrorProvider1, x("Nincs kiválasztva csatolmány."))
        End If

    End Sub

    Private Sub UsrRichText_Szoveg_Load(sender As Object, e As EventArgs) Handles UsrRichText_Szoveg.Load

    End Sub

    ''' <summary>
    ''' Clearing AcceptButton while the body editor has focus keeps Enter from firing the send
    ''' button. The LostFocus handler below restores it.
    ''' </summary>
    Private Sub UsrRichText_Szoveg_Szoveg_GotFocus() Handles UsrRichText_Szoveg.Szoveg_GotFocus
        Me.AcceptButton = Nothing
    End Sub

    Private Sub UsrRichText_Szoveg_Szoveg_LostFocus() Handles UsrRichText_Szoveg.Szoveg_LostFocus
        Me.AcceptButton = cmd_Rendben
    End Sub

    Private Sub lstbox_csatoltFileneve_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstbox_csatoltFileneve.SelectedIndexChanged

    End Sub

    Private Sub lstbox_csatoltFileneve_DoubleClick(sender As Object, e As EventArgs) Handles lstbox_csatoltFileneve.DoubleClick
        Try
            ' Double-clicking with no selection indexes -1, and the empty Catch swallows the
            ' resulting exception.
            FileMutatHaVan(lstbox_csatoltFileneve.Items(lstbox_csatoltFileneve.SelectedIndex))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frm_X_EmailKuldese_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txt_Targy.Focus()
        UsrRichText_Szoveg.FormazasTiltasa(True)

        ' When no registry value exists, the defaults are 10 addresses per block and a 20-second
        ' delay.
        nud_BlokkokEmailekSzama.Value = RegRead_AB(Me.Name & "_" & nud_BlokkokEmailekSzama.Name, 10)
        nud_BlokkokkesleltetesMp.Value = Sval(RegRead_AB(Me.Name & "_" & nud_BlokkokkesleltetesMp.Name, 20))

        InfoKiir()

        ' Runs after the settings are loaded, so an immediate send uses the stored block size and
        ' delay. The caret positioning below runs only after the send handler returns.
        If lAzonnaliKuldes Then cmd_Rendben.PerformClick()

        Dolgozom(Me, False)

        If nKurzorPozicioSzovegben > 0 Then
            UsrRichText_Szoveg.RichTextBox1.SelectionStart = nKurzorPozicioSzovegben
            Try
                UsrRichText_Szoveg.Focus()
                UsrRichText_Szoveg.RichTextBox1.Focus()
            Catch ex As Exception
            End Try
        End If
    End Sub

End Class
