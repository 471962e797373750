''' <summary>
''' Lets the user view and replace up to six pictures attached to the record whose id is in nID,
''' each held in one of six identical picker controls on TabPage1. When the form becomes visible, a
''' one-shot timer reads the stored pictures whose name starts with the record's prefix and puts
''' each into the picker whose name ends in the same digit. The six default-changed handlers keep at
''' most one picker's default box ticked. On OK, each picker showing its changed marker writes its
''' file back under the same slot-numbered name, so loading and saving must build that name
''' identically.
''' </summary>
Public Class frm_x_Fenykepek

    ''' <summary>
    ''' Must be set before the form is shown, because both the loader and the OK handler build the
    ''' stored picture names from it; with 42 the prefix becomes TETEL_00000042_.
    ''' </summary>
    Public nID As Integer 'a szülő frm-en kell feltölteni

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click

        ' Nothing is written on cancel, so the stored pictures stay as they were loaded.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frm_x_Fenykepek_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The tab caption follows the form's title as it stands at load time.
        TabPage1.Text = Me.Text

    End Sub

    Private Sub Usr_Kepvalaszto1_AlapertelmezettreKapcsolva() Handles Usr_Kepvalaszto1.AlapertelmezettreKapcsolva

        ' Raised when picker 1 becomes the default; clearing the other five keeps a single default
        ' among the six. The five sibling handlers below follow the same pattern, each skipping
        ' only its own picker.
        Usr_Kepvalaszto2.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto3.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto4.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto5.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto6.chk_Alapertelmezett.CheckState = CheckState.Unchecked

    End Sub

    Private Sub Usr_Kepvalaszto1_Load(sender As Object, e As EventArgs) Handles Usr_Kepvalaszto1.Load

    End Sub

    Private Sub Usr_Kepvalaszto2_AlapertelmezettreKapcsolva() Handles Usr_Kepvalaszto2.AlapertelmezettreKapcsolva

        Usr_Kepvalaszto1.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto3.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto4.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto5.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto6.chk_Alapertelmezett.CheckState = CheckState.Unchecked

    End Sub

    Private Sub Usr_Kepvalaszto2_Load(sender As Object, e As EventArgs) Handles Usr_Kepvalaszto2.Load

    End Sub

    Private Sub Usr_Kepvalaszto3_AlapertelmezettreKapcsolva() Handles Usr_Kepvalaszto3.AlapertelmezettreKapcsolva

        Usr_Kepvalaszto1.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto2.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto4.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto5.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto6.chk_Alapertelmezett.CheckState = CheckState.Unchecked

    End Sub

    Private Sub Usr_Kepvalaszto3_Load(sender As Object, e As EventArgs) Handles Usr_Kepvalaszto3.Load

    End Sub

    Private Sub Usr_Kepvalaszto4_AlapertelmezettreKapcsolva() Handles Usr_Kepvalaszto4.AlapertelmezettreKapcsolva

        Usr_Kepvalaszto1.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto2.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto3.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto5.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto6.chk_Alapertelmezett.CheckState = CheckState.Unchecked

    End Sub

    Private Sub Usr_Kepvalaszto4_Load(sender As Object, e As EventArgs) Handles Usr_Kepvalaszto4.Load

    End Sub

    Private Sub Usr_Kepvalaszto5_AlapertelmezettreKapcsolva() Handles Usr_Kepvalaszto5.AlapertelmezettreKapcsolva

        Usr_Kepvalaszto1.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto2.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto3.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto4.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto6.chk_Alapertelmezett.CheckState = CheckState.Unchecked

    End Sub

    Private Sub Usr_Kepvalaszto5_Load(sender As Object, e As EventArgs) Handles Usr_Kepvalaszto5.Load

    End Sub

    Private Sub Usr_Kepvalaszto6_AlapertelmezettreKapcsolva() Handles Usr_Kepvalaszto6.AlapertelmezettreKapcsolva

        Usr_Kepvalaszto1.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto2.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto3.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto4.chk_Alapertelmezett.CheckState = CheckState.Unchecked
        Usr_Kepvalaszto5.chk_Alapertelmezett.CheckState = CheckState.Unchecked

    End Sub

    Private Sub Usr_Kepvalaszto6_Load(sender As Object, e As EventArgs) Handles Usr_Kepvalaszto6.Load

    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

        ' A visible pct_Valtozott serves as the changed marker, so untouched slots are not written
        ' again. The name is the prefix plus the slot digit, e.g. nID 42 and slot 1 give
        ' TETEL_00000042_1, which is the pattern the loader's query and last-digit match rely on.
        ' The tooltip text is passed as the file's description, and the loader puts it back into
        ' the tooltip.
        If Usr_Kepvalaszto1.pct_Valtozott.Visible Then
            pt.SaveFile2Database(Usr_Kepvalaszto1.PictureBox1.Tag, -1, "TETEL_" & Format(nID, "00000000") & "_1", "pt_fajltarolo", nID, 0, "Fájl tartalma", "Fájl mérete (bájt)", "Fájl neve", Usr_Kepvalaszto1.ToolTip1.GetToolTip(Usr_Kepvalaszto1.PictureBox1))
        End If
        If Usr_Kepvalaszto2.pct_Valtozott.Visible Then
            pt.SaveFile2Database(Usr_Kepvalaszto2.PictureBox1.Tag, -1, "TETEL_" & Format(nID, "00000000") & "_2", "pt_fajltarolo", nID, 0, "Fájl tartalma", "Fájl mérete (bájt)", "Fájl neve", Usr_Kepvalaszto2.ToolTip1.GetToolTip(Usr_Kepvalaszto2.PictureBox1))
        End If
        If Usr_Kepvalaszto3.pct_Valtozott.Visible Then
            pt.SaveFile2Database(Usr_Kepvalaszto3.PictureBox1.Tag, -1, "TETEL_" & Format(nID, "00000000") & "_3", "pt_fajltarolo", nID, 0, "Fájl tartalma", "Fájl mérete (bájt)", "Fájl neve", Usr_Kepvalaszto3.ToolTip1.GetToolTip(Usr_Kepvalaszto3.PictureBox1))
        End If
        If Usr_Kepvalaszto4.pct_Valtozott.Visible Then
            pt.SaveFile2Database(Usr_Kepvalaszto4.PictureBox1.Tag, -1, "TETEL_" & Format(nID, "00000000") & "_4", "pt_fajltarolo", nID, 0, "Fájl tartalma", "Fájl mérete (bájt)", "Fájl neve", Usr_Kepvalaszto4.ToolTip1.GetToolTip(Usr_Kepvalaszto4.PictureBox1))
        End If
        If Usr_Kepvalaszto5.pct_Valtozott.Visible Then
            pt.SaveFile2Database(Usr_Kepvalaszto5.PictureBox1.Tag, -1, "TETEL_" & Format(nID, "00000000") & "_5", "pt_fajltarolo", nID, 0, "Fájl tartalma", "Fájl mérete (bájt)", "Fájl neve", Usr_Kepvalaszto5.ToolTip1.GetToolTip(Usr_Kepvalaszto5.PictureBox1))
        End If
        If Usr_Kepvalaszto6.pct_Valtozott.Visible Then
            pt.SaveFile2Database(Usr_Kepvalaszto6.PictureBox1.Tag, -1, "TETEL_" & Format(nID, "00000000") & "_6", "pt_fajltarolo", nID, 0, "Fájl tartalma", "Fájl mérete (bájt)", "Fájl neve", Usr_Kepvalaszto6.ToolTip1.GetToolTip(Usr_Kepvalaszto6.PictureBox1))
        End If

        ' OK is reported only after all six checks and saves have run, so a save that throws keeps
        ' the form open without an OK result.
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub frm_x_Fenykepek_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        ' Only the change to visible starts loading; hiding the form does nothing. The work is
        ' handed to tmr_load so it runs from a later timer message after the form is on screen,
        ' not inside the visibility change itself.
        If Me.Visible Then

            tmr_load.Enabled = True

        End If

    End Sub

    Private Sub tmr_load_Tick(sender As Object, e As EventArgs) Handles tmr_load.Tick

        ' Disabled first, so the timer fires once per showing; each new showing enables it again
        ' and reloads.
        tmr_load.Enabled = False

        '=================================================================================================================================================
        'Képmentésből (maximum 6 db)
        '=================================================================================================================================================

        Dim dt_kepmentes As DataTable

        ' Reads at most six rows whose name starts with this record's prefix, ordered by name so
        ' the slots arrive in ascending order.
        dt_kepmentes = SQL.Sql2DataTable("SELECT [id],[Megnevezés],[Fájlhoz tartozó szöveg] FROM pt_fajltarolo WHERE [Megnevezés] LIKE 'TETEL_" & Format(nID, "00000000") & "_%' ORDER BY [Megnevezés] LIMIT 6", False, Nothing)

        Dim lista_Utolso As Integer

        ' Reset before the loop; each row overwrites it with the slot digit taken from the end of
        ' its name.
        lista_Utolso = 0

        For r As Integer = 0 To dt_kepmentes.Rows.Count - 1

            ' Only the last character of the name selects the slot, so TETEL_00000042_3 gives 3.
            ' The leading space guarantees at least one character even when the name is empty.
            lista_Utolso = Convert.ToInt32(Sval((SRight(" " & Strim(dt_kepmentes.Rows(r)("Megnevezés"), "", False), 1))))

            For c As Integer = 0 To TabPage1.Controls.Count - 1
                ' Picker controls are chosen by their runtime type name, then matched to the slot
                ' by the last character of the control's name, so Usr_Kepvalaszto3 receives slot
                ' 3.
                If TabPage1.Controls(c).GetType().Name.ToString = "usr_Kepvalaszto" Then

                    ' Str puts a leading space before positive numbers, so Trim is needed for the
                    ' number 3 to compare equal to the single character 3.
                    If SRight(TabPage1.Controls(c).Name.ToString, 1) = Trim(Str(lista_Utolso)) Then

                        Dim oKepValaszto As usr_Kepvalaszto = TabPage1.Controls(c)
                        ' The picture is copied into memory, so the returned file is not kept
                        ' locked while the image is in use.
                        Dim ImagePath As String = pt.GetFile2Database(dt_kepmentes.Rows(r)("id"), "", "pt_fajltarolo", "Fájl tartalma", "Fájl mérete (bájt)")

                        ' The old image is kept until the new one is in place, then disposed to
                        ' free its resources.
                        Dim oRegiKep As System.Drawing.Image = oKepValaszto.PictureBox1.Image
                        Using fs As New System.IO.FileStream(ImagePath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                            Using oFajlKep As System.Drawing.Image = System.Drawing.Image.FromStream(fs)
                                oKepValaszto.PictureBox1.Image = New System.Drawing.Bitmap(oFajlKep)
                            End Using
                        End Using
                        If oRegiKep IsNot Nothing Then oRegiKep.Dispose()
                        ' Tag keeps the path, which the OK handler passes back to
                        ' SaveFile2Database for this slot.
                        oKepValaszto.PictureBox1.Tag = ImagePath

                        ' Restores the description saved with the file, which the OK handler later
                        ' reads back from this tooltip.
                        oKepValaszto.ToolTip1.SetToolTip(oKepValaszto.PictureBox1, dt_kepmentes.Rows(r)("Fájlhoz tartozó szöveg"))

                        ' Loaded slots get their remove link and default box enabled; slots with
                        ' no stored picture keep whatever state the picker itself sets.
                        oKepValaszto.lnk_KepEltavolitasa.Enabled = True
                        oKepValaszto.chk_Alapertelmezett.Enabled = True

                    End If

                End If

            Next

        Next

        '=================================================================================================================================================
        '/Képmentésből 
        '=================================================================================================================================================

    End Sub
End Class
