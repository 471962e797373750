''' <summary>
''' Címadat (ország, irányítószám, település, cím) egy csoportdobozban; a törzskarbantartó adatlapja a
''' mező nevéhez fűzött " ország", " irányítószám", " település", " cím" oszlopokba írja.
''' </summary>
Public Class usr_CimAdat

    Private lKotelezo As Boolean = False

    ''' <summary>Kötelező címadat: a csoportdoboz felirata félkövér, mint a többi kötelező mezőé.</summary>
    Public Property Kotelezo As Boolean
        Get
            Return lKotelezo
        End Get
        Set(value As Boolean)
            lKotelezo = value
            KotelezoJelolese()
        End Set
    End Property

    Private Sub KotelezoJelolese()
        GroupBox1.Font = Nothing
        If lKotelezo Then GroupBox1.Font = New Font(Me.Font, FontStyle.Bold)
        ' A beviteli mezők a vezérlő saját (nem félkövér) betűtípusát tartják meg.
        For Each c As Control In GroupBox1.Controls
            c.Font = Me.Font
        Next
    End Sub

    Private Sub usr_CimAdat_FontChanged(sender As Object, e As EventArgs) Handles Me.FontChanged
        KotelezoJelolese()
    End Sub

End Class
