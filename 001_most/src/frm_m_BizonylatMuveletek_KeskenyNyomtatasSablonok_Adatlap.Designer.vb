<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok_Adatlap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok_Adatlap))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_NyomtatNeve = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpFejlec = New System.Windows.Forms.TabPage()
        Me.tpTetelek = New System.Windows.Forms.TabPage()
        Me.tpLablec = New System.Windows.Forms.TabPage()
        Me.cmd_UjElem = New System.Windows.Forms.Button()
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lbl_BetoltesAlatt = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nyomat neve:"
        '
        'txt_NyomtatNeve
        '
        Me.txt_NyomtatNeve.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_NyomtatNeve.Location = New System.Drawing.Point(16, 32)
        Me.txt_NyomtatNeve.MaxLength = 50
        Me.txt_NyomtatNeve.Name = "txt_NyomtatNeve"
        Me.txt_NyomtatNeve.Size = New System.Drawing.Size(1304, 20)
        Me.txt_NyomtatNeve.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(1056, 704)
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
        Me.Label5.Location = New System.Drawing.Point(1192, 704)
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
        Me.cmd_Megsem.Location = New System.Drawing.Point(1056, 656)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Megsem.TabIndex = 42
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(1192, 656)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 48)
        Me.cmd_Rendben.TabIndex = 43
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tpFejlec)
        Me.TabControl1.Controls.Add(Me.tpTetelek)
        Me.TabControl1.Controls.Add(Me.tpLablec)
        Me.TabControl1.Location = New System.Drawing.Point(16, 64)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1312, 584)
        Me.TabControl1.TabIndex = 47
        '
        'tpFejlec
        '
        Me.tpFejlec.AutoScroll = True
        Me.tpFejlec.Location = New System.Drawing.Point(4, 22)
        Me.tpFejlec.Name = "tpFejlec"
        Me.tpFejlec.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFejlec.Size = New System.Drawing.Size(1304, 558)
        Me.tpFejlec.TabIndex = 0
        Me.tpFejlec.Text = "Fejléc"
        Me.tpFejlec.UseVisualStyleBackColor = True
        '
        'tpTetelek
        '
        Me.tpTetelek.AutoScroll = True
        Me.tpTetelek.Location = New System.Drawing.Point(4, 22)
        Me.tpTetelek.Name = "tpTetelek"
        Me.tpTetelek.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTetelek.Size = New System.Drawing.Size(1304, 558)
        Me.tpTetelek.TabIndex = 1
        Me.tpTetelek.Text = "Tételek"
        Me.tpTetelek.UseVisualStyleBackColor = True
        '
        'tpLablec
        '
        Me.tpLablec.AutoScroll = True
        Me.tpLablec.Location = New System.Drawing.Point(4, 22)
        Me.tpLablec.Name = "tpLablec"
        Me.tpLablec.Size = New System.Drawing.Size(1304, 558)
        Me.tpLablec.TabIndex = 2
        Me.tpLablec.Text = "Lábléc"
        Me.tpLablec.UseVisualStyleBackColor = True
        '
        'cmd_UjElem
        '
        Me.cmd_UjElem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_UjElem.Image = CType(resources.GetObject("cmd_UjElem.Image"), System.Drawing.Image)
        Me.cmd_UjElem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_UjElem.Location = New System.Drawing.Point(16, 656)
        Me.cmd_UjElem.Name = "cmd_UjElem"
        Me.cmd_UjElem.Size = New System.Drawing.Size(128, 48)
        Me.cmd_UjElem.TabIndex = 48
        Me.cmd_UjElem.Text = "Új elem"
        Me.cmd_UjElem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_UjElem.UseVisualStyleBackColor = True
        '
        'tmr_Load
        '
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lbl_BetoltesAlatt
        '
        Me.lbl_BetoltesAlatt.Location = New System.Drawing.Point(368, 656)
        Me.lbl_BetoltesAlatt.Name = "lbl_BetoltesAlatt"
        Me.lbl_BetoltesAlatt.Size = New System.Drawing.Size(136, 40)
        Me.lbl_BetoltesAlatt.TabIndex = 49
        Me.lbl_BetoltesAlatt.Text = "Betöltés alatt..."
        Me.lbl_BetoltesAlatt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok_Adatlap
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(1336, 728)
        Me.Controls.Add(Me.lbl_BetoltesAlatt)
        Me.Controls.Add(Me.cmd_UjElem)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_NyomtatNeve)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.DoubleBuffered = True
        Me.Name = "frm_m_BizonylatMuveletek_KeskenyNyomtatasSablonok_Adatlap"
        Me.Text = "frm_M_BizonylatMuveletek_POS_EgyediNyomtatas_Adatlap"
        Me.TabControl1.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txt_NyomtatNeve As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tpFejlec As TabPage
    Friend WithEvents tpTetelek As TabPage
    Friend WithEvents tpLablec As TabPage
    Friend WithEvents cmd_UjElem As Button
    Friend WithEvents tmr_Load As Timer
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents lbl_BetoltesAlatt As Label
End Class
