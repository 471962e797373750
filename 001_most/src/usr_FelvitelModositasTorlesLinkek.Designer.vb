<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_FelvitelModositasTorlesLinkek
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
        components = New System.ComponentModel.Container()
        lnk_Felvitel = New LinkLabel()
        lnk_Modositas = New LinkLabel()
        lnk_Torles = New LinkLabel()
        ToolTip1 = New ToolTip(components)
        SuspendLayout()
        ' 
        ' lnk_Felvitel
        ' 
        lnk_Felvitel.AutoSize = True
        lnk_Felvitel.Dock = DockStyle.Right
        lnk_Felvitel.Location = New Point(62, 0)
        lnk_Felvitel.Name = "lnk_Felvitel"
        lnk_Felvitel.Size = New Size(40, 13)
        lnk_Felvitel.TabIndex = 0
        lnk_Felvitel.TabStop = True
        lnk_Felvitel.Text = "Felvitel"
        ' 
        ' lnk_Modositas
        ' 
        lnk_Modositas.AutoSize = True
        lnk_Modositas.Dock = DockStyle.Right
        lnk_Modositas.Location = New Point(102, 0)
        lnk_Modositas.Name = "lnk_Modositas"
        lnk_Modositas.Size = New Size(57, 13)
        lnk_Modositas.TabIndex = 1
        lnk_Modositas.TabStop = True
        lnk_Modositas.Text = "Módosítás"
        ' 
        ' lnk_Torles
        ' 
        lnk_Torles.AutoSize = True
        lnk_Torles.Dock = DockStyle.Right
        lnk_Torles.Location = New Point(159, 0)
        lnk_Torles.Name = "lnk_Torles"
        lnk_Torles.Size = New Size(36, 13)
        lnk_Torles.TabIndex = 2
        lnk_Torles.TabStop = True
        lnk_Torles.Text = "Törlés"
        ' 
        ' usr_FelvitelModositasTorlesLinkek
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(lnk_Felvitel)
        Controls.Add(lnk_Modositas)
        Controls.Add(lnk_Torles)
        Name = "usr_FelvitelModositasTorlesLinkek"
        Size = New Size(195, 19)
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents lnk_Felvitel As LinkLabel
    Friend WithEvents lnk_Modositas As LinkLabel
    Friend WithEvents lnk_Torles As LinkLabel
    Friend WithEvents ToolTip1 As ToolTip

End Class
