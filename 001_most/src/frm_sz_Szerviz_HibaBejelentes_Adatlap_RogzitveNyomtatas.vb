''' <summary>
''' Lets the user choose which sheets to print for the reported fault whose id the caller stores in
''' nPt_sz_bejelentetthiba_id. Load restores both checkbox states from keys made of form name,
''' underscore and checkbox name, and OK checks the choice, saves the states under those keys,
''' prints each checked sheet, then closes.
''' </summary>
Public Class frm_sz_Szerviz_HibaBejelentes_Adatlap_RogzitveNyomtatas

    Public nPt_sz_bejelentetthiba_id As Integer

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()

    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()

        ' With both boxes unchecked the error is shown on the fault-sheet box, and nothing is
        ' saved or printed.
        If chk_HibafelveteliLap.CheckState = System.Windows.Forms.CheckState.Unchecked And chk_Munkalap.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            SetError(Me.chk_HibafelveteliLap, ErrorProvider1, pt_dic.x("Nincs kiválasztva."))
            Exit Sub
        End If

        Dolgozom(Me, True)

        'UserSettings
        RegWrite(Me.Name & "_" & Me.chk_HibafelveteliLap.Name, Me.chk_HibafelveteliLap.CheckState)
        RegWrite(Me.Name & "_" & Me.chk_Munkalap.Name, Me.chk_Munkalap.CheckState)


        ' Both buttons stay disabled until the form closes, so no second run starts while
        ' printing.
        Me.cmd_Rendben.Enabled = False
        Me.cmd_Megsem.Enabled = False

        ' Each checked box gets its own print call for the same id, fault sheet first.
        If Me.chk_HibafelveteliLap.CheckState = System.Windows.Forms.CheckState.Checked Then
            pt_szerviz.SzervizlapNyomtatasa_Uj(nPt_sz_bejelentetthiba_id, pt_szerviz.SzervizlapTipus.Hibajegy, True)
        End If

        If Me.chk_Munkalap.CheckState = System.Windows.Forms.CheckState.Checked Then
            pt_szerviz.SzervizlapNyomtatasa_Uj(nPt_sz_bejelentetthiba_id, pt_szerviz.SzervizlapTipus.Munkalap, True)
        End If

        Dolgozom(Me, False)
        Me.Close()
    End Sub

    Private Sub frm_sz_Szerviz_HibaBejelentes_Adatlap_RogzitveNyomtatas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'UserSettings
        Me.chk_HibafelveteliLap.CheckState = RegRead(Me.Name & "_" & Me.chk_HibafelveteliLap.Name, 0)
        Me.chk_Munkalap.CheckState = RegRead(Me.Name & "_" & Me.chk_Munkalap.Name, 0)

    End Sub

End Class
