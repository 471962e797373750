' A rich-text editing control whose toolbar handlers change the style, alignment, font or color of
' RichTextBox1's current selection, and also give undo, redo and symbol insertion.
' SablonokFelolvasasa must run before a template can be picked: it checks the source table name,
' fills cmd_SablonKivalaszto with that table's templates for one document type, loads the template
' flagged Alapértelmezett, and stores the table and name column in fields.
' cmd_SablonKivalaszto_DropDownItemClicked reads those fields to fetch the chosen template and
' append it. The host learns of edits and focus changes through three events, and can swap
' placeholder text with two replacement methods.
Imports System.Text.RegularExpressions

Public Class usr_RichTextBox
    ''' <summary>
    ''' Start offset passed to RichTextBox1.Print; it is reset to 0 before each preview, and the
    ''' page handler compares it with TextLength to decide whether another page follows.
    ''' </summary>
    Dim checkPrint As Integer
    ''' <summary>
    ''' Both fields are set only at the end of SablonokFelolvasasa and are concatenated into the
    ''' template query in the drop-down handler, so that call has to come first.
    ''' </summary>
    Dim cForrasSzovegTabla As String 'Bizonylatzáró szövegek tábla vagy Bizonylbatkísérő szövegek tábla.
    Dim cForrasSzovegMegnevezesMezo As String 'Pl.: Bizonylatzáró szöveg megnevezése vagy Bizonylatkísérő szöveg megnevezése

    Private Sub cmd_Bold_Click(sender As Object, e As EventArgs) Handles cmd_Bold.Click
        Try 'GPF elkerülése.
            ' Or adds Bold and keeps the other style bits, while Xor clears it because that branch
            ' runs only when Bold is set, e.g. Bold|Italic Xor Bold gives Italic. SelectionFont is
            ' Nothing when the selection mixes fonts, so the access throws, the empty Catch leaves
            ' the formatting as it was, and Focus still runs.
            If Not RichTextBox1.SelectionFont.Bold Then
                RichTextBox1.SelectionFont = New Font(CType(RichTextBox1.SelectionFont.Clone, Font), RichTextBox1.SelectionFont.Style Or FontStyle.Bold)
            Else
                RichTextBox1.SelectionFont = New Font(CType(RichTextBox1.SelectionFont.Clone, Font), RichTextBox1.SelectionFont.Style Xor FontStyle.Bold)
            End If
        Catch ex As Exception

        End Try

        RichTextBox1.Focus()
    End Sub

    Private Sub cmd_Dolt_Click(sender As Object, e As EventArgs) Handles cmd_Dolt.Click
        Try 'GPF elkerülése.
            If Not RichTextBox1.SelectionFont.Italic Then
                RichTextBox1.SelectionFont = New Font(CType(RichTextBox1.SelectionFont.Clone, Font), RichTextBox1.SelectionFont.Style Or FontStyle.Italic)
            Else
                RichTextBox1.SelectionFont = New Font(CType(RichTextBox1.SelectionFont.Clone, Font), RichTextBox1.SelectionFont.Style Xor FontStyle.Italic)
            End If
        Catch ex As Exception

        End Try
        RichTextBox1.Focus()
    End Sub

    Private Sub cmd_Alahuzott_Click(sender As Object, e As EventArgs) Handles cmd_Alahuzott.Click
        ' Unlike the bold and italic handlers, an error here jumps past the Focus call.
        On Error GoTo err_
        If Not RichTextBox1.SelectionFont.Underline Then
            RichTextBox1.SelectionFont = New Font(CType(RichTextBox1.SelectionFont.Clone, Font), RichTextBox1.SelectionFont.Style Or FontStyle.Underline)
        Else
            RichTextBox1.SelectionFont = New Font(CType(RichTextBox1.SelectionFont.Clone, Font), RichTextBox1.SelectionFont.Style Xor FontStyle.Underline)
        End If
        RichTextBox1.Focus()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub cmd_Balra_Click(sender As Object, e As EventArgs) Handles cmd_Balra.Click
        ' SelectionAlignment acts on every paragraph touched by the selection, or on the caret's
        ' paragraph when nothing is selected.
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
    End Sub

    Private Sub cmd_Kozepre_Click(sender As Object, e As EventArgs) Handles cmd_Kozepre.Click
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Center
    End Sub

    Private Sub cmd_Jobbra_Click(sender As Object, e As EventArgs) Handles cmd_Jobbra.Click
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Right
    End Sub

    Private Sub cmd_Font_Click(sender As Object, e As EventArgs) Handles cmd_Font.Click
        Dim frmFont As New FontDialog
        frmFont.ShowEffects = False
        frmFont.ShowColor = False
        frmFont.ShowApply = False
        ' The dialog opens on the selection's font; with effects and color hidden, only face, size
        ' and style can be chosen.
        frmFont.Font = RichTextBox1.SelectionFont
        If frmFont.ShowDialog() = Windows.Forms.DialogResult.OK Then
            RichTextBox1.SelectionFont = frmFont.Font
        End If
    End Sub

    Private Sub cmd_Szin_Click(sender As Object, e As EventArgs) Handles cmd_Szin.Click
        Dim frmColor As New ColorDialog

        If frmColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
            RichTextBox1.SelectionColor = frmColor.Color
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        RichTextBox1.Undo()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        RichTextBox1.Redo()
    End Sub

    Private Sub usr_RichTextBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

        '------------

        Dim clsPrinting As New cls_printing("A4", False, Nothing)
        ' Negative offsets in centimetres move the printed content up and to the left.
        clsPrinting.nEltolasX_Cm = -0.3
        clsPrinting.nEltolasY_Cm = -0.4

        checkPrint = 0

        ' The page handler is attached before NyomtatasiNezet so it is in place when the preview
        ' asks for pages.
        AddHandler clsPrinting.OldaltartalmanakNyomtatasa, AddressOf OldaltartalmanakNyomtatasa
        clsPrinting.NyomtatasiNezet("", "", "")

    End Sub

    ''' <summary>
    ''' For each page, the Do loop draws 28 lines (i from 0 to 27) at 8 cm across and i+1 cm down,
    ''' each holding pt.SzamBetuvel(i, 999999), and then prints the box's text from checkPrint.
    ''' </summary>
    Sub OldaltartalmanakNyomtatasa(ByRef sender As Object, ByRef e As System.Drawing.Printing.PrintPageEventArgs, ByRef cls As cls_printing)

        Dim graphic As Graphics = e.Graphics

        Dim i As Integer

        i = 0
        Do
            graphic.DrawString(Trim(pt.SzamBetuvel(i, 999999)), cls.fntAlapertelmezettNormal, Brushes.Black, cls.CmX(8), cls.CmY(i + 1))
            i = i + 1
        Loop While i <= 27

        ' IIf evaluates both branches and passes cls.CmY(25) only while checkPrint is 0, that is,
        ' on the first page.
        RichTextBox1.Print(checkPrint, RichTextBox1.TextLength, e, IIf(checkPrint = 0, cls.CmY(25), 0), False, 0)

        ' While the offset is below TextLength, HasMorePages makes the print engine call this
        ' handler again for another page.
        If checkPrint < RichTextBox1.TextLength Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

    End Sub

    ''' <summary>
    ''' Any table name other than the two listed raises error 1 before a query runs. The query
    ''' returns the name column, the Alapértelmezett flag and Szöveg for the given document type,
    ''' ordered by name.
    ''' </summary>
    Public Sub SablonokFelolvasasa(cForrasSzovegTabla As String, nPt_x_bizonylattipus_id As Integer)
        'Bizonylatzáró szövegek, vagy Bizonylatkísérő szövegek + Bizonylat típushoz tartozó szövegsablonok.

        Const cBizonylatzaroSzovegekMegnevezesMezo As String = "Bizonylatzáró szöveg megnevezése"
        Const cBizonylatkiseroSzovegekMegnevezesMezo As String = "Bizonylatkísérő szöveg megnevezése"

        Dim Dt As DataTable
        Dim cForrasSzovegMegnevezesMezo As String = ""
        Dim i As Integer

        Select Case cForrasSzovegTabla
            Case "pt_t_bizonylatzaroszovegek"
                cForrasSzovegMegnevezesMezo = cBizonylatzaroSzovegekMegnevezesMezo
            Case "pt_t_bizonylatkiseroszovegek"
                cForrasSzovegMegnevezesMezo = cBizonylatkiseroSzovegekMegnevezesMezo
            Case Else
                Err.Raise(1, Nothing, "Hibás paraméter a SablonokFelolvasasa függvény hívásához. A cForrasSzovegTabla értéke nem lehet: " & cForrasSzovegTabla)
        End Select


        'Betöltjük a szövegsablonokat.
        Dt = pt.SQL.Sql2DataTable("SELECT [" & cForrasSzovegMegnevezesMezo & "],[Alapértelmezett],[Szöveg] FROM " & cForrasSzovegTabla & " WHERE pt_x_bizonylattipus_id=" & nPt_x_bizonylattipus_id & " ORDER BY 1", False, Nothing)

        'Kiürítjük a cimbe bejegyzéseket a combobox godorból.
        cmd_SablonKivalaszto.DropDownItems.Clear()

        ' Each row adds its name to the drop-down. If several rows are flagged default, the last
        ' in name order wins because each one overwrites Rtf. If none is flagged, the box keeps
        ' its earlier content.
        For i = 0 To Dt.Rows.Count - 1

            'Kitöltjük a combobox godort.
            cmd_SablonKivalaszto.DropDownItems.Add(Dt.Rows(i)(0))

            'Szövegmező kitöltése az alapértelmezett sablon szövegével.
            If Dt.Rows(i)("Alapértelmezett") Then
                RichTextBox1.Rtf = pt.Sql2Rtf(Dt.Rows(i)("Szöveg"))
            End If

        Next

        ' The selector is hidden when the document type has no templates.
        If Dt.Rows.Count > 0 Then
            cmd_SablonKivalaszto.Visible = True
        Else
            cmd_SablonKivalaszto.Visible = False
        End If

        ' The local variable of the same name shadows the field, so Me. is needed to store it.
        Me.cForrasSzovegMegnevezesMezo = cForrasSzovegMegnevezesMezo 'Miért is ez kell? Hogy az eseményben selektálni tudjuk a szöveget a sablon tablából.
        Me.cForrasSzovegTabla = cForrasSzovegTabla

    End Sub

    ''' <summary>
    ''' Raised after a template is appended and on every LostFocus, whether or not the text actually
    ''' changed.
    ''' </summary>
    Public Event SzovegMegvaltoztatva()


    Private Sub cmd_SablonKivalaszto_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmd_SablonKivalaszto.DropDownItemClicked
        Dim Dt As DataTable

        ' The clicked item's text, passed through pt.SqlT, must match the name column exactly.
        ' LIMIT 1 returns at most one row, and with no row nothing changes.
        Dt = pt.SQL.Sql2DataTable("SELECT [Szöveg] FROM " & cForrasSzovegTabla & " WHERE [" & cForrasSzovegMegnevezesMezo & "]='" & pt.SqlT(e.ClickedItem.Text, -1, -1) & "' LIMIT 1", False, Nothing)

        If Dt.Rows.Count = 1 Then
            Try
                ' Existing content is kept: it is saved, the box is cleared, the saved RTF is put
                ' back, a line break is added, and the template goes in at the caret, which is
                ' then at the end. With "Hello" in the box and template "Bye", the result is
                ' "Hello", a new line, then "Bye". On failure a message is shown and no event is
                ' raised.
                RichTextBox1.SelectAll()
                Dim cSavedRtf As String = RichTextBox1.SelectedRtf
                Dim ReadedRtf As String = pt.Sql2Rtf(Dt.Rows(0)(0))
                RichTextBox1.Text = ""
                RichTextBox1.Rtf = ""
                RichTextBox1.SelectedRtf = cSavedRtf
                RichTextBox1.AppendText(vbCrLf)
                RichTextBox1.SelectedRtf = ReadedRtf
                RaiseEvent SzovegMegvaltoztatva()
            Catch ex As Exception
                MsgBox("A szöveg beolvasása nem sikerült: " & ex.Message, MsgBoxStyle.Exclamation, Nothing)
            End Try
        End If

    End Sub

    Private Sub RichTextBox1_GotFocus(sender As Object, e As EventArgs) Handles RichTextBox1.GotFocus
        RaiseEvent Szoveg_GotFocus()
    End Sub

    Public Event Szoveg_GotFocus()

    Public Event Szoveg_LostFocus()
    ''' <summary>
    ''' SzovegMegvaltoztatva is raised before Szoveg_LostFocus.
    ''' </summary>
    Private Sub RichTextBox1_LostFocus(sender As Object, e As EventArgs) Handles RichTextBox1.LostFocus
        RaiseEvent SzovegMegvaltoztatva()
        RaiseEvent Szoveg_LostFocus()
    End Sub

    ''' <summary>
    ''' True disables the eight formatting buttons. Undo, redo, symbol insertion and the template
    ''' selector stay enabled.
    ''' </summary>
    Public Sub FormazasTiltasa(lLetiltva As Boolean)
        cmd_Alahuzott.Enabled = Not lLetiltva
        cmd_Balra.Enabled = Not lLetiltva
        cmd_Bold.Enabled = Not lLetiltva
        cmd_Dolt.Enabled = Not lLetiltva
        cmd_Font.Enabled = Not lLetiltva
        cmd_Jobbra.Enabled = Not lLetiltva
        cmd_Kozepre.Enabled = Not lLetiltva
        cmd_Szin.Enabled = Not lLetiltva
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub usr_RichTextBox_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then

        End If
    End Sub

    Private Sub cmd_SzimbolumBeszurasa_Click(sender As Object, e As EventArgs) Handles cmd_SzimbolumBeszurasa.Click
        Dim frm As New frm_x_SzimbolumBeszurasa
        If pt.ShowForm(frm, ToolTip1, ParentForm, sender, True, True) = Windows.Forms.DialogResult.OK Then
            ' Font name comes from the dialog list's font, size from the box's base Font rather
            ' than the selection, and style is Regular. The inserted SelectedText takes on that
            ' font.
            RichTextBox1.SelectionFont = New Font(frm.ListBox1.Font.Name, RichTextBox1.Font.Size, FontStyle.Regular)
            RichTextBox1.SelectedText = frm.ListBox1.Text
            RichTextBox1.Focus()
        End If

    End Sub

    Public Sub SzovegCsere(cMit As String, cMire As String)

        Dim cRtfSzoveg As String = RichTextBox1.Rtf

        ' The non-greedy pattern picks out each <...> span of the raw RTF. Singleline lets a span
        ' cross line breaks and RTF control words.
        Dim matches = From m As Match In Regex.Matches(cRtfSzoveg, "<.*?>", RegexOptions.Singleline)
                      Select m.Value
        Dim maszkbeliSzovegReszletek As String() = matches.ToArray() ' MAszkba tett szöveg darabok a szövegben.

        Dim cCsereSzovegRtf As String = pt.Txt2Rtf(cMit, True)

        ' With no spans, UBound is -1 and the loop is skipped. Each match wraps the span in a
        ' minimal RTF header, turns it into plain text and compares simplified forms, e.g.
        ' "<Dátum>" and "< datum >" both become "datum". Replace then swaps every copy of that raw
        ' span in the current Rtf.
        For i = 0 To UBound(maszkbeliSzovegReszletek)
            Dim cMaszkbeliSzoveg As String = pt.Rtf2Txt("{\rtf1\ansi\ansicpg1250 " & maszkbeliSzovegReszletek(i) & "}")
            If EgyszerusitettSzoveg(cMaszkbeliSzoveg) = EgyszerusitettSzoveg(cMit) Then
                'Csere: 
                RichTextBox1.Rtf = RichTextBox1.Rtf.Replace(maszkbeliSzovegReszletek(i), pt.Txt2Rtf(cMire, True))
            End If
        Next

        Exit Sub

    End Sub

    ''' <summary>
    ''' FormD splits accented letters into a base letter plus combining marks. The marks are dropped
    ''' and only letters and digits are kept, in lower case: "Á-1 b" gives "a1b", and an empty
    ''' string gives "".
    ''' </summary>
    Private Function EgyszerusitettSzoveg(cSzoveg As String) As String
        Dim result As String = ""
        ' Normalizálás, ha szükséges
        Dim normalizedString As String = cSzoveg.Normalize(System.Text.NormalizationForm.FormD)

        For Each c As Char In normalizedString
            If System.Globalization.CharUnicodeInfo.GetUnicodeCategory(c) <> System.Globalization.UnicodeCategory.NonSpacingMark Then
                ' Ellenőrzés: karakter betű vagy szám
                If Char.IsLetterOrDigit(c) Then
                    result &= Char.ToLowerInvariant(c)
                End If
            End If
        Next

        Return result
    End Function

    Public Sub SzovegCsere20260729ig(cMit As String, cMire As String)

        If String.IsNullOrEmpty(cMit) Then
            Exit Sub 'Nincs mratkoaztatás.
        End If

        ' In development mode a test message appears for this one placeholder; the replacement
        ' goes ahead either way.
        If pt.Fejlesztes() AndAlso cMit = "<Dokumentum nyomtatásának dátuma és időpontja>" Then
            MsgBox("TESZT", MsgBoxStyle.OkOnly, Nothing)
        End If


        Dim nPos As Integer
        Dim nVarSzovegMegtalalhato As Integer

        Try
            cMit = pt.Strim(cMit, "", False)
            ' First pass: the RTF form of the search text is replaced in the raw Rtf. Errors are
            ' swallowed, so a failed pass leaves the text unchanged.
            RichTextBox1.Rtf = RichTextBox1.Rtf.Replace(pt.Txt2Rtf(cMit, True), pt.Txt2Rtf(cMire, True) & "")
        Catch ex As Exception
        End Try

        nVarSzovegMegtalalhato = 0
        Try
            cMit = pt.Strim(cMit, "", False)
            RichTextBox1.Select(0, 0)
            ' Second pass: each Find restarts from position 0, the hit is selected and overwritten
            ' through SelectedText, and nVarSzovegMegtalalhato counts the replacements.
            nPos = RichTextBox1.Find(cMit)

            While nPos >= 0
                RichTextBox1.Select(nPos, cMit.Length) 'Kijelöljük a keresett szöveg utáni szakaszszokat.
                RichTextBox1.SelectedText = cMire 'Csere.
                RichTextBox1.Select(0, 0)
                nPos = RichTextBox1.Find(cMit)
                nVarSzovegMegtalalhato = nVarSzovegMegtalalhato + 1
            End While
        Catch ex As Exception
        End Try

    End Sub

    Private Sub cmd_Sorkizart_Click(sender As Object, e As EventArgs)
        ' Appends \qj to every \pard in the RTF, which marks those paragraphs as justified.
        RichTextBox1.Rtf = RichTextBox1.Rtf.Replace("\pard", "\pard\qj")
    End Sub

    Private Sub cmd_SablonKivalaszto_Click(sender As Object, e As EventArgs) Handles cmd_SablonKivalaszto.Click

    End Sub

    ''' <summary>
    ''' Like EgyszerusitettSzoveg, but it upper-cases and keeps only ASCII A–Z and 0–9, so letters
    ''' with no ASCII base are dropped: "Ő-2 x" gives "O2X", and null or empty gives "".
    ''' </summary>
    Private Function OsszehasonlithatoSzoveg(cSzoveg As String) As String
        ' 1. Üres string ellenőrzés
        If String.IsNullOrEmpty(cSzoveg) Then
            Return ""
        End If

        ' 2. Unicode normalizálás (accentedek szétbontása)
        Dim normalizedString As String = cSzoveg.Normalize(System.Text.NormalizationForm.FormD)

        ' 3. Accentedek eltávolítása
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In normalizedString
            ' NonSpacingMark eltávolítása (diakritikus jelek)
            If System.Globalization.CharUnicodeInfo.GetUnicodeCategory(c) <> System.Globalization.UnicodeCategory.NonSpacingMark Then

                ' 4. Nagybetű konverzió
                c = Char.ToUpperInvariant(c)

                ' 5. Csak alfanumerikus karakterek maradnak (A–Z, 0–9)
                If (c >= "A"c AndAlso c <= "Z"c) OrElse (c >= "0"c AndAlso c <= "9"c) Then
                    sb.Append(c)
                End If
            End If
        Next

        Return sb.ToString()
    End Function

End Class
