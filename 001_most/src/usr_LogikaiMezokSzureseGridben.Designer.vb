<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_LogikaiMezokSzureseGridben
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.pnl_jelolonegyzetlista = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pnl_jelolonegyzetlista)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(383, 150)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Jelölőnégyzetes mezők szűrése"
        '
        'pnl_jelolonegyzetlista
        '
        Me.pnl_jelolonegyzetlista.AutoScroll = True
        Me.pnl_jelolonegyzetlista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_jelolonegyzetlista.Location = New System.Drawing.Point(3, 16)
        Me.pnl_jelolonegyzetlista.Name = "pnl_jelolonegyzetlista"
        Me.pnl_jelolonegyzetlista.Size = New System.Drawing.Size(377, 131)
        Me.pnl_jelolonegyzetlista.TabIndex = 3
        '
        'usr_LogikaiMezokSzureseGridben
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "usr_LogikaiMezokSzureseGridben"
        Me.Size = New System.Drawing.Size(383, 150)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents pnl_jelolonegyzetlista As Panel
    Friend WithEvents ToolTip1 As ToolTip
End Class
