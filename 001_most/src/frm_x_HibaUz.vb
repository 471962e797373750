' Shows an error on tab pages (message, details, extra data, environment) and offers a context
' menu of recovery actions, most of which call the shared pt object or click the matching item on
' the main form. The caller sets lAbort before showing the form: when true, the OK button ends the
' process with exit code 1; otherwise it only closes the form. When an invoice file was given at
' startup and unattended invoicing is on, a timer counts down and presses the OK button itself
' unless the mouse moves over the form. The error report button gathers every tab text plus
' company and user data into a self-submitting HTML form in the temp folder and opens it.
Imports System.Web

Public Class frm_x_HibaUz

    ''' <summary>
    ''' Read by the VisibleChanged handler and by cmd_Rendben_Click, so it must be set before the
    ''' form becomes visible for the title and button text to match the mode.
    ''' </summary>
    Public lAbort As Boolean = False ' Abort lett választva => kilép a program

    ''' <summary>
    ''' Holds the button caption from the first timer tick, so each countdown tick adds its number
    ''' to the original text instead of to the previous number; empty means not captured yet.
    ''' </summary>
    Dim cEredetiBezarGombSzoveg As String = ""

    Private Sub frm_x_HibaUz_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub frm_x_HibaUz_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub

    Private Sub frm_x_HibaUz_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Any mouse movement stops the automatic close, and the new caption also drops the
        ' countdown suffix.
        If tmr_AutoBezar.Enabled Then
            tmr_AutoBezar.Enabled = False
            cmd_Rendben.Text = pt_dic.x("Kilépés")
        End If
    End Sub


    Private Sub frm_x_HibaUz_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' In abort mode the message box takes the critical-error colour from txt_KritikusHiba,
            ' and the current time is added to the title.
            If lAbort Then
                UsrTextMgjelenito_HibaSzovege.TextBox1.BackColor = txt_KritikusHiba.BackColor
                Me.Text &= " - ZaldaVik MOST - " & Now()
                cmd_Rendben.Text = "Kilépés"
            Else
            End If
            ' Appended rather than assigned, so it builds on whatever title the form already has,
            ' including the abort suffix set above.
            Me.Text = Me.Text & " " & ProductName & " - " & pt.Verzio3 & " " & pt.GetBuildDateString()
            ' The countdown starts only when an invoice file name was given at startup and
            ' unattended invoicing is switched on; otherwise the form waits for the user.
            If pt.cSzamlaFileNeveInditaskor <> "" Then
                If pt.FelugyeletNelkuliSzamlazas Then
                    tmr_AutoBezar.Enabled = True
                End If
            End If
            ' Brings the form to the front and activates it so the message is not left behind
            ' other windows.
            BringToFront()
            Activate()
        End If
    End Sub

    Private Sub cmd_Rendben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Rendben.Click
        ' The button is disabled first so a second click or a late timer tick cannot run this
        ' handler again while it closes or exits (Mono does not close a disabled form).
        cmd_Rendben.Enabled = False
        If Not lAbort Then
            Me.Close()
        Else
            ' Exit code 1 is set before End so the process reports failure to whatever started it.
            Environment.ExitCode = 1
            Try
                End
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub KilépésAProgrambólToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KilépésAProgrambólToolStripMenuItem.Click
        'Kilépés a programból elindítva
        '--------------------------------
        On Error GoTo hiba
        ' Disabling the whole form first keeps other menu items from running while the connection
        ' is being closed.
        Me.Enabled = False

        If Not IsNothing(pt.SQL.PGcon) Then
            If pt.SQL.PGcon.State = ConnectionState.Open Then
                pt.SQL.PGcon.Close()
            End If
        End If

        ' Ends with exit code 0, unlike the abort path of the OK button.
        Environment.Exit(0)

        Exit Sub
' Any error in the steps above comes here, and the program still ends through End.
hiba:
        Err.Clear()
        End
    End Sub

    Private Sub AdatbázisSzervizToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdatbázisSzervizToolStripMenuItem.Click
        'Adatbázis szerviz elindítva
        '----------------------------

        pt.SQL.AdatbazisSzerviz()

    End Sub

    Private Sub ProgramFrissítéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProgramFrissítéseToolStripMenuItem.Click
        'Program frissítése elindítva
        '-----------------------------

        pt.UjVerzioEllenorzese(Me, sender)
    End Sub

    Private Sub AktiválókódBeírásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AktiválókódBeírásaToolStripMenuItem.Click
        'Aktiválókód beírása elindítva
        '------------------------------

        pt.frm_Main_ref.TermékAktiválásToolStripMenuItem.PerformClick()

    End Sub

    Private Sub LejártModulokRendeléseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LejártModulokRendeléseToolStripMenuItem.Click
        'Lejárt modulok rendelése elindította
        '-------------------------------------

        pt.WebesRendelesInditasa(Nothing)

    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub TávsegítségKéréseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TávsegítségKéréseToolStripMenuItem.Click
        'Távsegítség kérése elindítva
        '-----------------------------

        pt.TavsegitsegKerese()

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The check mark is refreshed from the stored setting each time before the menu is shown:
        ' 0 means unchecked, any other value checked.
        If pt.RegRead("LOGIN_BelepesikepernyoAtlepese", 0) = 0 Then
            BelepesiKepernyoAtlepeseToolStripMenuItem.CheckState = CheckState.Unchecked
        Else
            BelepesiKepernyoAtlepeseToolStripMenuItem.CheckState = CheckState.Checked
        End If
        pt.GombhozTartozoMenuMegjelenitese(sender, ContextMenuStrip1, True)

    End Sub

    Private Sub ÜgyfélszolgálatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜgyfélszolgálatToolStripMenuItem.Click
        Process.Start("http://most.zaldavik.hu/contact")
    End Sub

    Private Sub AdatbázisMentéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdatbázisMentéseToolStripMenuItem.Click

        ' Forwarded only while the main form's item is enabled, so backup follows that item's
        ' state.
        If pt.frm_Main_ref.AdatbázisMentéseToolStripMenuItem.Enabled Then pt.frm_Main_ref.AdatbázisMentéseToolStripMenuItem.PerformClick()
    End Sub

    Private Sub BelepesiKepernyoAtlepeseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BelepesiKepernyoAtlepeseToolStripMenuItem.Click
        ' CheckState is stored as its integer value (Unchecked 0, Checked 1), the same value
        ' Button1_Click reads back.
        pt.RegWrite("LOGIN_BelepesikepernyoAtlepese", CInt(BelepesiKepernyoAtlepeseToolStripMenuItem.CheckState))
    End Sub

    Private Sub lnk_Folytatas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Close()
    End Sub

    Private Sub AdatbázisVisszatöltéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdatbázisVisszatöltéseToolStripMenuItem.Click
        ' Forwarded only while the main form's restore item is enabled.
        If pt.frm_Main_ref.AdatbázisVisszatöltéseToolStripMenuItem.Enabled Then pt.frm_Main_ref.AdatbázisVisszatöltéseToolStripMenuItem.PerformClick()
    End Sub

    Private Sub tmr_AutoBezar_Tick(sender As Object, e As EventArgs) Handles tmr_AutoBezar.Tick
        ' Static, so the count survives between ticks and is never reset: the first tick shows
        ' "(30)", and the 30th shows "(1)", brings i to 0 and clicks the button.
        Static i As Integer = 30

        If cEredetiBezarGombSzoveg = "" Then
            cEredetiBezarGombSzoveg = cmd_Rendben.Text
        End If

        cmd_Rendben.Text = cEredetiBezarGombSzoveg & " (" & i & ")"

        i -= 1
        ' PerformClick goes through cmd_Rendben_Click, so the automatic close takes the same
        ' close-or-exit path as a manual click.
        If i <= 0 Then cmd_Rendben.PerformClick()
    End Sub

    Private Sub frm_x_HibaUz_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmd_Hibajelentese_Click(sender As Object, e As EventArgs) Handles cmd_Hibajelentese.Click
        'Hibajelentés elküldése az ügyfélszolgálati rendszerbe - formon keresztül
        '------------------------------------------------------------------------

        On Error GoTo hiba

        ' Turned off so the browser page opened at the end can come above this form.
        TopMost = False

        Dim cNev As String = ""
        Dim cEmail As String = ""
        Dim cTelefonszam As String = ""
        Dim cAdoSzam As String = ""

        ' The report starts with all four tab sections.
        Dim cUzenet As String = SzovegekOsszevonasaEgySzovegbe()

        ' Company and user fields are filled only when the connection exists and is open and the
        ' company row is loaded; otherwise they stay empty and the report is still sent.
        If Not IsNothing(pt.SQL.PGcon) AndAlso Not IsNothing(pt.drPt_t_cegadatok) Then
            If pt.SQL.PGcon.State = ConnectionState.Open Then
                cAdoSzam = pt.Strim(pt.drPt_t_cegadatok("Adószám"), "", False)
                cNev = pt.Strim(pt.drPt_t_cegadatok("Név"), "", False)
                If Not IsNothing(pt.dtPt_v_t_felhasznalo) Then
                    ' Only the first row of the user table is used.
                    If pt.dtPt_v_t_felhasznalo.Rows.Count > 0 Then
                        cNev &= " (" & pt.Strim(pt.dtPt_v_t_felhasznalo.Rows(0)("Név"), "", False) & ")"
                        cEmail = pt.Strim(pt.dtPt_v_t_felhasznalo.Rows(0)("Email"), "", False)
                        cTelefonszam = pt.Strim(pt.dtPt_v_t_felhasznalo.Rows(0)("Telefonszám"), "", False)
                    End If
                End If
            End If
        End If

        ' The extra data is added again after the combined sections, so when it is not empty it
        ' appears twice in the message.
        If UsrTextMgjelenito_XmlVagyEgyebAdat.TextBox1.Text <> "" Then
            cUzenet &= vbCrLf & vbCrLf & tp_XmlVagyEgyebAdat.Text & ":" & vbCrLf & UsrTextMgjelenito_XmlVagyEgyebAdat.TextBox1.Text
        End If


        ' HtmlAttributeEncode escapes quotes, ampersands and angle brackets, so no value can end
        ' the value="..." attribute early or add markup.
        Dim encode = Function(ertek As String) HttpUtility.HtmlAttributeEncode(ertek)

        ' The page posts itself on load, so the long message travels in the request body; the
        ' &amp; in the action is the HTML-escaped ampersand of the query string.
        Dim html As String =
"<!DOCTYPE html>" &
"<html><head><meta charset=""utf-8""></head>" &
"<body onload=""document.forms[0].submit()"">" &
"<form method=""post"" action=""https://zaldavik.hu/ugyfelszolgalat/index.php?a=add&amp;catid=17"">" &
"<input type=""hidden"" name=""custom2"" value=""" & encode(cAdoSzam) & """>" &
"<input type=""hidden"" name=""name"" value=""" & encode(cNev) & """>" &
"<input type=""hidden"" name=""email"" value=""" & encode(cEmail) & """>" &
"<input type=""hidden"" name=""custom1"" value=""" & encode(cTelefonszam) & """>" &
"<input type=""hidden"" name=""subject"" value=""ZaldaVik MOST hibajelentés"">" &
"<input type=""hidden"" name=""custom3"" value=""" & encode(cUzenet) & """>" &
"</form></body></html>"

        ' A fixed file name in the temp folder, overwritten on each report.
        Dim cPath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "zaldavik-hibajelentes.html")
        System.IO.File.WriteAllText(cPath, html, System.Text.Encoding.UTF8)
        ' Starting an .html file opens it with the system's default handler, normally the browser,
        ' which then submits the form.
        Process.Start(cPath)

        Exit Sub
hiba:
        ' On any error the busy state is cleared with pt.Dolgozom and the error text is shown with
        ' a request to contact support.
        pt.Dolgozom(Me, False)
        MsgBox("A hibajelentés elküldése sem sikerült, kérjük keresse ügyfélszolgálatunkat: www.zaldavik.hu" & vbCrLf &
               Err.Description, MsgBoxStyle.Exclamation, Text)
    End Sub

    Private Sub _cmd_Hibajelentese_Click(sender As Object, e As EventArgs)
        'Hibajelentés elküldése az ügyfélszolgálati rendszerbe
        '-----------------------------------------------------

        On Error GoTo hiba

        TopMost = False

        ' Builds the same report as a GET query string in the URL instead of a posted form.
        Dim cURL As String = "https://zaldavik.hu/ugyfelszolgalat/index.php?a=add&catid=17"
        Dim cUzenet As String = ""

        ' And evaluates both sides, which is harmless here because both are only IsNothing checks.
        If Not IsNothing(pt.SQL.PGcon) And Not IsNothing(pt.drPt_t_cegadatok) Then
            If pt.SQL.PGcon.State = ConnectionState.Open Then
                cURL &= "&custom2=" & pt.drPt_t_cegadatok("Adószám")
                cURL &= "&name=" & pt.drPt_t_cegadatok("Név")
                If Not IsNothing(pt.dtPt_v_t_felhasznalo) Then
                    ' The user's name is added in parentheses to the value of the name parameter
                    ' that was just appended.
                    cURL &= " (" & pt.Strim(pt.dtPt_v_t_felhasznalo.Rows(0)("Név"), "", False) & ")"
                    cURL &= "&email=" & pt.Strim(pt.dtPt_v_t_felhasznalo.Rows(0)("Email"), "", False)
                    cURL &= "&custom1=" & pt.Strim(pt.dtPt_v_t_felhasznalo.Rows(0)("Telefonszám"), "", False)
                End If
            End If
        End If
        cURL = cURL & "&subject=ZaldaVik MOST hibajelentés"

        cUzenet = SzovegekOsszevonasaEgySzovegbe()

        If UsrTextMgjelenito_XmlVagyEgyebAdat.TextBox1.Text <> "" Then
            cUzenet &= vbCrLf & vbCrLf & tp_XmlVagyEgyebAdat.Text & ":" & vbCrLf & UsrTextMgjelenito_XmlVagyEgyebAdat.TextBox1.Text
        End If

        ' Only the message is URL-encoded; spaces become + and line breaks become %0D%0A, while
        ' the company and user values above are appended as they are.
        cUzenet = System.Web.HttpUtility.UrlEncode(cUzenet)

        cURL = cURL & "&custom3=" & cUzenet

        Process.Start(cURL)

        Exit Sub
hiba:
        pt.Dolgozom(Me, False)
        MsgBox("A hibajelentés elküldése sem sikerült, kérjük keresse ügyfélszolgálatunkat: www.zaldavik.hu" & vbCrLf &
               Err.Description, MsgBoxStyle.Exclamation, Text)
    End Sub


    ''' <summary>
    ''' Builds four sections, each an upper-cased tab caption and a colon on its own line, then that
    ''' tab's text; for example a tab captioned "Details" gives a blank line, "DETAILS:", a line
    ''' break and the details text.
    ''' </summary>
    Public Function SzovegekOsszevonasaEgySzovegbe() As String
        'A formon lévő összes szöveg összefűzése egy szövegbe
        'User_szovegmgjelenitovel megjelenített szöveg továbbítása
        '---------------------------------------------------------

        Dim cUzenet As String = ""


        cUzenet &= vbCrLf & UCase(tp_HibaUzenet.Text) & ":" & vbCrLf
        cUzenet &= UsrTextMgjelenito_HibaSzovege.TextBox1.Text & vbCrLf

        cUzenet &= vbCrLf & UCase(tp_HibaReszletei.Text) & ":" & vbCrLf
        cUzenet &= UsrTextMgjelenito_Reszletes.TextBox1.Text & vbCrLf

        cUzenet &= vbCrLf & UCase(tp_XmlVagyEgyebAdat.Text) & ":" & vbCrLf
        cUzenet &= UsrTextMgjelenito_XmlVagyEgyebAdat.TextBox1.Text & vbCrLf

        cUzenet &= vbCrLf & UCase(tp_Kornyezet.Text) & ":" & vbCrLf
        cUzenet &= Usr_TextMgjelenito_Kornyezet.TextBox1.Text & vbCrLf

        Return cUzenet


    End Function


    Private Sub FelhőbeMentésBeállításaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FelhőbeMentésBeállításaToolStripMenuItem.Click
        pt.frm_Main_ref.FelhőbeMentésBeállításaToolStripMenuItem.PerformClick()

    End Sub

    Private Sub rtxt_HibaSzovege_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub rtxt_HibaSzovege_LinkClicked(sender As Object, e As LinkClickedEventArgs)
        ' Busy state is shown and TopMost turned off while the clicked link is opened, so the
        ' opened window can come forward; busy state is cleared afterwards.
        pt.Dolgozom(Me, True)
        Me.TopMost = False
        System.Diagnostics.Process.Start(e.LinkText)
        pt.Dolgozom(Me, False)
    End Sub
End Class
