''' <summary>
''' Arranges twelve buttons named cmd_01 to cmd_12 in a three-column, four-row grid with 10-pixel
''' gaps, recomputing the layout on every resize. The first resize also wires each button's click to
''' raise BillentyuLeutve with that button's text. TizedesekHasznalata reads or sets whether cmd_11
''' is enabled.
''' </summary>
Public Class usr_NumerikusBillentyuzet

    Private lLoaded As Boolean = False

    Private Sub usr_NumerikusBillentyuzet_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim bCellakTavolsag As Integer = 10
        ' For a width of 250, each cell is (250 - 40) / 3 = 70; assigning to an Integer rounds the
        ' division result.
        Dim bCellaSzelesseg As Integer = (Me.Width - 4 * bCellakTavolsag) / 3
        Dim bCellaMagassag As Integer = (Me.Height - 5 * bCellakTavolsag) / 4
        Dim bTop As Integer
        Dim bLeft As Integer
        Dim bCount As Integer = 0

        For argy = 1 To 4
            bTop = bCellakTavolsag + (bCellakTavolsag + bCellaMagassag) * (argy - 1)
            For arg = 1 To 3
                With Me
                    bCount += 1
                    bLeft = bCellakTavolsag + (bCellakTavolsag + bCellaSzelesseg) * (arg - 1)
                    ' bCount runs row by row, left to right, so the top row gets cmd_01 to cmd_03.
                    Dim bGomb As Button = Me.Controls("cmd_" & bCount.ToString("00"))
                    bGomb.Top = bTop
                    bGomb.Left = bLeft
                    bGomb.Width = bCellaSzelesseg
                    bGomb.Height = bCellaMagassag

                    ' lLoaded stops later resizes from adding duplicate handlers, and each lambda
                    ' captures its own loop iteration's bGomb.
                    If Not lLoaded Then AddHandler bGomb.Click, Sub(sender2 As Object, e2 As EventArgs)
                                                                    RaiseEvent BillentyuLeutve(bGomb.Text)
                                                                End Sub
                End With
            Next
        Next

        lLoaded = True
    End Sub

    Public Event BillentyuLeutve(cKar As String)

    Public Property TizedesekHasznalata As Boolean
        Get
            Return cmd_11.Enabled
        End Get
        Set(value As Boolean)
            cmd_11.Enabled = value
        End Set
    End Property

    Private Sub usr_NumerikusBillentyuzet_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
