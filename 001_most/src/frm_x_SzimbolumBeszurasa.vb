' Shows a dialog where the user picks an installed font and sees character codes 0 to 255 drawn in
' it. Each time the form becomes visible it starts a timer. The timer's one tick fills the font
' list, draws each entry in its own typeface, preselects Wingdings if it is installed and then
' fills the character list. The lLoaded flag stops FillKarakterek from running while the font list
' is being refilled. The Insert and Cancel buttons close the form with OK or Cancel for the caller
' to read.
Imports System.Drawing.Text

Public Class frm_x_SzimbolumBeszurasa
    Dim lLoaded As Boolean = False

    Private Sub frm_x_SzimbolumBeszurasa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub frm_x_SzimbolumBeszurasa_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is switched off first, so the load work runs once each time the form is shown.
        tmr_Load.Enabled = False
        Call Dolgozom(Me, True)

        cmb_Font.DrawMode = DrawMode.OwnerDrawFixed
        cmb_Font.Font = New Font("Microsoft Sans Serif, 11.25pt", 11.25)
        cmb_Font.ItemHeight = 20

        ' Clearing the list and setting SelectedIndex both raise SelectedIndexChanged. With
        ' lLoaded false those calls skip FillKarakterek, and the one real fill happens after the
        ' flag is set again.
        lLoaded = False
        cmb_Font.Items.Clear()
        Dim pfcFontCollection As New System.Drawing.Text.InstalledFontCollection
        For Each ff As FontFamily In pfcFontCollection.Families
            cmb_Font.Items.Add(ff.Name)
        Next
        ' FindStringExact returns -1 when Wingdings is missing, which leaves nothing selected.
        cmb_Font.SelectedIndex = cmb_Font.FindStringExact("Wingdings")

        lLoaded = True
        Call FillKarakterek()
        Call Dolgozom(Me, False)
    End Sub

    Public Sub FillKarakterek()
        If Not lLoaded Then
            Exit Sub
        End If

        ListBox1.Font = New Font(cmb_Font.Text, 16, FontStyle.Regular)
        ListBox1.Items.Clear()
        ' Chr maps each code through the current ANSI code page, so every row shows one code drawn
        ' in the chosen font.
        For i As Integer = 0 To 255
            ListBox1.Items.Add(Chr(i))
        Next
    End Sub

    Private Sub cmb_Font_DrawItem_megsem(sender As Object, e As DrawItemEventArgs) Handles cmb_Font.DrawItem
        e.DrawBackground()
        If (e.State And DrawItemState.Focus) <> 0 Then
            e.DrawFocusRectangle()
        End If

        Dim myBrush As Brush = Nothing
        Dim myFont As Font = Nothing
        Dim ff As FontFamily = Nothing
        Try
            myBrush = New SolidBrush(e.ForeColor)

            Dim strFontName As String = CStr(cmb_Font.Items.Item(e.Index))
            ff = New FontFamily(strFontName)
            ' Some families have no Regular style, so Bold and then Italic are tried to keep each
            ' name drawn in its own face.
            If ff.IsStyleAvailable(FontStyle.Regular) Then
                myFont = New Font(ff, 14, FontStyle.Regular)
            ElseIf ff.IsStyleAvailable(FontStyle.Bold) Then
                myFont = New Font(ff, 14, FontStyle.Bold)
            ElseIf ff.IsStyleAvailable(FontStyle.Italic) Then
                myFont = New Font(ff, 14, FontStyle.Italic)
            End If

            e.Graphics.DrawString(strFontName, myFont, myBrush, e.Bounds)
        Finally
            If (myBrush IsNot Nothing) Then myBrush.Dispose()
            myBrush = Nothing
            If (myFont IsNot Nothing) Then myFont.Dispose()
            If (ff IsNot Nothing) Then ff.Dispose()
        End Try
    End Sub

    Private Sub cmb_Font_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Font.SelectedIndexChanged
        Call FillKarakterek()
    End Sub

    Private Sub cmd_Beszur_Click(sender As Object, e As EventArgs) Handles cmd_Beszur.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
