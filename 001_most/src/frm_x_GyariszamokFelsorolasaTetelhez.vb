''' <summary>
''' Collects one serial number for each unit of an item and hands them back to the caller. The
''' caller sets the item id, the quantity, the direction and optionally a warehouse id and a
''' pre-filled array, then shows the form. When the form becomes visible, a timer reads the item's
''' name and builds one numbered label and text box per unit. Each box is named "txt_" &amp; i and
''' tagged with i, which links the paste, Enter and confirm handlers. Confirming validates every box
''' and copies the texts into aGyariszamok before closing with OK, which is where the caller reads
''' them.
''' </summary>
Public Class frm_x_GyariszamokFelsorolasaTetelhez
    Public nPt_t_tetel_id As Integer
    Public nMennyiseg As Integer
    ''' <summary>
    ''' A value of -1 requires each serial to already be in the warehouse's stock; any other value
    ''' requires it not to be. Neither check runs unless a warehouse id above zero is set.
    ''' </summary>
    Public nIrany As Integer = -1

    Public aGyariszamok() As String


    Public nEbbenRaktarbanLetezniekellGyariszamnak_pt_t_raktarak_id As Integer = 0
    Private Sub frm_x_GyariszamokFelsorolasaTetelhez_Load(sender As Object, e As EventArgs) Handles Me.Load
        GroupBox1.Text = Me.Text
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' Compares boxes 1 to nEddig pairwise and stops at the first match, marking the later box. For
    ''' example, nEddig = 3 checks the pairs (1,2), (1,3) and (2,3). A value of 0 or 1 returns
    ''' False.
    ''' </summary>
    Public Function EgyformatTalalt(nEddig As Integer)
        For i = 1 To nEddig
            For j = i + 1 To nEddig
                If Panel1.Controls.Item("txt_" & i).Text = Panel1.Controls.Item("txt_" & j).Text Then
                    With DirectCast(Panel1.Controls.Item("txt_" & j), TextBox)
                        .SelectAll()
                        pt.SetError(DirectCast(Panel1.Controls.Item("txt_" & j), TextBox), ErrorProvider1, pt_dic.x("Ismétlődő gyári szám!"))
                    End With
                    Return True
                End If
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' Stops at the first box that is empty or fails the stock check. Duplicates are checked only
    ''' after every box passes. The array is rebuilt only when all checks succeed, so a failed
    ''' attempt leaves any earlier contents unchanged.
    ''' </summary>
    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        Dim txt_aktualis As TextBox
        ErrorProvider1.Clear()
        ' Math.Abs lets a negative quantity such as -3 still mean three boxes.
        For i = 1 To Math.Abs(nMennyiseg)
            txt_aktualis = Panel1.Controls.Item("txt_" & i)
            If pt.Strim(txt_aktualis.Text) = "" Then
                pt.SetError(txt_aktualis, ErrorProvider1, pt_dic.x("Nem lehet üres."))
                Exit Sub
            End If


            If nEbbenRaktarbanLetezniekellGyariszamnak_pt_t_raktarak_id > 0 Then
                If nIrany = -1 Then
                    '-->kiadás
                    If Not GyariszamVanKeszleten(txt_aktualis) Then
                        pt.SetError(txt_aktualis, ErrorProvider1, pt_dic.x("Nincs ilyen gyáriszám a készleten."))
                        Exit Sub
                    End If
                Else
                    If GyariszamVanKeszleten(txt_aktualis) Then
                        pt.SetError(txt_aktualis, ErrorProvider1, pt_dic.x("Ez a gyáriszám már készleten van."))
                        Exit Sub
                    End If
                End If
            End If

        Next
        If EgyformatTalalt(Math.Abs(nMennyiseg)) Then Exit Sub

        ' A quantity of 3 gives indices 0 to 2, which map to boxes txt_1 to txt_3.
        ReDim aGyariszamok(Math.Abs(nMennyiseg) - 1)
        For i = 1 To Math.Abs(nMennyiseg)
            aGyariszamok(i - 1) = Panel1.Controls.Item("txt_" & i).Text
        Next
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub frm_x_GyariszamokFelsorolasaTetelhez_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            ' The boxes are built on a timer tick rather than in Load, after the form is shown and
            ' the caller's fields are already set.
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Megnevezés] FROM pt_t_tetel WHERE [id]=" & nPt_t_tetel_id & " LIMIT 1")
        ' Rows(0) requires the item id to match a row.
        txt_tetelMegnevezese.Text = pt.Strim(dt.Rows(0).Item("Megnevezés"))

        Dim nLeft As Integer = txt_tetelMegnevezese.Left
        ' The first label is placed below the item name box.
        Dim nTop As Integer = txt_tetelMegnevezese.Top + txt_tetelMegnevezese.Height + lbl_tetelMegnevezese.Height
        For i = 1 To Math.Abs(nMennyiseg)

            Dim lbl_Vevo As New Label
            lbl_Vevo.Name = "lbl_" & i
            lbl_Vevo.Text = i & "-" & pt_dic.x("gyári szám") & ":"
            lbl_Vevo.Font = New Font(lbl_Vevo.Font.Name, lbl_Vevo.Font.Size, FontStyle.Bold)
            lbl_Vevo.AutoSize = True

            Dim txt_vevo As New TextBox()
            txt_vevo.Name = "txt_" & i
            txt_vevo.MaxLength = 50
            lbl_Vevo.Left = nLeft
            lbl_Vevo.Top = nTop

            Panel1.Controls.Add(lbl_Vevo)


            txt_vevo.Left = nLeft
            txt_vevo.Top = lbl_Vevo.Top + lbl_Vevo.Height + 1
            txt_vevo.Width = txt_tetelMegnevezese.Width

            ' A pre-filled array must hold at least as many entries as the absolute quantity.
            If Not IsNothing(aGyariszamok) Then
                txt_vevo.Text = pt.Strim(aGyariszamok(i - 1))
            End If

            ' The tag stores the box's position, which paste and Enter use to find the following
            ' boxes.
            txt_vevo.Tag = i
            Panel1.Controls.Add(txt_vevo)
            AddHandler txt_vevo.KeyUp, AddressOf TextBox_KeyUp

            nTop = nTop + txt_vevo.Height + 2 * lbl_Vevo.Height
        Next

        pt.InputElemekFormazasaFormon(Me)

        ' Clearing AcceptButton lets Enter reach the text boxes' KeyUp handler, so it moves focus
        ' instead of confirming at once.
        AcceptButton = Nothing
        Panel1.Controls.Item("txt_1").Focus()

    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs)

    End Sub


    Private Function GyariszamVanKeszleten(txt_aktualis As TextBox)
        ' LIMIT 1 reduces the query to an existence test within the chosen warehouse.
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_raktar_keszlet_gyariszam LEFT JOIN pt_raktar_keszlet ON pt_raktar_keszlet.id=pt_raktar_keszlet_gyariszam.pt_raktar_keszlet_id WHERE [Gyári szám]='" & pt.SqlT(txt_aktualis.Text) & "' AND pt_raktar_keszlet.[pt_t_raktarak_id]=" & nEbbenRaktarbanLetezniekellGyariszamnak_pt_t_raktarak_id & " LIMIT 1")
        If dt.Rows.Count = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    Private Sub TextBox_KeyUp(sender As Object, e As KeyEventArgs)
        Dim txt_aktualis As TextBox
        ErrorProvider1.Clear()
        txt_aktualis = CType(sender, TextBox)
        ' Semicolons, commas and tabs become line breaks, then the text is split into pieces.
        ' Pasting "A;B,C" into box 2 fills boxes 2, 3 and 4 as far as the quantity allows. The
        ' current box's own pasted text is overwritten by the first piece.
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.V Then

            Dim aSorok() As String
            Dim s As String = Clipboard.GetText()
            s = Replace(s, ";", vbCrLf)
            s = Replace(s, ",", vbCrLf)
            s = Replace(s, vbTab, vbCrLf)
            aSorok = Split(s, vbCrLf)
            Dim nInd As Integer = 0

            For i = CInt(pt.Sval(txt_aktualis.Tag)) To Math.Abs(nMennyiseg)
                If nInd > UBound(aSorok) Then Exit For
                Panel1.Controls.Item("txt_" & i).Text = aSorok(nInd)
                Panel1.Controls.Item("txt_" & i).Focus()
                nInd = nInd + 1
            Next
        End If

        If e.KeyCode = Keys.Enter Then
            txt_aktualis.Text = pt.BC(txt_aktualis.Text)

            ' Only boxes 1 up to the current one are compared here, so later boxes wait for
            ' confirmation.
            If EgyformatTalalt(txt_aktualis.Tag) Then
                Exit Sub
            End If

            If nEbbenRaktarbanLetezniekellGyariszamnak_pt_t_raktarak_id > 0 Then
                If nIrany = -1 AndAlso Not GyariszamVanKeszleten(txt_aktualis) Then
                    pt.SetError(txt_aktualis, ErrorProvider1, pt_dic.x("Nincs ilyen gyáriszám a készleten."))
                    Exit Sub
                End If
                If nIrany <> -1 AndAlso GyariszamVanKeszleten(txt_aktualis) Then
                    pt.SetError(txt_aktualis, ErrorProvider1, pt_dic.x("Ez a gyáriszám már készleten van."))
                    Exit Sub
                End If
            End If

            ' Enter in the last box triggers OK, which validates all the boxes again.
            If txt_aktualis.Tag = Math.Abs(nMennyiseg) Then
                cmd_Rendben.PerformClick()
            Else
                Dim x As TextBox = Panel1.Controls.Item("txt_" & txt_aktualis.Tag + 1)
                x.Focus()
            End If
        End If
    End Sub
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox1_KeyUp(sender As Object, e As KeyEventArgs)
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.V Then
            MsgBox(Clipboard.GetText())
        End If
    End Sub

    Private Sub TextBox1_TextChanged_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub txt_tetelMegnevezese_TextChanged(sender As Object, e As EventArgs) Handles txt_tetelMegnevezese.TextChanged

    End Sub
End Class
