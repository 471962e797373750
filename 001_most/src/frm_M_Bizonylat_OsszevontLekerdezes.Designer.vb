<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_M_Bizonylat_OsszevontLekerdezes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_M_Bizonylat_OsszevontLekerdezes))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmb_Osszevonas = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_Penznem = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtp_Ig = New System.Windows.Forms.DateTimePicker()
        Me.lbl_Datumig = New System.Windows.Forms.Label()
        Me.dtp_Tol = New System.Windows.Forms.DateTimePicker()
        Me.lbl_Datumtol = New System.Windows.Forms.Label()
        Me.cmb_Tomb = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_BizonylatTipusok = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Usr_GrafikonMegjelenito1 = New most.usr_GrafikonMegjelenito()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txt_Afa = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_Brutto = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_Netto = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmb_Osszevonas)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmb_Penznem)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.dtp_Ig)
        Me.GroupBox1.Controls.Add(Me.lbl_Datumig)
        Me.GroupBox1.Controls.Add(Me.dtp_Tol)
        Me.GroupBox1.Controls.Add(Me.lbl_Datumtol)
        Me.GroupBox1.Controls.Add(Me.cmb_Tomb)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmb_BizonylatTipusok)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(984, 152)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'cmb_Osszevonas
        '
        Me.cmb_Osszevonas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Osszevonas.FormattingEnabled = True
        Me.cmb_Osszevonas.Location = New System.Drawing.Point(16, 104)
        Me.cmb_Osszevonas.Name = "cmb_Osszevonas"
        Me.cmb_Osszevonas.Size = New System.Drawing.Size(248, 21)
        Me.cmb_Osszevonas.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Összevonás:"
        '
        'cmb_Penznem
        '
        Me.cmb_Penznem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Penznem.FormattingEnabled = True
        Me.cmb_Penznem.Location = New System.Drawing.Point(192, 48)
        Me.cmb_Penznem.Name = "cmb_Penznem"
        Me.cmb_Penznem.Size = New System.Drawing.Size(72, 21)
        Me.cmb_Penznem.Sorted = True
        Me.cmb_Penznem.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(192, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Pénznem:"
        '
        'dtp_Ig
        '
        Me.dtp_Ig.CustomFormat = "yyyy.MM.dd"
        Me.dtp_Ig.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Ig.Location = New System.Drawing.Point(384, 48)
        Me.dtp_Ig.Name = "dtp_Ig"
        Me.dtp_Ig.Size = New System.Drawing.Size(96, 20)
        Me.dtp_Ig.TabIndex = 3
        '
        'lbl_Datumig
        '
        Me.lbl_Datumig.AutoSize = True
        Me.lbl_Datumig.Location = New System.Drawing.Point(384, 32)
        Me.lbl_Datumig.Name = "lbl_Datumig"
        Me.lbl_Datumig.Size = New System.Drawing.Size(49, 13)
        Me.lbl_Datumig.TabIndex = 7
        Me.lbl_Datumig.Text = "Dátumig:"
        '
        'dtp_Tol
        '
        Me.dtp_Tol.CustomFormat = "yyyy.MM.dd"
        Me.dtp_Tol.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtp_Tol.Location = New System.Drawing.Point(280, 48)
        Me.dtp_Tol.Name = "dtp_Tol"
        Me.dtp_Tol.Size = New System.Drawing.Size(96, 20)
        Me.dtp_Tol.TabIndex = 2
        '
        'lbl_Datumtol
        '
        Me.lbl_Datumtol.AutoSize = True
        Me.lbl_Datumtol.Location = New System.Drawing.Point(280, 32)
        Me.lbl_Datumtol.Name = "lbl_Datumtol"
        Me.lbl_Datumtol.Size = New System.Drawing.Size(52, 13)
        Me.lbl_Datumtol.TabIndex = 5
        Me.lbl_Datumtol.Text = "Dátumtól:"
        '
        'cmb_Tomb
        '
        Me.cmb_Tomb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Tomb.FormattingEnabled = True
        Me.cmb_Tomb.Location = New System.Drawing.Point(496, 48)
        Me.cmb_Tomb.Name = "cmb_Tomb"
        Me.cmb_Tomb.Size = New System.Drawing.Size(248, 21)
        Me.cmb_Tomb.Sorted = True
        Me.cmb_Tomb.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(496, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Tömb:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Bizonylat típus:"
        '
        'cmb_BizonylatTipusok
        '
        Me.cmb_BizonylatTipusok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_BizonylatTipusok.FormattingEnabled = True
        Me.cmb_BizonylatTipusok.Location = New System.Drawing.Point(16, 48)
        Me.cmb_BizonylatTipusok.Name = "cmb_BizonylatTipusok"
        Me.cmb_BizonylatTipusok.Size = New System.Drawing.Size(168, 21)
        Me.cmb_BizonylatTipusok.Sorted = True
        Me.cmb_BizonylatTipusok.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(16, 512)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "CTRL+F4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(16, 448)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 34
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'tmr_Load
        '
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(16, 176)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(984, 264)
        Me.TabControl1.TabIndex = 37
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Usr_datagridview1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(976, 238)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Táblázat"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(16, 16)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(944, 208)
        Me.Usr_datagridview1.TabIndex = 33
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Usr_GrafikonMegjelenito1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(976, 238)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Grafikon"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Usr_GrafikonMegjelenito1
        '
        Me.Usr_GrafikonMegjelenito1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_GrafikonMegjelenito1.Location = New System.Drawing.Point(12, 10)
        Me.Usr_GrafikonMegjelenito1.Name = "Usr_GrafikonMegjelenito1"
        Me.Usr_GrafikonMegjelenito1.Size = New System.Drawing.Size(948, 214)
        Me.Usr_GrafikonMegjelenito1.TabIndex = 36
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txt_Afa)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txt_Brutto)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txt_Netto)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(552, 448)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(448, 72)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Összesen"
        '
        'txt_Afa
        '
        Me.txt_Afa.Location = New System.Drawing.Point(160, 40)
        Me.txt_Afa.Name = "txt_Afa"
        Me.txt_Afa.ReadOnly = True
        Me.txt_Afa.Size = New System.Drawing.Size(128, 20)
        Me.txt_Afa.TabIndex = 5
        Me.txt_Afa.TabStop = False
        Me.txt_Afa.Text = "0"
        Me.txt_Afa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(160, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "ÁFA érték HUF:"
        '
        'txt_Brutto
        '
        Me.txt_Brutto.Location = New System.Drawing.Point(296, 40)
        Me.txt_Brutto.Name = "txt_Brutto"
        Me.txt_Brutto.ReadOnly = True
        Me.txt_Brutto.Size = New System.Drawing.Size(128, 20)
        Me.txt_Brutto.TabIndex = 3
        Me.txt_Brutto.TabStop = False
        Me.txt_Brutto.Text = "0"
        Me.txt_Brutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(296, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Bruttó érték HUF:"
        '
        'txt_Netto
        '
        Me.txt_Netto.Location = New System.Drawing.Point(24, 40)
        Me.txt_Netto.Name = "txt_Netto"
        Me.txt_Netto.ReadOnly = True
        Me.txt_Netto.Size = New System.Drawing.Size(128, 20)
        Me.txt_Netto.TabIndex = 1
        Me.txt_Netto.TabStop = False
        Me.txt_Netto.Text = "0"
        Me.txt_Netto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Nettó érték HUF:"
        '
        'frm_M_Bizonylat_OsszevontLekerdezes
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1011, 532)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_M_Bizonylat_OsszevontLekerdezes"
        Me.Text = "frm_M_Bizonylat_TetelreOsszevontLekerdezes"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cmb_Penznem As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents dtp_Ig As DateTimePicker
    Friend WithEvents lbl_Datumig As Label
    Friend WithEvents dtp_Tol As DateTimePicker
    Friend WithEvents lbl_Datumtol As Label
    Friend WithEvents cmb_Tomb As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmb_BizonylatTipusok As ComboBox
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents cmb_Osszevonas As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Usr_GrafikonMegjelenito1 As usr_GrafikonMegjelenito
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents txt_Afa As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txt_Brutto As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_Netto As TextBox
    Friend WithEvents Label5 As Label
End Class
