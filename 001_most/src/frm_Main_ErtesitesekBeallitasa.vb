''' <summary>
''' Lets the user choose which notifications are on, with one checkbox per menu item of the main
''' form. On load, each checkbox takes its text and enabled state from its menu item, and then the
''' enabled ones get a value read by name through RegRead_AB. OK writes the state of each enabled
''' checkbox through RegWrite_AB and closes. Cancel closes without writing anything.
''' </summary>
Public Class frm_Main_ErtesitesekBeallitasa

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

        ErrorProvider1.Clear()


        ' Only enabled checkboxes are saved, each keyed by its control name, so disabled ones keep
        ' whatever value was stored before.
        For Each mn As Control In TabPage1.Controls
            If TypeOf mn Is CheckBox Then
                With CType(mn, CheckBox)
                    If .Enabled = True Then
                        RegWrite_AB(.Name, .CheckState, False, 0)
                    End If
                End With
            End If
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frm_Main_ErtesitesekBeallitasa_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        TabPage1.Text = Me.Text

        With frm_Main_ref

            ' These calls must run before the loop below, since that loop reads only the
            ' checkboxes they left enabled.
            MenuItem2Chk(chk_BefizetetlenKimenőSzámlákToolStripMenuItem, .BefizetetlenKimenőSzámlákToolStripMenuItem)

            MenuItem2Chk(chk_KifizetetlenBejövőSzámlákToolStripMenuItem, .KifizetetlenBejövőSzámlákToolStripMenuItem)

            MenuItem2Chk(chk_NemBevételezettBejövőSzámlákToolStripMenuItem, .NemBevételezettBejövőSzámlákToolStripMenuItem)

            MenuItem2Chk(chk_ElektronikusSzámlaEgyenlegToolStripMenuItem, .ElektronikusSzámlaEgyenlegToolStripMenuItem)

            MenuItem2Chk(chk_LejártHatáridejűTermékAPolconToolStripMenuItem, .LejártHatáridejűTermékAPolconToolStripMenuItem)

        End With

        For Each mn As Control In TabPage1.Controls
            If TypeOf mn Is CheckBox Then
                With CType(mn, CheckBox)
                    If .Enabled = True Then
                        .CheckState = RegRead_AB(.Name, 1, False, 0)
                    End If
                End With
            End If
        Next

    End Sub

    ''' <summary>
    ''' A disabled menu item makes its checkbox disabled and unchecked, and the load loop then skips
    ''' it.
    ''' </summary>
    Private Sub MenuItem2Chk(ByRef chk As CheckBox, ByRef mnu As ToolStripMenuItem)
        chk.Text = mnu.Text
        chk.Enabled = mnu.Enabled
        If chk.Enabled = False Then chk.CheckState = CheckState.Unchecked
    End Sub

End Class
