<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_NavOnlineSzamlaXmlNezo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usr_NavOnlineSzamlaXmlNezo))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tp_SzamlaNezet = New System.Windows.Forms.TabPage()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lnk_Nyomtat = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tp_Xml = New System.Windows.Forms.TabPage()
        Me.UsrTxt_Xml = New most.usr_TextMgjelenito()
        Me.TabControl1.SuspendLayout()
        Me.tp_SzamlaNezet.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.tp_Xml.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tp_SzamlaNezet)
        Me.TabControl1.Controls.Add(Me.tp_Xml)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(848, 523)
        Me.TabControl1.TabIndex = 0
        '
        'tp_SzamlaNezet
        '
        Me.tp_SzamlaNezet.Controls.Add(Me.WebBrowser1)
        Me.tp_SzamlaNezet.Controls.Add(Me.StatusStrip1)
        Me.tp_SzamlaNezet.Location = New System.Drawing.Point(4, 22)
        Me.tp_SzamlaNezet.Name = "tp_SzamlaNezet"
        Me.tp_SzamlaNezet.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_SzamlaNezet.Size = New System.Drawing.Size(840, 497)
        Me.tp_SzamlaNezet.TabIndex = 0
        Me.tp_SzamlaNezet.Text = "Számla nézet"
        Me.tp_SzamlaNezet.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(834, 469)
        Me.WebBrowser1.TabIndex = 1
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lnk_Nyomtat})
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 472)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(834, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lnk_Nyomtat
        '
        Me.lnk_Nyomtat.Image = CType(resources.GetObject("lnk_Nyomtat.Image"), System.Drawing.Image)
        Me.lnk_Nyomtat.IsLink = True
        Me.lnk_Nyomtat.Name = "lnk_Nyomtat"
        Me.lnk_Nyomtat.Size = New System.Drawing.Size(70, 17)
        Me.lnk_Nyomtat.Text = "Nyomtat"
        '
        'tp_Xml
        '
        Me.tp_Xml.Controls.Add(Me.UsrTxt_Xml)
        Me.tp_Xml.Location = New System.Drawing.Point(4, 22)
        Me.tp_Xml.Name = "tp_Xml"
        Me.tp_Xml.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_Xml.Size = New System.Drawing.Size(840, 497)
        Me.tp_Xml.TabIndex = 1
        Me.tp_Xml.Text = "XML"
        Me.tp_Xml.UseVisualStyleBackColor = True
        '
        'UsrTxt_Xml
        '
        Me.UsrTxt_Xml.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsrTxt_Xml.Location = New System.Drawing.Point(3, 3)
        Me.UsrTxt_Xml.Name = "UsrTxt_Xml"
        Me.UsrTxt_Xml.Size = New System.Drawing.Size(834, 491)
        Me.UsrTxt_Xml.TabIndex = 1
        '
        'usr_NavOnlineSzamlaXmlNezo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "usr_NavOnlineSzamlaXmlNezo"
        Me.Size = New System.Drawing.Size(848, 523)
        Me.TabControl1.ResumeLayout(False)
        Me.tp_SzamlaNezet.ResumeLayout(False)
        Me.tp_SzamlaNezet.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tp_Xml.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents tp_SzamlaNezet As TabPage
    Friend WithEvents tp_Xml As TabPage
    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents UsrTxt_Xml As usr_TextMgjelenito
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents lnk_Nyomtat As ToolStripStatusLabel
End Class
