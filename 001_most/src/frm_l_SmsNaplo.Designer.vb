<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_l_SmsNaplo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_l_SmsNaplo))
        Me.Usr_datagridview1 = New most.usr_datagridview()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Usr_DatumTolIg1 = New most.usr_DatumTolIg()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmr_Load = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Usr_datagridview1
        '
        Me.Usr_datagridview1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_datagridview1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_datagridview1.Location = New System.Drawing.Point(12, 103)
        Me.Usr_datagridview1.Name = "Usr_datagridview1"
        Me.Usr_datagridview1.Size = New System.Drawing.Size(964, 229)
        Me.Usr_datagridview1.TabIndex = 0
        Me.Usr_datagridview1.TorlesMegengedett = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(12, 402)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "CTRL+F4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.UseWaitCursor = True
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Image = CType(resources.GetObject("cmd_Megsem.Image"), System.Drawing.Image)
        Me.cmd_Megsem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmd_Megsem.Location = New System.Drawing.Point(12, 338)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(96, 64)
        Me.cmd_Megsem.TabIndex = 53
        Me.cmd_Megsem.Tag = "Label4"
        Me.cmd_Megsem.Text = "Bezár"
        Me.cmd_Megsem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Usr_DatumTolIg1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(964, 85)
        Me.GroupBox1.TabIndex = 55
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Szűrés"
        '
        'Usr_DatumTolIg1
        '
        Me.Usr_DatumTolIg1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Usr_DatumTolIg1.Location = New System.Drawing.Point(6, 19)
        Me.Usr_DatumTolIg1.Name = "Usr_DatumTolIg1"
        Me.Usr_DatumTolIg1.Size = New System.Drawing.Size(221, 56)
        Me.Usr_DatumTolIg1.TabIndex = 0
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'tmr_Load
        '
        '
        'frm_l_SmsNaplo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(988, 427)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.Usr_datagridview1)
        Me.Name = "frm_l_SmsNaplo"
        Me.Text = "frm_l_SmsNaplo"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Usr_datagridview1 As most.usr_datagridview
    Friend WithEvents Label4 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Usr_DatumTolIg1 As most.usr_DatumTolIg
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents tmr_Load As Timer
End Class
