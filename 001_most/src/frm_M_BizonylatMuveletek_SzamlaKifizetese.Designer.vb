<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_M_BizonylatMuveletek_SzamlaKifizetese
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
        Me.lbl_Sorszam = New System.Windows.Forms.Label()
        Me.lbl_Ertekek = New System.Windows.Forms.Label()
        Me.grd_Kifizetesek = New System.Windows.Forms.DataGridView()
        Me.lnk_KifizetesTorlese = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtp_Datum = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nud_Osszeg = New System.Windows.Forms.NumericUpDown()
        Me.lbl_Penznem = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.grd_Kifizetesek, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nud_Osszeg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        Me.lbl_Sorszam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_Sorszam.Location = New System.Drawing.Point(16, 12)
        Me.lbl_Sorszam.Name = "lbl_Sorszam"
        Me.lbl_Sorszam.Size = New System.Drawing.Size(560, 16)
        Me.lbl_Ertekek.Location = New System.Drawing.Point(16, 32)
        Me.lbl_Ertekek.Name = "lbl_Ertekek"
        Me.lbl_Ertekek.Size = New System.Drawing.Size(560, 16)
        Me.grd_Kifizetesek.AllowUserToAddRows = False
        Me.grd_Kifizetesek.AllowUserToDeleteRows = False
        Me.grd_Kifizetesek.Location = New System.Drawing.Point(16, 56)
        Me.grd_Kifizetesek.MultiSelect = False
        Me.grd_Kifizetesek.Name = "grd_Kifizetesek"
        Me.grd_Kifizetesek.ReadOnly = True
        Me.grd_Kifizetesek.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grd_Kifizetesek.Size = New System.Drawing.Size(560, 150)
        Me.grd_Kifizetesek.TabIndex = 3
        Me.lnk_KifizetesTorlese.AutoSize = True
        Me.lnk_KifizetesTorlese.Location = New System.Drawing.Point(16, 212)
        Me.lnk_KifizetesTorlese.Name = "lnk_KifizetesTorlese"
        Me.lnk_KifizetesTorlese.TabIndex = 4
        Me.lnk_KifizetesTorlese.TabStop = True
        Me.lnk_KifizetesTorlese.Text = "Kijelölt kifizetés törlése"
        Me.ToolTip1.SetToolTip(Me.lnk_KifizetesTorlese, "Tévesen rögzített kifizetés törlése.")
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.dtp_Datum)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nud_Osszeg)
        Me.GroupBox1.Controls.Add(Me.lbl_Penznem)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 236)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 72)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Új kifizetés"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Kifizetés dátuma:"
        Me.dtp_Datum.CustomFormat = "yyyy.MM.dd"
        Me.dtp_Datum.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Datum.Location = New System.Drawing.Point(16, 36)
        Me.dtp_Datum.Name = "dtp_Datum"
        Me.dtp_Datum.Size = New System.Drawing.Size(120, 20)
        Me.dtp_Datum.TabIndex = 0
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(160, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Kifizetett összeg:"
        Me.nud_Osszeg.DecimalPlaces = 2
        Me.nud_Osszeg.Location = New System.Drawing.Point(160, 36)
        Me.nud_Osszeg.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nud_Osszeg.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nud_Osszeg.Name = "nud_Osszeg"
        Me.nud_Osszeg.Size = New System.Drawing.Size(140, 20)
        Me.nud_Osszeg.TabIndex = 1
        Me.nud_Osszeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_Osszeg.ThousandsSeparator = True
        Me.ToolTip1.SetToolTip(Me.nud_Osszeg, "Alapértelmezésben a még fennálló hátralék.")
        Me.lbl_Penznem.AutoSize = True
        Me.lbl_Penznem.Location = New System.Drawing.Point(306, 38)
        Me.lbl_Penznem.Name = "lbl_Penznem"
        '
        Me.cmd_Megsem.Location = New System.Drawing.Point(311, 320)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 2
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        Me.cmd_Rendben.Location = New System.Drawing.Point(447, 320)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 1
        Me.cmd_Rendben.Text = "Kifizetés rögzítése"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        Me.ErrorProvider1.ContainerControl = Me
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(592, 380)
        Me.Controls.Add(Me.lbl_Sorszam)
        Me.Controls.Add(Me.lbl_Ertekek)
        Me.Controls.Add(Me.grd_Kifizetesek)
        Me.Controls.Add(Me.lnk_KifizetesTorlese)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Name = "frm_M_BizonylatMuveletek_SzamlaKifizetese"
        Me.Text = "Számla kifizetése"
        CType(Me.grd_Kifizetesek, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nud_Osszeg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Sorszam As System.Windows.Forms.Label
    Friend WithEvents lbl_Ertekek As System.Windows.Forms.Label
    Friend WithEvents grd_Kifizetesek As System.Windows.Forms.DataGridView
    Friend WithEvents lnk_KifizetesTorlese As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtp_Datum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nud_Osszeg As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_Penznem As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
