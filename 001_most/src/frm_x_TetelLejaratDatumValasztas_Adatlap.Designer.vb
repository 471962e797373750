<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_TetelLejaratDatumValasztas_Adatlap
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_TetelLejaratDatumValasztas_Adatlap))
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.txt_TermekNeve = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.cmd_Megsem = New System.Windows.Forms.Button()
    Me.cmd_Rendben = New System.Windows.Forms.Button()
    Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.Usr_InfoText1 = New most.usr_InfoText()
    Me.Usr_datagridview1 = New most.usr_datagridview()
    Me.GroupBox1.SuspendLayout()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'GroupBox1
    '
    Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox1.Controls.Add(Me.PictureBox1)
    Me.GroupBox1.Controls.Add(Me.Usr_InfoText1)
    Me.GroupBox1.Controls.Add(Me.Usr_datagridview1)
    Me.GroupBox1.Controls.Add(Me.txt_TermekNeve)
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(776, 465)
    Me.GroupBox1.TabIndex = 0
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "GroupBox1"
    '
    'PictureBox1
    '
    Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
    Me.PictureBox1.Location = New System.Drawing.Point(718, 150)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
    Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.PictureBox1.TabIndex = 4
    Me.PictureBox1.TabStop = False
    '
    'txt_TermekNeve
    '
    Me.txt_TermekNeve.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txt_TermekNeve.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txt_TermekNeve.Location = New System.Drawing.Point(21, 151)
    Me.txt_TermekNeve.Name = "txt_TermekNeve"
    Me.txt_TermekNeve.ReadOnly = True
    Me.txt_TermekNeve.Size = New System.Drawing.Size(691, 31)
    Me.txt_TermekNeve.TabIndex = 3
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(18, 135)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(115, 13)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Termék megnevezése:"
    '
    'Label4
    '
    Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.Label4.ForeColor = System.Drawing.Color.Green
    Me.Label4.Location = New System.Drawing.Point(523, 564)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(128, 16)
    Me.Label4.TabIndex = 45
    Me.Label4.Text = "ESC"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label5
    '
    Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.Label5.ForeColor = System.Drawing.Color.Green
    Me.Label5.Location = New System.Drawing.Point(659, 564)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(128, 16)
    Me.Label5.TabIndex = 44
    Me.Label5.Text = "ENTER"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'cmd_Megsem
    '
    Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
    Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.cmd_Megsem.Location = New System.Drawing.Point(523, 483)
    Me.cmd_Megsem.Name = "cmd_Megsem"
    Me.cmd_Megsem.Padding = New System.Windows.Forms.Padding(5)
    Me.cmd_Megsem.Size = New System.Drawing.Size(129, 81)
    Me.cmd_Megsem.TabIndex = 1
    Me.cmd_Megsem.Text = "Mégsem"
    Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.cmd_Megsem.UseVisualStyleBackColor = True
    '
    'cmd_Rendben
    '
    Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmd_Rendben.Image = CType(resources.GetObject("cmd_Rendben.Image"), System.Drawing.Image)
    Me.cmd_Rendben.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.cmd_Rendben.Location = New System.Drawing.Point(659, 483)
    Me.cmd_Rendben.Name = "cmd_Rendben"
    Me.cmd_Rendben.Padding = New System.Windows.Forms.Padding(5)
    Me.cmd_Rendben.Size = New System.Drawing.Size(129, 81)
    Me.cmd_Rendben.TabIndex = 2
    Me.cmd_Rendben.Text = "Rendben"
    Me.cmd_Rendben.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.cmd_Rendben.UseVisualStyleBackColor = True
    '
    'ErrorProvider1
    '
    Me.ErrorProvider1.ContainerControl = Me
    '
    'Usr_InfoText1
    '
    Me.Usr_InfoText1.BackColor = System.Drawing.SystemColors.Info
    Me.Usr_InfoText1.ForeColor = System.Drawing.SystemColors.InfoText
    Me.Usr_InfoText1.Location = New System.Drawing.Point(21, 31)
    Me.Usr_InfoText1.Name = "Usr_InfoText1"
    Me.Usr_InfoText1.Size = New System.Drawing.Size(729, 87)
    Me.Usr_InfoText1.Szoveg = "A tétel lejárati dátumot vagy LOT számot kezel. Fontos, hogy a listából a megfelel" &
    "ő érték legyen kiválasztva. Ellenkező esetben a készletnyilvántartás lejárati é" &
    "s LOT számokra megbízhatatlan lesz."
    Me.Usr_InfoText1.TabIndex = 3
    '
    'Usr_datagridview1
    '
    Me.Usr_datagridview1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
    Me.Usr_datagridview1.Location = New System.Drawing.Point(21, 198)
    Me.Usr_datagridview1.Name = "Usr_datagridview1"
    Me.Usr_datagridview1.Size = New System.Drawing.Size(729, 248)
    Me.Usr_datagridview1.TabIndex = 0
    Me.Usr_datagridview1.TorlesMegengedett = False
    '
    'frm_x_TetelLejaratDatumValasztas_Adatlap
    '
    Me.AcceptButton = Me.cmd_Rendben
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.cmd_Megsem
    Me.ClientSize = New System.Drawing.Size(800, 594)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.cmd_Megsem)
    Me.Controls.Add(Me.cmd_Rendben)
    Me.Controls.Add(Me.GroupBox1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frm_x_TetelLejaratDatumValasztas_Adatlap"
    Me.Text = "frm_x_TetelLejaratDatumValasztas_Adatlap"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents txt_TermekNeve As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents cmd_Megsem As System.Windows.Forms.Button
  Friend WithEvents cmd_Rendben As System.Windows.Forms.Button
  Friend WithEvents Usr_datagridview1 As usr_datagridview
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents Usr_InfoText1 As usr_InfoText
  Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
