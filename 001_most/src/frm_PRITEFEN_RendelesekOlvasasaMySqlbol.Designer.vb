<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PRITEFEN_RendelesekOlvasasaMySqlbol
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtp_Datumtol = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_Tomb = New System.Windows.Forms.ComboBox()
        Me.cmd_Start = New System.Windows.Forms.Button()
        Me.lnk_MySqlBeallitas = New System.Windows.Forms.LinkLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.txt_Naplo = New System.Windows.Forms.TextBox()
        Me.cmd_Bezar = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.dtp_Datumtol)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmb_Tomb)
        Me.GroupBox1.Controls.Add(Me.cmd_Start)
        Me.GroupBox1.Controls.Add(Me.lnk_MySqlBeallitas)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(616, 104)
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Text = "Felolvasás"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 13)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Rendelések ettől a naptól:"
        '
        'dtp_Datumtol
        '
        Me.dtp_Datumtol.Location = New System.Drawing.Point(16, 40)
        Me.dtp_Datumtol.Name = "dtp_Datumtol"
        Me.dtp_Datumtol.Size = New System.Drawing.Size(120, 20)
        Me.dtp_Datumtol.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp_Datumtol.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(160, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 13)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Text = "Bejövő rendelés bizonylattömb:"
        '
        'cmb_Tomb
        '
        Me.cmb_Tomb.Location = New System.Drawing.Point(160, 40)
        Me.cmb_Tomb.Name = "cmb_Tomb"
        Me.cmb_Tomb.Size = New System.Drawing.Size(260, 21)
        Me.cmb_Tomb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Tomb.FormattingEnabled = True
        Me.cmb_Tomb.TabIndex = 1
        '
        'cmd_Start
        '
        Me.cmd_Start.Location = New System.Drawing.Point(440, 24)
        Me.cmd_Start.Name = "cmd_Start"
        Me.cmd_Start.Size = New System.Drawing.Size(160, 40)
        Me.cmd_Start.TabIndex = 2
        Me.cmd_Start.Text = "Felolvasás indítása"
        Me.cmd_Start.UseVisualStyleBackColor = True
        '
        'lnk_MySqlBeallitas
        '
        Me.lnk_MySqlBeallitas.Location = New System.Drawing.Point(16, 76)
        Me.lnk_MySqlBeallitas.Name = "lnk_MySqlBeallitas"
        Me.lnk_MySqlBeallitas.Size = New System.Drawing.Size(240, 13)
        Me.lnk_MySqlBeallitas.AutoSize = True
        Me.lnk_MySqlBeallitas.TabIndex = 3
        Me.lnk_MySqlBeallitas.Text = "Webáruház adatbázis (MySQL) elérése..."
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 120)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(616, 16)
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'txt_Naplo
        '
        Me.txt_Naplo.Location = New System.Drawing.Point(12, 144)
        Me.txt_Naplo.Name = "txt_Naplo"
        Me.txt_Naplo.Size = New System.Drawing.Size(616, 256)
        Me.txt_Naplo.Multiline = True
        Me.txt_Naplo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Naplo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Naplo.ReadOnly = True
        Me.txt_Naplo.TabStop = False
        '
        'cmd_Bezar
        '
        Me.cmd_Bezar.Location = New System.Drawing.Point(500, 408)
        Me.cmd_Bezar.Name = "cmd_Bezar"
        Me.cmd_Bezar.Size = New System.Drawing.Size(129, 44)
        Me.cmd_Bezar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Bezar.TabIndex = 4
        Me.cmd_Bezar.Text = "Bezár"
        Me.cmd_Bezar.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_PRITEFEN_RendelesekOlvasasaMySqlbol
        '
        Me.CancelButton = Me.cmd_Bezar
        Me.MinimizeBox = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(640, 460)
        Me.Controls.Add(Me.cmd_Bezar)
        Me.Controls.Add(Me.txt_Naplo)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_PRITEFEN_RendelesekOlvasasaMySqlbol"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rendelések felolvasása (PRITEFEN)"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents dtp_Datumtol As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents cmb_Tomb As ComboBox
    Friend WithEvents cmd_Start As Button
    Friend WithEvents lnk_MySqlBeallitas As LinkLabel
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents txt_Naplo As TextBox
    Friend WithEvents cmd_Bezar As Button
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents ToolTip1 As ToolTip
End Class
