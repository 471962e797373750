Partial Class usr_datagridview
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents tscmd_FontBeallitas As ToolStripButton
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents lbl_MegNincsfeltoltve As Label
    Friend WithEvents ts_Sum As ToolStrip
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents txt_SumMinta As TextBox
    Friend WithEvents tsl_info As ToolStripLabel
    Friend WithEvents txt_MindosszesenrekordTablaban As ToolStripTextBox
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents cmnu_OszlopFejlecre As ContextMenuStrip
    Friend WithEvents OszlopKijelöléseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CímMásolásaVágóasztalraToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents OszlopElrejtéseATáblázatbanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents OszlopKereséseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_EgyediMezokKezelese As ToolStripButton
    Friend WithEvents cmnu_EgyediMezo As ContextMenuStrip
    Friend WithEvents EgyediMezőkSzerkezeteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents EgyediMezőkÉrtékeiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cmd_UgyfelAdatlap As ToolStripButton
    Friend WithEvents cmd_TetelAdatlap As ToolStripButton
    Friend WithEvents cmd_SqlFejlesztesben As ToolStripButton
    Friend WithEvents cmd_Nyomtat As ToolStripButton
    Friend WithEvents cmd_WeblinkKapcsolat As ToolStripButton
    Friend WithEvents cmd_BizonylatMegtekint As ToolStripButton
    Friend WithEvents txt_SzuresnekMegfeleloSorokSzama As ToolStripTextBox
    Friend WithEvents cmd_Tortenet As ToolStripButton
    Friend WithEvents cmd_DokuKitoltoValaszt As ToolStripButton
    Friend WithEvents cmnu_DokuKitoltoValaszt As ContextMenuStrip
    Friend WithEvents ToolStripTextBox1 As ToolStripTextBox
    Friend WithEvents cmd_EmailKuldes As ToolStripButton
    Friend WithEvents cmd_TetelFoglalRendel As ToolStripButton
    Friend WithEvents cmd_TetelKeszletMutat As ToolStripButton
    Friend WithEvents cmd_KeskenyBizonylatSablonNyomtatas As ToolStripButton
    Friend WithEvents cmd_UgyfelOsszesBizonylata As ToolStripButton
    Friend WithEvents cmd_TetelVonalkodNyomtatas As ToolStripButton
    Friend WithEvents cmd_ArTortenet As ToolStripButton
    Friend WithEvents cmd_RaktarBizonylatMegtekinteseNyomtatasa As ToolStripButton
    Friend WithEvents cmnu_RaktarBizonylatNyomtatas As ContextMenuStrip
    Friend WithEvents RaktárbzonylatTételesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RaktárbizonylatÉrtékkelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PolchelySzerintiListaToolStripMenuItem As ToolStripMenuItem
End Class
