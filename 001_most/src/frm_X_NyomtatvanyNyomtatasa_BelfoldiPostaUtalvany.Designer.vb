<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_X_NyomtatvanyNyomtatasa_BelfoldiPostaUtalvany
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
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txt_Kozlemeny = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nud_Osszeg = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nud_Osszeg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Megsem.Location = New System.Drawing.Point(224, 256)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 7
        Me.cmd_Megsem.Text = "Mégsem"
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Ne nyomtasson semmit, ablak bezárása.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_Rendben.Location = New System.Drawing.Point(360, 256)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(128, 47)
        Me.cmd_Rendben.TabIndex = 8
        Me.cmd_Rendben.Text = "Rendben"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "Első majd hátoldal nyomtatása.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(472, 224)
        Me.TabControl1.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txt_Kozlemeny)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.nud_Osszeg)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(464, 198)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Adatok"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txt_Kozlemeny
        '
        Me.txt_Kozlemeny.Location = New System.Drawing.Point(16, 88)
        Me.txt_Kozlemeny.MaxLength = 40
        Me.txt_Kozlemeny.Name = "txt_Kozlemeny"
        Me.txt_Kozlemeny.Size = New System.Drawing.Size(288, 20)
        Me.txt_Kozlemeny.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Közlemény:"
        '
        'nud_Osszeg
        '
        Me.nud_Osszeg.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nud_Osszeg.Location = New System.Drawing.Point(16, 40)
        Me.nud_Osszeg.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nud_Osszeg.Name = "nud_Osszeg"
        Me.nud_Osszeg.Size = New System.Drawing.Size(144, 20)
        Me.nud_Osszeg.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Összeg (HUF):"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_X_NyomtatvanyNyomtatasa_BelfoldiPostaUtalvany
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(500, 315)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_X_NyomtatvanyNyomtatasa_BelfoldiPostaUtalvany"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_X_NyomtatvanyNyomtatasa_BelfoldiPostaUtalvany"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.nud_Osszeg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents txt_Kozlemeny As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents nud_Osszeg As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
