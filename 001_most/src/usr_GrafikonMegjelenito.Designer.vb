<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_GrafikonMegjelenito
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
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend8 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lnk_Print = New System.Windows.Forms.LinkLabel()
        Me.pnl_NincsAdat = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_NincsAdat.SuspendLayout()
        Me.SuspendLayout()
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Chart1.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.LeftRight
        Me.Chart1.BorderlineColor = System.Drawing.Color.DimGray
        Me.Chart1.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea8.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea8)
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend8.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend8)
        Me.Chart1.Location = New System.Drawing.Point(0, 0)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(614, 441)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Text = "Chart1"
        '
        'lnk_Print
        '
        Me.lnk_Print.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnk_Print.AutoSize = True
        Me.lnk_Print.BackColor = System.Drawing.Color.Transparent
        Me.lnk_Print.Location = New System.Drawing.Point(552, 416)
        Me.lnk_Print.Name = "lnk_Print"
        Me.lnk_Print.Size = New System.Drawing.Size(46, 13)
        Me.lnk_Print.TabIndex = 1
        Me.lnk_Print.TabStop = True
        Me.lnk_Print.Text = "Nyomtat"
        '
        'pnl_NincsAdat
        '
        Me.pnl_NincsAdat.Controls.Add(Me.Label1)
        Me.pnl_NincsAdat.Location = New System.Drawing.Point(365, 223)
        Me.pnl_NincsAdat.Name = "pnl_NincsAdat"
        Me.pnl_NincsAdat.Size = New System.Drawing.Size(131, 59)
        Me.pnl_NincsAdat.TabIndex = 2
        Me.pnl_NincsAdat.Visible = False
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 59)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nincs megjeleníthető adat."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'usr_GrafikonMegjelenito
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.pnl_NincsAdat)
        Me.Controls.Add(Me.lnk_Print)
        Me.Controls.Add(Me.Chart1)
        Me.DoubleBuffered = True
        Me.Name = "usr_GrafikonMegjelenito"
        Me.Size = New System.Drawing.Size(614, 441)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_NincsAdat.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents lnk_Print As System.Windows.Forms.LinkLabel
    Friend WithEvents pnl_NincsAdat As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
