<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_CsoportEngedelyek_Adatlap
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chk_OsszesMindenre = New System.Windows.Forms.CheckBox()
        Me.chk_OsszesEgy = New System.Windows.Forms.CheckBox()
        Me.chk_Torles = New System.Windows.Forms.CheckBox()
        Me.chk_Modositas = New System.Windows.Forms.CheckBox()
        Me.chk_Felvitel = New System.Windows.Forms.CheckBox()
        Me.chk_Megtekintes = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(128, 536)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(264, 536)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "ENTER"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(128, 488)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 26
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(264, 488)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 27
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(376, 456)
        Me.TabControl1.TabIndex = 30
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.chk_OsszesMindenre)
        Me.TabPage1.Controls.Add(Me.chk_OsszesEgy)
        Me.TabPage1.Controls.Add(Me.chk_Torles)
        Me.TabPage1.Controls.Add(Me.chk_Modositas)
        Me.TabPage1.Controls.Add(Me.chk_Felvitel)
        Me.TabPage1.Controls.Add(Me.chk_Megtekintes)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(368, 430)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label6.Location = New System.Drawing.Point(32, 240)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(312, 48)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Már létező tételek, elemek törléséhez szükséges. Bekapcsolása esetén nem feltétle" &
    "nül lehetséges a törlés (például számla nem törölhető)."
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label5.Location = New System.Drawing.Point(32, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(312, 32)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Az adott menüpont alatt már létező beállítások, tételek módosítását teszi lehető" &
    "vé."
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label4.Location = New System.Drawing.Point(32, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(312, 32)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Az adott menüponton belül új tétel felviteléhez szükséges engedély."
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label2.Location = New System.Drawing.Point(32, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(312, 32)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Az adott menüpont megnyitását teszi lehetővé. Kikapcsolása esetén a menüpont nem " &
    "kiválasztható."
        '
        'chk_OsszesMindenre
        '
        Me.chk_OsszesMindenre.Location = New System.Drawing.Point(32, 376)
        Me.chk_OsszesMindenre.Name = "chk_OsszesMindenre"
        Me.chk_OsszesMindenre.Size = New System.Drawing.Size(320, 40)
        Me.chk_OsszesMindenre.TabIndex = 5
        Me.chk_OsszesMindenre.Text = "Minden a jelenleg listázott menüpontra ez a jogosultság legyen beállítva."
        Me.chk_OsszesMindenre.UseVisualStyleBackColor = True
        '
        'chk_OsszesEgy
        '
        Me.chk_OsszesEgy.AutoSize = True
        Me.chk_OsszesEgy.Location = New System.Drawing.Point(32, 288)
        Me.chk_OsszesEgy.Name = "chk_OsszesEgy"
        Me.chk_OsszesEgy.Size = New System.Drawing.Size(169, 17)
        Me.chk_OsszesEgy.TabIndex = 4
        Me.chk_OsszesEgy.Text = "Összes be- vagy kikapcsolása"
        Me.chk_OsszesEgy.UseVisualStyleBackColor = True
        '
        'chk_Torles
        '
        Me.chk_Torles.AutoSize = True
        Me.chk_Torles.Location = New System.Drawing.Point(32, 216)
        Me.chk_Torles.Name = "chk_Torles"
        Me.chk_Torles.Size = New System.Drawing.Size(55, 17)
        Me.chk_Torles.TabIndex = 3
        Me.chk_Torles.Text = "Törlés"
        Me.chk_Torles.UseVisualStyleBackColor = True
        '
        'chk_Modositas
        '
        Me.chk_Modositas.AutoSize = True
        Me.chk_Modositas.Location = New System.Drawing.Point(32, 152)
        Me.chk_Modositas.Name = "chk_Modositas"
        Me.chk_Modositas.Size = New System.Drawing.Size(76, 17)
        Me.chk_Modositas.TabIndex = 2
        Me.chk_Modositas.Text = "Módosítás"
        Me.chk_Modositas.UseVisualStyleBackColor = True
        '
        'chk_Felvitel
        '
        Me.chk_Felvitel.AutoSize = True
        Me.chk_Felvitel.Location = New System.Drawing.Point(32, 88)
        Me.chk_Felvitel.Name = "chk_Felvitel"
        Me.chk_Felvitel.Size = New System.Drawing.Size(59, 17)
        Me.chk_Felvitel.TabIndex = 1
        Me.chk_Felvitel.Text = "Felvitel"
        Me.chk_Felvitel.UseVisualStyleBackColor = True
        '
        'chk_Megtekintes
        '
        Me.chk_Megtekintes.AutoSize = True
        Me.chk_Megtekintes.Location = New System.Drawing.Point(32, 24)
        Me.chk_Megtekintes.Name = "chk_Megtekintes"
        Me.chk_Megtekintes.Size = New System.Drawing.Size(84, 17)
        Me.chk_Megtekintes.TabIndex = 0
        Me.chk_Megtekintes.Text = "Megtekintés"
        Me.chk_Megtekintes.UseVisualStyleBackColor = True
        '
        'frm_t_CsoportEngedelyek_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(407, 560)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_t_CsoportEngedelyek_Adatlap"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_t_CsoportEngedelyek_Adatlap"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents chk_OsszesMindenre As CheckBox
    Friend WithEvents chk_OsszesEgy As CheckBox
    Friend WithEvents chk_Torles As CheckBox
    Friend WithEvents chk_Modositas As CheckBox
    Friend WithEvents chk_Felvitel As CheckBox
    Friend WithEvents chk_Megtekintes As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
End Class
