<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_k_PultosEladasPenztargeppel_Nyugta2Szamla
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_Nyugta = New System.Windows.Forms.ComboBox()
        Me.grd_Tetelek = New System.Windows.Forms.DataGridView()
        Me.lbl_Osszesen = New System.Windows.Forms.Label()
        Me.Usrcmb_Ugyfel = New most.usr_ComboKeresovel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_FizetesiMod = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_Tomb = New System.Windows.Forms.ComboBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.grd_Tetelek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Nyugta sorszáma:"
        Me.cmb_Nyugta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Nyugta.Location = New System.Drawing.Point(16, 28)
        Me.cmb_Nyugta.Name = "cmb_Nyugta"
        Me.cmb_Nyugta.Size = New System.Drawing.Size(200, 21)
        Me.cmb_Nyugta.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmb_Nyugta, "Az utolsó két hónap még nem számlázott nyugtái.")
        Me.grd_Tetelek.AllowUserToAddRows = False
        Me.grd_Tetelek.AllowUserToDeleteRows = False
        Me.grd_Tetelek.Location = New System.Drawing.Point(16, 56)
        Me.grd_Tetelek.Name = "grd_Tetelek"
        Me.grd_Tetelek.ReadOnly = True
        Me.grd_Tetelek.Size = New System.Drawing.Size(640, 180)
        Me.grd_Tetelek.TabIndex = 1
        Me.grd_Tetelek.TabStop = False
        Me.lbl_Osszesen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Osszesen.Location = New System.Drawing.Point(16, 240)
        Me.lbl_Osszesen.Name = "lbl_Osszesen"
        Me.lbl_Osszesen.Size = New System.Drawing.Size(640, 16)
        Me.Usrcmb_Ugyfel.Caption = "Ügyfél:"
        Me.Usrcmb_Ugyfel.FelvitelMegengedett = True
        Me.Usrcmb_Ugyfel.Kotelezo = True
        Me.Usrcmb_Ugyfel.Location = New System.Drawing.Point(16, 264)
        Me.Usrcmb_Ugyfel.ModositasMegengedett = True
        Me.Usrcmb_Ugyfel.Name = "Usrcmb_Ugyfel"
        Me.Usrcmb_Ugyfel.SelectedValue = 0
        Me.Usrcmb_Ugyfel.Size = New System.Drawing.Size(400, 40)
        Me.Usrcmb_Ugyfel.TabIndex = 2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 312)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Fizetési mód:"
        Me.cmb_FizetesiMod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_FizetesiMod.Location = New System.Drawing.Point(16, 328)
        Me.cmb_FizetesiMod.Name = "cmb_FizetesiMod"
        Me.cmb_FizetesiMod.Size = New System.Drawing.Size(200, 21)
        Me.cmb_FizetesiMod.TabIndex = 3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(232, 312)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Számlatömb:"
        Me.cmb_Tomb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Tomb.Location = New System.Drawing.Point(232, 328)
        Me.cmb_Tomb.Name = "cmb_Tomb"
        Me.cmb_Tomb.Size = New System.Drawing.Size(260, 21)
        Me.cmb_Tomb.TabIndex = 4
        '
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(391, 364)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 6
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Rendben.Location = New System.Drawing.Point(527, 364)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 5
        Me.cmd_Rendben.Text = "Számla készítése"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Számla készítése és nyomtatása a nyugta tételeiből.")
        Me.ErrorProvider1.ContainerControl = Me
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(672, 424)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmb_Nyugta)
        Me.Controls.Add(Me.grd_Tetelek)
        Me.Controls.Add(Me.lbl_Osszesen)
        Me.Controls.Add(Me.Usrcmb_Ugyfel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmb_FizetesiMod)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmb_Tomb)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Name = "frm_k_PultosEladasPenztargeppel_Nyugta2Szamla"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nyugta alapján számla nyomtatása"
        CType(Me.grd_Tetelek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_Nyugta As System.Windows.Forms.ComboBox
    Friend WithEvents grd_Tetelek As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_Osszesen As System.Windows.Forms.Label
    Friend WithEvents Usrcmb_Ugyfel As most.usr_ComboKeresovel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmb_FizetesiMod As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_Tomb As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
