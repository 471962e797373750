<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_LejartModulokErtesitoje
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grd_Modulok = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_HatralevoNapokSzama = New System.Windows.Forms.Label()
        Me.lnk_Tajekoztatas = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lnk_ErtesitesKikapcsolasa = New System.Windows.Forms.LinkLabel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.grd_Modulok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(613, 399)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.grd_Modulok)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.lbl_HatralevoNapokSzama)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(605, 373)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(16, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(576, 40)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "FONTOS: egy vagy több modul licensze hamarosan lejár, a lejárt modul tovább NEM h" & _
    "asználható."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Lejáró modulok listája:"
        '
        'grd_Modulok
        '
        Me.grd_Modulok.AllowUserToAddRows = False
        Me.grd_Modulok.AllowUserToDeleteRows = False
        Me.grd_Modulok.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd_Modulok.Location = New System.Drawing.Point(16, 208)
        Me.grd_Modulok.Name = "grd_Modulok"
        Me.grd_Modulok.Size = New System.Drawing.Size(568, 152)
        Me.grd_Modulok.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Hátralévő napok száma:"
        '
        'lbl_HatralevoNapokSzama
        '
        Me.lbl_HatralevoNapokSzama.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl_HatralevoNapokSzama.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_HatralevoNapokSzama.Font = New System.Drawing.Font("Consolas", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_HatralevoNapokSzama.ForeColor = System.Drawing.Color.Red
        Me.lbl_HatralevoNapokSzama.Location = New System.Drawing.Point(16, 80)
        Me.lbl_HatralevoNapokSzama.Name = "lbl_HatralevoNapokSzama"
        Me.lbl_HatralevoNapokSzama.Size = New System.Drawing.Size(248, 104)
        Me.lbl_HatralevoNapokSzama.TabIndex = 0
        Me.lbl_HatralevoNapokSzama.Text = "99"
        Me.lbl_HatralevoNapokSzama.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnk_Tajekoztatas
        '
        Me.lnk_Tajekoztatas.AutoSize = True
        Me.lnk_Tajekoztatas.BackColor = System.Drawing.Color.Transparent
        Me.lnk_Tajekoztatas.Location = New System.Drawing.Point(16, 432)
        Me.lnk_Tajekoztatas.Name = "lnk_Tajekoztatas"
        Me.lnk_Tajekoztatas.Size = New System.Drawing.Size(68, 13)
        Me.lnk_Tajekoztatas.TabIndex = 4
        Me.lnk_Tajekoztatas.TabStop = True
        Me.lnk_Tajekoztatas.Text = "Tájékoztatás"
        Me.ToolTip1.SetToolTip(Me.lnk_Tajekoztatas, "További információk a licenszek hosszabbításával kapcsolatban a weben.")
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(360, 473)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "ESC"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(496, 473)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "ENTER"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(361, 425)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 28
        Me.cmd_Megsem.Text = "Most nem"
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Ablak bezárása, semmit nem tesz.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(496, 425)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 29
        Me.cmd_Rendben.Text = "Megrendelés"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Webes megrendelés feladása hosszabbításra.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'tmr_Load
        '
        Me.tmr_Load.Interval = 10
        '
        'lnk_ErtesitesKikapcsolasa
        '
        Me.lnk_ErtesitesKikapcsolasa.AutoSize = True
        Me.lnk_ErtesitesKikapcsolasa.Location = New System.Drawing.Point(16, 456)
        Me.lnk_ErtesitesKikapcsolasa.Name = "lnk_ErtesitesKikapcsolasa"
        Me.lnk_ErtesitesKikapcsolasa.Size = New System.Drawing.Size(140, 13)
        Me.lnk_ErtesitesKikapcsolasa.TabIndex = 33
        Me.lnk_ErtesitesKikapcsolasa.TabStop = True
        Me.lnk_ErtesitesKikapcsolasa.Text = "Ezen értesítés kikapcsolása"
        Me.ToolTip1.SetToolTip(Me.lnk_ErtesitesKikapcsolasa, "Értesítések kikapcsolása ezen a gépen a megadott lejárati napra.")
        '
        'frm_x_LejartModulokErtesitoje
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(645, 494)
        Me.Controls.Add(Me.lnk_ErtesitesKikapcsolasa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnk_Tajekoztatas)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_x_LejartModulokErtesitoje"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lejáró modulok emlékeztetője"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.grd_Modulok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Label2 As Label
    Friend WithEvents lbl_HatralevoNapokSzama As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents grd_Modulok As DataGridView
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents Label5 As Label
    Friend WithEvents lnk_Tajekoztatas As LinkLabel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents lnk_ErtesitesKikapcsolasa As LinkLabel
End Class
