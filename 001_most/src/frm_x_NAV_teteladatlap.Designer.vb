<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_NAV_teteladatlap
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_Tetel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_BesorolasiSzam = New System.Windows.Forms.TextBox()
        Me.chk_KozvetitettSzolgaltatas = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nud_NetaMerteke = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nud_NetaTermekegysegMennyisege = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nud_LineModificationReference = New System.Windows.Forms.NumericUpDown()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.nud_NetaMerteke, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_NetaTermekegysegMennyisege, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_LineModificationReference, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        Me.GroupBox1.Controls.Add(Me.lbl_Tetel)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txt_BesorolasiSzam)
        Me.GroupBox1.Controls.Add(Me.chk_KozvetitettSzolgaltatas)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nud_NetaMerteke)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nud_NetaTermekegysegMennyisege)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.nud_LineModificationReference)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(520, 176)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "NAV adatszolgáltatás paraméterei"
        Me.lbl_Tetel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Tetel.Location = New System.Drawing.Point(16, 20)
        Me.lbl_Tetel.Name = "lbl_Tetel"
        Me.lbl_Tetel.Size = New System.Drawing.Size(490, 16)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Besorolási szám (VTSZ/SZJ):"
        Me.txt_BesorolasiSzam.Location = New System.Drawing.Point(300, 44)
        Me.txt_BesorolasiSzam.MaxLength = 20
        Me.txt_BesorolasiSzam.Name = "txt_BesorolasiSzam"
        Me.txt_BesorolasiSzam.Size = New System.Drawing.Size(140, 20)
        Me.txt_BesorolasiSzam.TabIndex = 0
        Me.chk_KozvetitettSzolgaltatas.AutoSize = True
        Me.chk_KozvetitettSzolgaltatas.Location = New System.Drawing.Point(16, 74)
        Me.chk_KozvetitettSzolgaltatas.Name = "chk_KozvetitettSzolgaltatas"
        Me.chk_KozvetitettSzolgaltatas.TabIndex = 1
        Me.chk_KozvetitettSzolgaltatas.Text = "Közvetített szolgáltatás"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "NETA mértéke:"
        Me.nud_NetaMerteke.DecimalPlaces = 2
        Me.nud_NetaMerteke.Location = New System.Drawing.Point(300, 98)
        Me.nud_NetaMerteke.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nud_NetaMerteke.Name = "nud_NetaMerteke"
        Me.nud_NetaMerteke.Size = New System.Drawing.Size(100, 20)
        Me.nud_NetaMerteke.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.nud_NetaMerteke, "Népegészségügyi termékadó mértéke; nullától eltérő érték esetén netaDeclaration kerül a számlába.")
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "NETA számításhoz termékegység mennyisége:"
        Me.nud_NetaTermekegysegMennyisege.DecimalPlaces = 2
        Me.nud_NetaTermekegysegMennyisege.Location = New System.Drawing.Point(300, 122)
        Me.nud_NetaTermekegysegMennyisege.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nud_NetaTermekegysegMennyisege.Name = "nud_NetaTermekegysegMennyisege"
        Me.nud_NetaTermekegysegMennyisege.Size = New System.Drawing.Size(100, 20)
        Me.nud_NetaTermekegysegMennyisege.TabIndex = 3
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 150)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Helyesbítéskor a módosított tétel sorszáma:"
        Me.nud_LineModificationReference.Location = New System.Drawing.Point(300, 146)
        Me.nud_LineModificationReference.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nud_LineModificationReference.Name = "nud_LineModificationReference"
        Me.nud_LineModificationReference.Size = New System.Drawing.Size(100, 20)
        Me.nud_LineModificationReference.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.nud_LineModificationReference, "0: új tétel; egyébként a helyesbített számla ezen sorszámú tételét módosítja (lineModificationReference).")
        '
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(271, 204)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 2
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Rendben.Location = New System.Drawing.Point(407, 204)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 1
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.ErrorProvider1.ContainerControl = Me
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(552, 264)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Name = "frm_x_NAV_teteladatlap"
        Me.Text = "NAV adatszolgáltatás paraméterei"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nud_NetaMerteke, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_NetaTermekegysegMennyisege, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_LineModificationReference, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Tetel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_BesorolasiSzam As System.Windows.Forms.TextBox
    Friend WithEvents chk_KozvetitettSzolgaltatas As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nud_NetaMerteke As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nud_NetaTermekegysegMennyisege As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nud_LineModificationReference As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
