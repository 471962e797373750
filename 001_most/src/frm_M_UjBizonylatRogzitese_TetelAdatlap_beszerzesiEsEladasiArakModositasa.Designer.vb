<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_M_UjBizonylatRogzitese_TetelAdatlap_beszerzesiEsEladasiArakModositasa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_M_UjBizonylatRogzitese_TetelAdatlap_beszerzesiEsEladasiArakModositasa))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nud_JelenlegiArresSzazalek = New System.Windows.Forms.NumericUpDown()
        Me.txt_Penznem = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_ArresSzazalek = New System.Windows.Forms.Label()
        Me.nud_ArresSzazalek = New System.Windows.Forms.NumericUpDown()
        Me.nud_UjBruttoEadasi = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nud_UjNettoEladasi = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nud_UjNettobeszerzesi = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nud_JelenlegiBruttoEladasi = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nud_JelenlegiNettoEladasi = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nud_JelenlegiNettoBeszerzesi = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.nud_JelenlegiArresSzazalek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_ArresSzazalek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_UjBruttoEadasi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_UjNettoEladasi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_UjNettobeszerzesi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_JelenlegiBruttoEladasi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_JelenlegiNettoEladasi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_JelenlegiNettoBeszerzesi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(579, 257)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(715, 257)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "ENTER"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(571, 209)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(137, 48)
        Me.cmd_Megsem.TabIndex = 1
        Me.cmd_Megsem.Tag = "Label3"
        Me.cmd_Megsem.Text = "Mégsem"
        Me.ToolTip1.SetToolTip(Me.cmd_Megsem, "Ablak bezárása árak módosítása nélkül.")
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(715, 209)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(136, 48)
        Me.cmd_Rendben.TabIndex = 2
        Me.cmd_Rendben.Tag = "Label1"
        Me.cmd_Rendben.Text = "Rendben"
        Me.ToolTip1.SetToolTip(Me.cmd_Rendben, "ablak bezárása és árak azonnali módosítása.")
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.nud_JelenlegiArresSzazalek)
        Me.GroupBox1.Controls.Add(Me.txt_Penznem)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.lbl_ArresSzazalek)
        Me.GroupBox1.Controls.Add(Me.nud_ArresSzazalek)
        Me.GroupBox1.Controls.Add(Me.nud_UjBruttoEadasi)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.nud_UjNettoEladasi)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.nud_UjNettobeszerzesi)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.nud_JelenlegiBruttoEladasi)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.nud_JelenlegiNettoEladasi)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.nud_JelenlegiNettoBeszerzesi)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(835, 177)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adatok"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(176, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Árrés százalék:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Jelenlegi árak:"
        '
        'nud_JelenlegiArresSzazalek
        '
        Me.nud_JelenlegiArresSzazalek.DecimalPlaces = 2
        Me.nud_JelenlegiArresSzazalek.Location = New System.Drawing.Point(176, 64)
        Me.nud_JelenlegiArresSzazalek.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_JelenlegiArresSzazalek.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_JelenlegiArresSzazalek.Name = "nud_JelenlegiArresSzazalek"
        Me.nud_JelenlegiArresSzazalek.ReadOnly = True
        Me.nud_JelenlegiArresSzazalek.Size = New System.Drawing.Size(112, 20)
        Me.nud_JelenlegiArresSzazalek.TabIndex = 20
        Me.nud_JelenlegiArresSzazalek.TabStop = False
        Me.nud_JelenlegiArresSzazalek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_JelenlegiArresSzazalek.ThousandsSeparator = True
        Me.ToolTip1.SetToolTip(Me.nud_JelenlegiArresSzazalek, "Jelenlegi árrés százalék a jelenlegi árak alapján.")
        '
        'txt_Penznem
        '
        Me.txt_Penznem.Location = New System.Drawing.Point(616, 128)
        Me.txt_Penznem.Name = "txt_Penznem"
        Me.txt_Penznem.ReadOnly = True
        Me.txt_Penznem.Size = New System.Drawing.Size(48, 20)
        Me.txt_Penznem.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.txt_Penznem, "Tételtörzsben a tétel kezeléséhez beállított pénznem.")
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(698, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(128, 128)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'lbl_ArresSzazalek
        '
        Me.lbl_ArresSzazalek.AutoSize = True
        Me.lbl_ArresSzazalek.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_ArresSzazalek.Location = New System.Drawing.Point(176, 112)
        Me.lbl_ArresSzazalek.Name = "lbl_ArresSzazalek"
        Me.lbl_ArresSzazalek.Size = New System.Drawing.Size(108, 13)
        Me.lbl_ArresSzazalek.TabIndex = 16
        Me.lbl_ArresSzazalek.Text = "Új árrés százalék:"
        '
        'nud_ArresSzazalek
        '
        Me.nud_ArresSzazalek.DecimalPlaces = 2
        Me.nud_ArresSzazalek.Location = New System.Drawing.Point(176, 128)
        Me.nud_ArresSzazalek.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_ArresSzazalek.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_ArresSzazalek.Name = "nud_ArresSzazalek"
        Me.nud_ArresSzazalek.Size = New System.Drawing.Size(112, 20)
        Me.nud_ArresSzazalek.TabIndex = 1
        Me.nud_ArresSzazalek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_ArresSzazalek.ThousandsSeparator = True
        Me.ToolTip1.SetToolTip(Me.nud_ArresSzazalek, "Új eladási ár számítása százalék alapján.")
        '
        'nud_UjBruttoEadasi
        '
        Me.nud_UjBruttoEadasi.DecimalPlaces = 2
        Me.nud_UjBruttoEadasi.Location = New System.Drawing.Point(456, 128)
        Me.nud_UjBruttoEadasi.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_UjBruttoEadasi.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_UjBruttoEadasi.Name = "nud_UjBruttoEadasi"
        Me.nud_UjBruttoEadasi.Size = New System.Drawing.Size(152, 20)
        Me.nud_UjBruttoEadasi.TabIndex = 3
        Me.nud_UjBruttoEadasi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_UjBruttoEadasi.ThousandsSeparator = True
        Me.ToolTip1.SetToolTip(Me.nud_UjBruttoEadasi, "Ez lesz az új érték a tételtörzsben.")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(456, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Új bruttó eladási ár:"
        '
        'nud_UjNettoEladasi
        '
        Me.nud_UjNettoEladasi.DecimalPlaces = 2
        Me.nud_UjNettoEladasi.Location = New System.Drawing.Point(296, 128)
        Me.nud_UjNettoEladasi.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_UjNettoEladasi.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_UjNettoEladasi.Name = "nud_UjNettoEladasi"
        Me.nud_UjNettoEladasi.Size = New System.Drawing.Size(152, 20)
        Me.nud_UjNettoEladasi.TabIndex = 2
        Me.nud_UjNettoEladasi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_UjNettoEladasi.ThousandsSeparator = True
        Me.ToolTip1.SetToolTip(Me.nud_UjNettoEladasi, "Ez lesz az új érték a tételtörzsben.")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(296, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Új nettó eladási ár:"
        '
        'nud_UjNettobeszerzesi
        '
        Me.nud_UjNettobeszerzesi.DecimalPlaces = 2
        Me.nud_UjNettobeszerzesi.Location = New System.Drawing.Point(16, 128)
        Me.nud_UjNettobeszerzesi.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_UjNettobeszerzesi.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_UjNettobeszerzesi.Name = "nud_UjNettobeszerzesi"
        Me.nud_UjNettobeszerzesi.Size = New System.Drawing.Size(152, 20)
        Me.nud_UjNettobeszerzesi.TabIndex = 0
        Me.nud_UjNettobeszerzesi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_UjNettobeszerzesi.ThousandsSeparator = True
        Me.ToolTip1.SetToolTip(Me.nud_UjNettobeszerzesi, "Ez lesz az új érték a tételtörzsben.")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 112)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(134, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Új nettó beszerzési ár:"
        '
        'nud_JelenlegiBruttoEladasi
        '
        Me.nud_JelenlegiBruttoEladasi.DecimalPlaces = 2
        Me.nud_JelenlegiBruttoEladasi.Location = New System.Drawing.Point(456, 64)
        Me.nud_JelenlegiBruttoEladasi.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_JelenlegiBruttoEladasi.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_JelenlegiBruttoEladasi.Name = "nud_JelenlegiBruttoEladasi"
        Me.nud_JelenlegiBruttoEladasi.ReadOnly = True
        Me.nud_JelenlegiBruttoEladasi.Size = New System.Drawing.Size(152, 20)
        Me.nud_JelenlegiBruttoEladasi.TabIndex = 5
        Me.nud_JelenlegiBruttoEladasi.TabStop = False
        Me.nud_JelenlegiBruttoEladasi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_JelenlegiBruttoEladasi.ThousandsSeparator = True
        Me.ToolTip1.SetToolTip(Me.nud_JelenlegiBruttoEladasi, "Ez az érték van beállítva a tételtörzsben.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(456, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Bruttó eladási ár:"
        '
        'nud_JelenlegiNettoEladasi
        '
        Me.nud_JelenlegiNettoEladasi.DecimalPlaces = 2
        Me.nud_JelenlegiNettoEladasi.Location = New System.Drawing.Point(296, 64)
        Me.nud_JelenlegiNettoEladasi.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_JelenlegiNettoEladasi.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_JelenlegiNettoEladasi.Name = "nud_JelenlegiNettoEladasi"
        Me.nud_JelenlegiNettoEladasi.ReadOnly = True
        Me.nud_JelenlegiNettoEladasi.Size = New System.Drawing.Size(152, 20)
        Me.nud_JelenlegiNettoEladasi.TabIndex = 3
        Me.nud_JelenlegiNettoEladasi.TabStop = False
        Me.nud_JelenlegiNettoEladasi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_JelenlegiNettoEladasi.ThousandsSeparator = True
        Me.ToolTip1.SetToolTip(Me.nud_JelenlegiNettoEladasi, "Ez az érték van beállítva a tételtörzsben.")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(296, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Nettó eladási ár:"
        '
        'nud_JelenlegiNettoBeszerzesi
        '
        Me.nud_JelenlegiNettoBeszerzesi.DecimalPlaces = 2
        Me.nud_JelenlegiNettoBeszerzesi.Location = New System.Drawing.Point(16, 64)
        Me.nud_JelenlegiNettoBeszerzesi.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nud_JelenlegiNettoBeszerzesi.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nud_JelenlegiNettoBeszerzesi.Name = "nud_JelenlegiNettoBeszerzesi"
        Me.nud_JelenlegiNettoBeszerzesi.ReadOnly = True
        Me.nud_JelenlegiNettoBeszerzesi.Size = New System.Drawing.Size(152, 20)
        Me.nud_JelenlegiNettoBeszerzesi.TabIndex = 1
        Me.nud_JelenlegiNettoBeszerzesi.TabStop = False
        Me.nud_JelenlegiNettoBeszerzesi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nud_JelenlegiNettoBeszerzesi.ThousandsSeparator = True
        Me.ToolTip1.SetToolTip(Me.nud_JelenlegiNettoBeszerzesi, "Ez az érték van beállítva a tételtörzsben.")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Nettó beszerzési ár:"
        '
        'tmr_Load
        '
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_M_UjBizonylatRogzitese_TetelAdatlap_beszerzesiEsEladasiArakModositasa
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(867, 279)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_M_UjBizonylatRogzitese_TetelAdatlap_beszerzesiEsEladasiArakModositasa"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tétel beszerzési és eladási árának módosítása"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nud_JelenlegiArresSzazalek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_ArresSzazalek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_UjBruttoEadasi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_UjNettoEladasi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_UjNettobeszerzesi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_JelenlegiBruttoEladasi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_JelenlegiNettoEladasi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_JelenlegiNettoBeszerzesi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
    Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nud_UjBruttoEadasi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nud_UjNettoEladasi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nud_UjNettobeszerzesi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nud_JelenlegiBruttoEladasi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nud_JelenlegiNettoEladasi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nud_JelenlegiNettoBeszerzesi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tmr_Load As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lbl_ArresSzazalek As System.Windows.Forms.Label
    Friend WithEvents nud_ArresSzazalek As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txt_Penznem As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nud_JelenlegiArresSzazalek As System.Windows.Forms.NumericUpDown
End Class
