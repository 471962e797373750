''' <summary>
''' Kép kiválasztása fájlból. PictureBox1.Tag a kiválasztott fájl útja (eltávolítás után üres), a
''' ToolTip1 szövege a képhez tartozó szöveg, pct_Valtozott jelzi a módosítást.
''' </summary>
Public Class usr_Kepvalaszto

    ''' <summary>
    ''' Raised only when the default mark becomes checked, never when it is cleared.
    ''' </summary>
    Public Event AlapertelmezettreKapcsolva()

    ''' <summary>
    ''' True by default, so removal asks for confirmation unless the caller turns this off.
    ''' </summary>
    Private lTorlesElottRakerdezzen As Boolean = True

    Public Property TorlesElottRakerdezzen As Boolean
        Get
            Return lTorlesElottRakerdezzen
        End Get
        Set(value As Boolean)
            lTorlesElottRakerdezzen = value
        End Set
    End Property

    Private Sub KepValasztasa()
        ' Cancelling the dialog leaves the picture and all its state unchanged.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            ' Memóriából töltve a fájl nem marad zárolva.
            PictureBox1.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(OpenFileDialog1.FileName)))
        Catch ex As Exception
            pt.HibaUz("A kép betöltése nem sikerült: " & OpenFileDialog1.FileName, ex, False, False, False, "")
            ' After a failed load the previous picture, path, tooltip and change marker stay as
            ' they were.
            Exit Sub
        End Try
        PictureBox1.Tag = OpenFileDialog1.FileName
        ToolTip1.SetToolTip(PictureBox1, IO.Path.GetFileName(OpenFileDialog1.FileName))
        ' Both choosing and removing a picture show the change marker; nothing in this control
        ' hides it again.
        pct_Valtozott.Visible = True
    End Sub

    Private Sub lnk_KepValasztas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_KepValasztas.LinkClicked
        KepValasztasa()
    End Sub

    Private Sub lnk_KepEltavolitasa_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_KepEltavolitasa.LinkClicked
        If lTorlesElottRakerdezzen Then
            If pt_MsgBox.MsgBox(pt_dic.x("Biztosan eltávolítja a képet?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Nothing) <> MsgBoxResult.Yes Then Exit Sub
        End If
        PictureBox1.Image = Nothing
        PictureBox1.Tag = ""
        ToolTip1.SetToolTip(PictureBox1, "")
        ' Removing the picture also clears the default mark; unchecking raises no event.
        chk_Alapertelmezett.CheckState = CheckState.Unchecked
        pct_Valtozott.Visible = True
    End Sub

    ''' <summary>Eltávolítani és alapértelmezettnek jelölni csak meglévő képet lehet (a kép kívülről is betölthető).</summary>
    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        ' Checked on every repaint, so the links also follow a picture set from outside once the
        ' box is drawn.
        lnk_KepEltavolitasa.Enabled = Not IsNothing(PictureBox1.Image)
        chk_Alapertelmezett.Enabled = Not IsNothing(PictureBox1.Image)
    End Sub

    Private Sub chk_Alapertelmezett_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Alapertelmezett.CheckedChanged
        If chk_Alapertelmezett.Checked Then RaiseEvent AlapertelmezettreKapcsolva()
    End Sub

End Class
