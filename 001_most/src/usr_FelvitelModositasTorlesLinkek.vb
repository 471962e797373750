''' <summary>
''' Exposes three link labels as parameterless events (FelvitelKlikk, ModositasKlikk, TorlesKlikk)
''' that the hosting form handles, and shares one tooltip text across all three links through
''' ToolTip1.
''' </summary>
Public Class usr_FelvitelModositasTorlesLinkek

    Private Sub ForwardMouseEnterToUserControl(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private _tooltipText As String
    Public Property ToolTipText As String
        Get
            Return _tooltipText
        End Get
        Set(ByVal value As String)
            _tooltipText = value
            ' Each set overwrites the tooltip of all three links with the same text, so individual
            ' links cannot keep different tooltips.
            ToolTip1.SetToolTip(lnk_Felvitel, _tooltipText)
            ToolTip1.SetToolTip(lnk_Modositas, _tooltipText)
            ToolTip1.SetToolTip(lnk_Torles, _tooltipText)
        End Set
    End Property

    Public Event FelvitelKlikk()
    Public Event ModositasKlikk()
    Public Event TorlesKlikk()

    Private Sub lnk_Felvitel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Felvitel.LinkClicked
        ' No sender or link data is passed, so listeners tell the links apart only by which event
        ' fired.
        RaiseEvent FelvitelKlikk()
    End Sub

    Private Sub lnk_Modositas_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Modositas.LinkClicked
        RaiseEvent ModositasKlikk()
    End Sub

    Private Sub lnk_Torles_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Torles.LinkClicked
        RaiseEvent TorlesKlikk()
    End Sub
End Class
