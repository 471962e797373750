<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_t_TelelTorzs_ArkategoriaArak_SzorzasAdatlap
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
        Me.lbl_Kijelolve = New System.Windows.Forms.Label()
        Me.lbl_Arkategoria = New System.Windows.Forms.Label()
        Me.cmb_Arkategoria = New System.Windows.Forms.ComboBox()
        Me.lbl_Forras = New System.Windows.Forms.Label()
        Me.cmb_Forras = New System.Windows.Forms.ComboBox()
        Me.lbl_Szorzo = New System.Windows.Forms.Label()
        Me.nud_Szorzo = New System.Windows.Forms.NumericUpDown()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.nud_Szorzo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(496, 230)
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lbl_Kijelolve)
        Me.TabPage1.Controls.Add(Me.lbl_Arkategoria)
        Me.TabPage1.Controls.Add(Me.cmb_Arkategoria)
        Me.TabPage1.Controls.Add(Me.lbl_Forras)
        Me.TabPage1.Controls.Add(Me.cmb_Forras)
        Me.TabPage1.Controls.Add(Me.lbl_Szorzo)
        Me.TabPage1.Controls.Add(Me.nud_Szorzo)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Text = "Szorzás"
        '
        'lbl_Kijelolve
        '
        Me.lbl_Kijelolve.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Kijelolve.Location = New System.Drawing.Point(12, 10)
        Me.lbl_Kijelolve.Name = "lbl_Kijelolve"
        Me.lbl_Kijelolve.Size = New System.Drawing.Size(440, 16)
        Me.lbl_Kijelolve.Text = ""
        '
        'lbl_Arkategoria
        '
        Me.lbl_Arkategoria.Location = New System.Drawing.Point(12, 36)
        Me.lbl_Arkategoria.Name = "lbl_Arkategoria"
        Me.lbl_Arkategoria.Size = New System.Drawing.Size(440, 16)
        Me.lbl_Arkategoria.Text = "Ennek az árkategóriának az ára lesz kiszámítva:"
        '
        'cmb_Arkategoria
        '
        Me.cmb_Arkategoria.Location = New System.Drawing.Point(12, 52)
        Me.cmb_Arkategoria.Name = "cmb_Arkategoria"
        Me.cmb_Arkategoria.Size = New System.Drawing.Size(300, 21)
        Me.cmb_Arkategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolTip1.SetToolTip(Me.cmb_Arkategoria, "A kijelölt tételek ebben az árkategóriában kapnak új árat.")
        '
        'lbl_Forras
        '
        Me.lbl_Forras.Location = New System.Drawing.Point(12, 82)
        Me.lbl_Forras.Name = "lbl_Forras"
        Me.lbl_Forras.Size = New System.Drawing.Size(440, 16)
        Me.lbl_Forras.Text = "Forrás ár:"
        '
        'cmb_Forras
        '
        Me.cmb_Forras.Location = New System.Drawing.Point(12, 98)
        Me.cmb_Forras.Name = "cmb_Forras"
        Me.cmb_Forras.Size = New System.Drawing.Size(300, 21)
        Me.cmb_Forras.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolTip1.SetToolTip(Me.cmb_Forras, "Az alap eladási nettó egységár, vagy egy másik árkategória ára szorzódik.")
        '
        'lbl_Szorzo
        '
        Me.lbl_Szorzo.Location = New System.Drawing.Point(12, 128)
        Me.lbl_Szorzo.Name = "lbl_Szorzo"
        Me.lbl_Szorzo.Size = New System.Drawing.Size(440, 16)
        Me.lbl_Szorzo.Text = "Szorzó (például 1,1 = 10% felár, 0,9 = 10% kedvezmény):"
        '
        'nud_Szorzo
        '
        Me.nud_Szorzo.Location = New System.Drawing.Point(12, 144)
        Me.nud_Szorzo.Name = "nud_Szorzo"
        Me.nud_Szorzo.Size = New System.Drawing.Size(120, 20)
        Me.nud_Szorzo.DecimalPlaces = 4
        Me.nud_Szorzo.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Szorzo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Szorzo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.Location = New System.Drawing.Point(243, 254)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Megsem.Text = "Mégsem"
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(379, 254)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.cmd_Rendben.Text = "Rendben"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(243, 302)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 16)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.Text = "ESC"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(379, 302)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 16)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Text = "ENTER"
        '
        'ToolTip1
        '
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_t_TelelTorzs_ArkategoriaArak_SzorzasAdatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(520, 330)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frm_t_TelelTorzs_ArkategoriaArak_SzorzasAdatlap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_t_TelelTorzs_ArkategoriaArak_SzorzasAdatlap"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.nud_Szorzo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents lbl_Kijelolve As Label
    Friend WithEvents lbl_Arkategoria As Label
    Friend WithEvents cmb_Arkategoria As ComboBox
    Friend WithEvents lbl_Forras As Label
    Friend WithEvents cmb_Forras As ComboBox
    Friend WithEvents lbl_Szorzo As Label
    Friend WithEvents nud_Szorzo As NumericUpDown
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
