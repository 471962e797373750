<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_chat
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grp_Aktivbeszelgetesek = New System.Windows.Forms.GroupBox()
        Me.grd_BeszelgetesekListaja = New System.Windows.Forms.DataGridView()
        Me.grp_EgyBeszelhetes = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.grd_EgyBeszelgetes = New System.Windows.Forms.DataGridView()
        Me.txt_Valasz = New System.Windows.Forms.TextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmnu_Beszelgetesek = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BeszélgetésZárásaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlokkolásToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmr_Frissit = New System.Windows.Forms.Timer(Me.components)
        Me.grp_Aktivbeszelgetesek.SuspendLayout()
        CType(Me.grd_BeszelgetesekListaja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_EgyBeszelhetes.SuspendLayout()
        CType(Me.grd_EgyBeszelgetes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnu_Beszelgetesek.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_Aktivbeszelgetesek
        '
        Me.grp_Aktivbeszelgetesek.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_Aktivbeszelgetesek.Controls.Add(Me.grd_BeszelgetesekListaja)
        Me.grp_Aktivbeszelgetesek.Location = New System.Drawing.Point(22, 25)
        Me.grp_Aktivbeszelgetesek.Name = "grp_Aktivbeszelgetesek"
        Me.grp_Aktivbeszelgetesek.Padding = New System.Windows.Forms.Padding(13)
        Me.grp_Aktivbeszelgetesek.Size = New System.Drawing.Size(480, 478)
        Me.grp_Aktivbeszelgetesek.TabIndex = 0
        Me.grp_Aktivbeszelgetesek.TabStop = False
        Me.grp_Aktivbeszelgetesek.Text = "Aktív beszélgetések"
        '
        'grd_BeszelgetesekListaja
        '
        Me.grd_BeszelgetesekListaja.AllowUserToAddRows = False
        Me.grd_BeszelgetesekListaja.AllowUserToDeleteRows = False
        Me.grd_BeszelgetesekListaja.AllowUserToResizeColumns = False
        Me.grd_BeszelgetesekListaja.AllowUserToResizeRows = False
        Me.grd_BeszelgetesekListaja.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grd_BeszelgetesekListaja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd_BeszelgetesekListaja.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grd_BeszelgetesekListaja.Location = New System.Drawing.Point(13, 26)
        Me.grd_BeszelgetesekListaja.MultiSelect = False
        Me.grd_BeszelgetesekListaja.Name = "grd_BeszelgetesekListaja"
        Me.grd_BeszelgetesekListaja.ReadOnly = True
        Me.grd_BeszelgetesekListaja.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grd_BeszelgetesekListaja.ShowEditingIcon = False
        Me.grd_BeszelgetesekListaja.Size = New System.Drawing.Size(454, 439)
        Me.grd_BeszelgetesekListaja.TabIndex = 0
        '
        'grp_EgyBeszelhetes
        '
        Me.grp_EgyBeszelhetes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_EgyBeszelhetes.Controls.Add(Me.Button1)
        Me.grp_EgyBeszelhetes.Controls.Add(Me.grd_EgyBeszelgetes)
        Me.grp_EgyBeszelhetes.Controls.Add(Me.txt_Valasz)
        Me.grp_EgyBeszelhetes.Location = New System.Drawing.Point(508, 25)
        Me.grp_EgyBeszelhetes.Name = "grp_EgyBeszelhetes"
        Me.grp_EgyBeszelhetes.Size = New System.Drawing.Size(621, 478)
        Me.grp_EgyBeszelhetes.TabIndex = 1
        Me.grp_EgyBeszelhetes.TabStop = False
        Me.grp_EgyBeszelhetes.Text = "Beszélgetés tartalma"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(527, 402)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(77, 70)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Küldés"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'grd_EgyBeszelgetes
        '
        Me.grd_EgyBeszelgetes.AllowUserToAddRows = False
        Me.grd_EgyBeszelgetes.AllowUserToDeleteRows = False
        Me.grd_EgyBeszelgetes.AllowUserToResizeColumns = False
        Me.grd_EgyBeszelgetes.AllowUserToResizeRows = False
        Me.grd_EgyBeszelgetes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd_EgyBeszelgetes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grd_EgyBeszelgetes.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grd_EgyBeszelgetes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grd_EgyBeszelgetes.DefaultCellStyle = DataGridViewCellStyle1
        Me.grd_EgyBeszelgetes.Location = New System.Drawing.Point(17, 26)
        Me.grd_EgyBeszelgetes.Name = "grd_EgyBeszelgetes"
        Me.grd_EgyBeszelgetes.Size = New System.Drawing.Size(585, 370)
        Me.grd_EgyBeszelgetes.TabIndex = 0
        '
        'txt_Valasz
        '
        Me.txt_Valasz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Valasz.Location = New System.Drawing.Point(17, 402)
        Me.txt_Valasz.MaxLength = 250
        Me.txt_Valasz.Multiline = True
        Me.txt_Valasz.Name = "txt_Valasz"
        Me.txt_Valasz.Size = New System.Drawing.Size(504, 70)
        Me.txt_Valasz.TabIndex = 1
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'cmnu_Beszelgetesek
        '
        Me.cmnu_Beszelgetesek.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BeszélgetésZárásaToolStripMenuItem, Me.BlokkolásToolStripMenuItem})
        Me.cmnu_Beszelgetesek.Name = "cmnu_Beszelgetesek"
        Me.cmnu_Beszelgetesek.Size = New System.Drawing.Size(170, 48)
        '
        'BeszélgetésZárásaToolStripMenuItem
        '
        Me.BeszélgetésZárásaToolStripMenuItem.Name = "BeszélgetésZárásaToolStripMenuItem"
        Me.BeszélgetésZárásaToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.BeszélgetésZárásaToolStripMenuItem.Text = "Beszélgetés zárása"
        Me.BeszélgetésZárásaToolStripMenuItem.ToolTipText = "A beszélgetés véget ért, levétel a nyitott beszélgetések listájáról."
        '
        'BlokkolásToolStripMenuItem
        '
        Me.BlokkolásToolStripMenuItem.Name = "BlokkolásToolStripMenuItem"
        Me.BlokkolásToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.BlokkolásToolStripMenuItem.Text = "Blokkolás"
        Me.BlokkolásToolStripMenuItem.ToolTipText = "Ügyfél blokkolása IP címe alapján."
        '
        'tmr_Frissit
        '
        Me.tmr_Frissit.Interval = 3000
        '
        'frm_chat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1150, 525)
        Me.Controls.Add(Me.grp_EgyBeszelhetes)
        Me.Controls.Add(Me.grp_Aktivbeszelgetesek)
        Me.Name = "frm_chat"
        Me.Text = "frm_chat"
        Me.grp_Aktivbeszelgetesek.ResumeLayout(False)
        CType(Me.grd_BeszelgetesekListaja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_EgyBeszelhetes.ResumeLayout(False)
        Me.grp_EgyBeszelhetes.PerformLayout()
        CType(Me.grd_EgyBeszelgetes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnu_Beszelgetesek.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_Aktivbeszelgetesek As GroupBox
    Friend WithEvents grp_EgyBeszelhetes As GroupBox
    Friend WithEvents grd_EgyBeszelgetes As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents txt_Valasz As TextBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents grd_BeszelgetesekListaja As DataGridView
    Friend WithEvents cmnu_Beszelgetesek As ContextMenuStrip
    Friend WithEvents BeszélgetésZárásaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BlokkolásToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tmr_Frissit As Timer
End Class
