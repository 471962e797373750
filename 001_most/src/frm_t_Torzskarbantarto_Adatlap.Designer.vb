<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_Torzskarbantarto_Adatlap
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblIdegenNyelvumezoneve = New System.Windows.Forms.Label()
        Me.Usr_NyelvfuggoSzovegekBekerese1 = New Global.most.usr_NyelvfuggoSzovegekBekerese()
        Me.tp_KeszletMegadasaUjTetelFelvitelekor = New System.Windows.Forms.TabPage()
        Me.lbl_KeszletAdatok_Raktar = New System.Windows.Forms.Label()
        Me.cmb_KeszletAdatok_Raktar = New System.Windows.Forms.ComboBox()
        Me.lbl_KeszletAdatok_Mennyiseg = New System.Windows.Forms.Label()
        Me.nud_KeszletAdatok_Mennyiseg = New System.Windows.Forms.NumericUpDown()
        Me.pct_Foldgomb = New System.Windows.Forms.PictureBox()
        Me.pct_EgyediErtekIkon = New System.Windows.Forms.PictureBox()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tp_KeszletMegadasaUjTetelFelvitelekor.SuspendLayout()
        CType(Me.nud_KeszletAdatok_Mennyiseg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_Foldgomb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct_EgyediErtekIkon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(666, 354)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(658, 328)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Adatok"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.lblIdegenNyelvumezoneve)
        Me.TabPage2.Controls.Add(Me.Usr_NyelvfuggoSzovegekBekerese1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(658, 328)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Nyelvek"
        '
        'lblIdegenNyelvumezoneve
        '
        Me.lblIdegenNyelvumezoneve.AutoSize = True
        Me.lblIdegenNyelvumezoneve.Location = New System.Drawing.Point(24, 24)
        Me.lblIdegenNyelvumezoneve.Name = "lblIdegenNyelvumezoneve"
        Me.lblIdegenNyelvumezoneve.Size = New System.Drawing.Size(123, 13)
        Me.lblIdegenNyelvumezoneve.TabIndex = 0
        Me.lblIdegenNyelvumezoneve.Text = "lblIdegenNyelvumezoneve"
        '
        'Usr_NyelvfuggoSzovegekBekerese1
        '
        Me.Usr_NyelvfuggoSzovegekBekerese1.Location = New System.Drawing.Point(24, 48)
        Me.Usr_NyelvfuggoSzovegekBekerese1.Name = "Usr_NyelvfuggoSzovegekBekerese1"
        Me.Usr_NyelvfuggoSzovegekBekerese1.Size = New System.Drawing.Size(512, 168)
        Me.Usr_NyelvfuggoSzovegekBekerese1.TabIndex = 1
        '
        'tp_KeszletMegadasaUjTetelFelvitelekor
        '
        Me.tp_KeszletMegadasaUjTetelFelvitelekor.BackColor = System.Drawing.Color.White
        Me.tp_KeszletMegadasaUjTetelFelvitelekor.Controls.Add(Me.lbl_KeszletAdatok_Raktar)
        Me.tp_KeszletMegadasaUjTetelFelvitelekor.Controls.Add(Me.cmb_KeszletAdatok_Raktar)
        Me.tp_KeszletMegadasaUjTetelFelvitelekor.Controls.Add(Me.lbl_KeszletAdatok_Mennyiseg)
        Me.tp_KeszletMegadasaUjTetelFelvitelekor.Controls.Add(Me.nud_KeszletAdatok_Mennyiseg)
        Me.tp_KeszletMegadasaUjTetelFelvitelekor.Location = New System.Drawing.Point(4, 22)
        Me.tp_KeszletMegadasaUjTetelFelvitelekor.Name = "tp_KeszletMegadasaUjTetelFelvitelekor"
        Me.tp_KeszletMegadasaUjTetelFelvitelekor.Size = New System.Drawing.Size(658, 328)
        Me.tp_KeszletMegadasaUjTetelFelvitelekor.TabIndex = 2
        Me.tp_KeszletMegadasaUjTetelFelvitelekor.Text = "Nyitó készlet"
        '
        'lbl_KeszletAdatok_Raktar
        '
        Me.lbl_KeszletAdatok_Raktar.AutoSize = True
        Me.lbl_KeszletAdatok_Raktar.Location = New System.Drawing.Point(24, 24)
        Me.lbl_KeszletAdatok_Raktar.Name = "lbl_KeszletAdatok_Raktar"
        Me.lbl_KeszletAdatok_Raktar.Size = New System.Drawing.Size(42, 13)
        Me.lbl_KeszletAdatok_Raktar.TabIndex = 0
        Me.lbl_KeszletAdatok_Raktar.Text = "Raktár:"
        '
        'cmb_KeszletAdatok_Raktar
        '
        Me.cmb_KeszletAdatok_Raktar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_KeszletAdatok_Raktar.FormattingEnabled = True
        Me.cmb_KeszletAdatok_Raktar.Location = New System.Drawing.Point(24, 40)
        Me.cmb_KeszletAdatok_Raktar.Name = "cmb_KeszletAdatok_Raktar"
        Me.cmb_KeszletAdatok_Raktar.Size = New System.Drawing.Size(320, 21)
        Me.cmb_KeszletAdatok_Raktar.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmb_KeszletAdatok_Raktar, "Ebbe a raktárba kerül az új tétel nyitó készlete.")
        '
        'lbl_KeszletAdatok_Mennyiseg
        '
        Me.lbl_KeszletAdatok_Mennyiseg.AutoSize = True
        Me.lbl_KeszletAdatok_Mennyiseg.Location = New System.Drawing.Point(24, 80)
        Me.lbl_KeszletAdatok_Mennyiseg.Name = "lbl_KeszletAdatok_Mennyiseg"
        Me.lbl_KeszletAdatok_Mennyiseg.Size = New System.Drawing.Size(100, 13)
        Me.lbl_KeszletAdatok_Mennyiseg.TabIndex = 2
        Me.lbl_KeszletAdatok_Mennyiseg.Text = "Nyitó készlet mennyisége:"
        '
        'nud_KeszletAdatok_Mennyiseg
        '
        Me.nud_KeszletAdatok_Mennyiseg.DecimalPlaces = 2
        Me.nud_KeszletAdatok_Mennyiseg.Location = New System.Drawing.Point(24, 96)
        Me.nud_KeszletAdatok_Mennyiseg.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_KeszletAdatok_Mennyiseg.Name = "nud_KeszletAdatok_Mennyiseg"
        Me.nud_KeszletAdatok_Mennyiseg.Size = New System.Drawing.Size(140, 20)
        Me.nud_KeszletAdatok_Mennyiseg.TabIndex = 3
        Me.nud_KeszletAdatok_Mennyiseg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.nud_KeszletAdatok_Mennyiseg, "Nulla mennyiség esetén nem készül nyitó készlet bizonylat.")
        '
        'pct_Foldgomb
        '
        Me.pct_Foldgomb.Image = New System.Drawing.Bitmap(16, 16)
        Me.pct_Foldgomb.Location = New System.Drawing.Point(12, 380)
        Me.pct_Foldgomb.Name = "pct_Foldgomb"
        Me.pct_Foldgomb.Size = New System.Drawing.Size(16, 16)
        Me.pct_Foldgomb.TabIndex = 5
        Me.pct_Foldgomb.TabStop = False
        Me.pct_Foldgomb.Visible = False
        '
        'pct_EgyediErtekIkon
        '
        Me.pct_EgyediErtekIkon.Image = New System.Drawing.Bitmap(16, 16)
        Me.pct_EgyediErtekIkon.Location = New System.Drawing.Point(34, 380)
        Me.pct_EgyediErtekIkon.Name = "pct_EgyediErtekIkon"
        Me.pct_EgyediErtekIkon.Size = New System.Drawing.Size(16, 16)
        Me.pct_EgyediErtekIkon.TabIndex = 6
        Me.pct_EgyediErtekIkon.TabStop = False
        Me.pct_EgyediErtekIkon.Visible = False
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(413, 375)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 2
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(549, 375)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 1
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(413, 423)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(549, 423)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "ENTER"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_t_Torzskarbantarto_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(690, 450)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.pct_Foldgomb)
        Me.Controls.Add(Me.pct_EgyediErtekIkon)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frm_t_Torzskarbantarto_Adatlap"
        Me.Text = "frm_t_Torzskarbantarto_Adatlap"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.tp_KeszletMegadasaUjTetelFelvitelekor.ResumeLayout(False)
        Me.tp_KeszletMegadasaUjTetelFelvitelekor.PerformLayout()
        CType(Me.nud_KeszletAdatok_Mennyiseg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_Foldgomb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct_EgyediErtekIkon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents lblIdegenNyelvumezoneve As Label
    Friend WithEvents Usr_NyelvfuggoSzovegekBekerese1 As usr_NyelvfuggoSzovegekBekerese
    Friend WithEvents tp_KeszletMegadasaUjTetelFelvitelekor As TabPage
    Friend WithEvents lbl_KeszletAdatok_Raktar As Label
    Friend WithEvents cmb_KeszletAdatok_Raktar As ComboBox
    Friend WithEvents lbl_KeszletAdatok_Mennyiseg As Label
    Friend WithEvents nud_KeszletAdatok_Mennyiseg As NumericUpDown
    Friend WithEvents pct_Foldgomb As PictureBox
    Friend WithEvents pct_EgyediErtekIkon As PictureBox
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
