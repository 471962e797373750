<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_x_Fenykepek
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_x_Fenykepek))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_Megsem = New System.Windows.Forms.Button()
        Me.cmd_Rendben = New System.Windows.Forms.Button()
        Me.tmr_load = New System.Windows.Forms.Timer(Me.components)
        Me.Usr_Kepvalaszto6 = New most.usr_Kepvalaszto()
        Me.Usr_Kepvalaszto5 = New most.usr_Kepvalaszto()
        Me.Usr_Kepvalaszto4 = New most.usr_Kepvalaszto()
        Me.Usr_Kepvalaszto3 = New most.usr_Kepvalaszto()
        Me.Usr_Kepvalaszto2 = New most.usr_Kepvalaszto()
        Me.Usr_Kepvalaszto1 = New most.usr_Kepvalaszto()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(16, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(961, 449)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.Usr_Kepvalaszto6)
        Me.TabPage1.Controls.Add(Me.Usr_Kepvalaszto5)
        Me.TabPage1.Controls.Add(Me.Usr_Kepvalaszto4)
        Me.TabPage1.Controls.Add(Me.Usr_Kepvalaszto3)
        Me.TabPage1.Controls.Add(Me.Usr_Kepvalaszto2)
        Me.TabPage1.Controls.Add(Me.Usr_Kepvalaszto1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(953, 423)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(711, 526)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "ESC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(847, 526)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "ENTER"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmd_Megsem
        '
        Me.cmd_Megsem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Megsem.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Megsem.Location = New System.Drawing.Point(711, 478)
        Me.cmd_Megsem.Name = "cmd_Megsem"
        Me.cmd_Megsem.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Megsem.TabIndex = 26
        Me.cmd_Megsem.Text = "Mégsem"
        Me.cmd_Megsem.UseVisualStyleBackColor = True
        '
        'cmd_Rendben
        '
        Me.cmd_Rendben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Rendben.Location = New System.Drawing.Point(847, 478)
        Me.cmd_Rendben.Name = "cmd_Rendben"
        Me.cmd_Rendben.Size = New System.Drawing.Size(129, 47)
        Me.cmd_Rendben.TabIndex = 27
        Me.cmd_Rendben.Text = "Rendben"
        Me.cmd_Rendben.UseVisualStyleBackColor = True
        '
        'tmr_load
        '
        '
        'Usr_Kepvalaszto6
        '
        Me.Usr_Kepvalaszto6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_Kepvalaszto6.Location = New System.Drawing.Point(638, 217)
        Me.Usr_Kepvalaszto6.Name = "Usr_Kepvalaszto6"
        Me.Usr_Kepvalaszto6.Size = New System.Drawing.Size(305, 195)
        Me.Usr_Kepvalaszto6.TabIndex = 5
        Me.Usr_Kepvalaszto6.TorlesElottRakerdezzen = False
        '
        'Usr_Kepvalaszto5
        '
        Me.Usr_Kepvalaszto5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_Kepvalaszto5.Location = New System.Drawing.Point(327, 217)
        Me.Usr_Kepvalaszto5.Name = "Usr_Kepvalaszto5"
        Me.Usr_Kepvalaszto5.Size = New System.Drawing.Size(305, 195)
        Me.Usr_Kepvalaszto5.TabIndex = 4
        Me.Usr_Kepvalaszto5.TorlesElottRakerdezzen = False
        '
        'Usr_Kepvalaszto4
        '
        Me.Usr_Kepvalaszto4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_Kepvalaszto4.Location = New System.Drawing.Point(16, 217)
        Me.Usr_Kepvalaszto4.Name = "Usr_Kepvalaszto4"
        Me.Usr_Kepvalaszto4.Size = New System.Drawing.Size(305, 195)
        Me.Usr_Kepvalaszto4.TabIndex = 3
        Me.Usr_Kepvalaszto4.TorlesElottRakerdezzen = False
        '
        'Usr_Kepvalaszto3
        '
        Me.Usr_Kepvalaszto3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_Kepvalaszto3.Location = New System.Drawing.Point(638, 16)
        Me.Usr_Kepvalaszto3.Name = "Usr_Kepvalaszto3"
        Me.Usr_Kepvalaszto3.Size = New System.Drawing.Size(305, 195)
        Me.Usr_Kepvalaszto3.TabIndex = 2
        Me.Usr_Kepvalaszto3.TorlesElottRakerdezzen = False
        '
        'Usr_Kepvalaszto2
        '
        Me.Usr_Kepvalaszto2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_Kepvalaszto2.Location = New System.Drawing.Point(327, 16)
        Me.Usr_Kepvalaszto2.Name = "Usr_Kepvalaszto2"
        Me.Usr_Kepvalaszto2.Size = New System.Drawing.Size(305, 195)
        Me.Usr_Kepvalaszto2.TabIndex = 1
        Me.Usr_Kepvalaszto2.TorlesElottRakerdezzen = False
        '
        'Usr_Kepvalaszto1
        '
        Me.Usr_Kepvalaszto1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_Kepvalaszto1.Location = New System.Drawing.Point(16, 16)
        Me.Usr_Kepvalaszto1.Name = "Usr_Kepvalaszto1"
        Me.Usr_Kepvalaszto1.Size = New System.Drawing.Size(305, 195)
        Me.Usr_Kepvalaszto1.TabIndex = 0
        Me.Usr_Kepvalaszto1.TorlesElottRakerdezzen = False
        '
        'frm_x_Fenykepek
        '
        Me.AcceptButton = Me.cmd_Rendben
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmd_Megsem
        Me.ClientSize = New System.Drawing.Size(990, 550)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmd_Megsem)
        Me.Controls.Add(Me.cmd_Rendben)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_x_Fenykepek"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm_x_Fenykepek"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents Usr_Kepvalaszto1 As usr_Kepvalaszto
    Friend WithEvents Usr_Kepvalaszto6 As usr_Kepvalaszto
    Friend WithEvents Usr_Kepvalaszto5 As usr_Kepvalaszto
    Friend WithEvents Usr_Kepvalaszto4 As usr_Kepvalaszto
    Friend WithEvents Usr_Kepvalaszto3 As usr_Kepvalaszto
    Friend WithEvents Usr_Kepvalaszto2 As usr_Kepvalaszto
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmd_Megsem As Button
    Friend WithEvents cmd_Rendben As Button
    Friend WithEvents tmr_load As System.Windows.Forms.Timer
End Class
