<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_t_Torzskarbantarto_NemHasznaltTetelekTorlese
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_t_Torzskarbantarto_NemHasznaltTetelekTorlese))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_TetelCsoport = New System.Windows.Forms.Label()
        Me.cmb_TetelCsoport = New System.Windows.Forms.ComboBox()
        Me.lblEredmeny = New System.Windows.Forms.Label()
        Me.cmdLista = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdOsszesTorlese = New System.Windows.Forms.Button()
        Me.cmdKijeloltekTorlese = New System.Windows.Forms.Button()
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lbl_TetelCsoport)
        Me.GroupBox1.Controls.Add(Me.cmb_TetelCsoport)
        Me.GroupBox1.Controls.Add(Me.lblEredmeny)
        Me.GroupBox1.Controls.Add(Me.cmdLista)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(784, 104)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'lbl_TetelCsoport
        '
        Me.lbl_TetelCsoport.AutoSize = True
        Me.lbl_TetelCsoport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lbl_TetelCsoport.Location = New System.Drawing.Point(216, 32)
        Me.lbl_TetelCsoport.Name = "lbl_TetelCsoport"
        Me.lbl_TetelCsoport.Size = New System.Drawing.Size(86, 13)
        Me.lbl_TetelCsoport.TabIndex = 7
        Me.lbl_TetelCsoport.Text = "Tétel csoport:"
        '
        'cmb_TetelCsoport
        '
        Me.cmb_TetelCsoport.FormattingEnabled = True
        Me.cmb_TetelCsoport.Location = New System.Drawing.Point(216, 48)
        Me.cmb_TetelCsoport.Name = "cmb_TetelCsoport"
        Me.cmb_TetelCsoport.Size = New System.Drawing.Size(264, 21)
        Me.cmb_TetelCsoport.TabIndex = 6
        '
        'lblEredmeny
        '
        Me.lblEredmeny.AutoSize = True
        Me.lblEredmeny.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblEredmeny.Location = New System.Drawing.Point(24, 80)
        Me.lblEredmeny.Name = "lblEredmeny"
        Me.lblEredmeny.Size = New System.Drawing.Size(233, 13)
        Me.lblEredmeny.TabIndex = 5
        Me.lblEredmeny.Text = "A lista elkészítéséhez kattintson a Lista gombra."
        '
        'cmdLista
        '
        Me.cmdLista.Image = CType(resources.GetObject("cmdLista.Image"), System.Drawing.Image)
        Me.cmdLista.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdLista.Location = New System.Drawing.Point(496, 24)
        Me.cmdLista.Name = "cmdLista"
        Me.cmdLista.Size = New System.Drawing.Size(136, 46)
        Me.cmdLista.TabIndex = 2
        Me.cmdLista.Text = "Lista elkészítése"
        Me.cmdLista.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdLista.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(24, 48)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(184, 20)
        Me.DateTimePicker1.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.DateTimePicker1, "Csak az eddig a dátumig módosított, sehol sem használt tételek jelennek meg.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Utolsó módosítás legkésőbb:"
        '
        'cmdOsszesTorlese
        '
        Me.cmdOsszesTorlese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOsszesTorlese.Enabled = False
        Me.cmdOsszesTorlese.Image = CType(resources.GetObject("cmdOsszesTorlese.Image"), System.Drawing.Image)
        Me.cmdOsszesTorlese.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOsszesTorlese.Location = New System.Drawing.Point(624, 392)
        Me.cmdOsszesTorlese.Name = "cmdOsszesTorlese"
        Me.cmdOsszesTorlese.Size = New System.Drawing.Size(168, 48)
        Me.cmdOsszesTorlese.TabIndex = 4
        Me.cmdOsszesTorlese.Text = "Minden sor törlése"
        Me.cmdOsszesTorlese.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdOsszesTorlese.UseVisualStyleBackColor = True
        '
        'cmdKijeloltekTorlese
        '
        Me.cmdKijeloltekTorlese.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKijeloltekTorlese.Enabled = False
        Me.cmdKijeloltekTorlese.Image = CType(resources.GetObject("cmdKijeloltekTorlese.Image"), System.Drawing.Image)
        Me.cmdKijeloltekTorlese.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdKijeloltekTorlese.Location = New System.Drawing.Point(448, 392)
        Me.cmdKijeloltekTorlese.Name = "cmdKijeloltekTorlese"
        Me.cmdKijeloltekTorlese.Size = New System.Drawing.Size(168, 48)
        Me.cmdKijeloltekTorlese.TabIndex = 3
        Me.cmdKijeloltekTorlese.Text = "Kijelölt sorok törlése"
        Me.cmdKijeloltekTorlese.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdKijeloltekTorlese.UseVisualStyleBackColor = True
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(8, 120)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(784, 264)
        Me.Usr_datagridview1.TabIndex = 1
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frm_t_Torzskarbantarto_NemHasznaltTetelekTorlese
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Controls.Add(Me.cmdOsszesTorlese)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdKijeloltekTorlese)
        Me.Name = "frm_t_Torzskarbantarto_NemHasznaltTetelekTorlese"
        Me.Text = "Soha nem használt tételek törlése"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents Usr_datagridview1 As usr_datagridview
    Friend WithEvents cmdLista As Button
    Friend WithEvents cmdKijeloltekTorlese As Button
    Friend WithEvents cmdOsszesTorlese As Button
    Friend WithEvents lblEredmeny As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents lbl_TetelCsoport As Label
    Friend WithEvents cmb_TetelCsoport As ComboBox
    Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
