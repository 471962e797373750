''' <summary>
''' Holds one document's header values with defaults, plus bank, order, period and closing-text
''' fields and its item list; it has no behavior, so callers fill it before use.
''' </summary>
Public Class cls_BizonylatAdat
    Public Property pt_t_ugyfel_id As Integer
    Public Property BizonylatTipusNev As String = "SZÁMLA"
    Public Property FizetesiMod As String = ""
    Public Property Penznem As String = "HUF"
    Public Property TombElnevezese As String = ""
    Public Property WebesAzonosito As String = ""
    Public Property BizonylatTargya As String = ""
    ''' <summary>
    ''' Now is read when each instance is created, so these three dates default to that moment, time
    ''' included.
    ''' </summary>
    Public Property Kelt As Date = Now
    Public Property TeljesitesDatuma As Date = Now
    Public Property FizetesiHatarido As Date = Now
    ''' <summary>
    ''' Nothing assigned to a Date yields Date.MinValue, not null, so unset dates are found by
    ''' comparing with it.
    ''' </summary>
    Public Property SzallitasiHatarido As Date = Nothing
    Public Property Arfolyam As Double = 1
    Public Property ElsodlegesNyelv As String = "HUN" '##160 #Nyelvkód (Nyelv rövidítése, ISO szabvány szerint.(HU,EN,DE,ES,FR,IT,RO,SK,SI,PT)
    Public Property MasodlagosNyelv As String = ""
    Public Property Eszamla As Boolean = False
    '#bankszámla
    Public Property BankNeve As String = ""
    Public Property BankSzamlaszam As String = ""
    Public Property BankIBAN As String = ""
    Public Property BankSWIFT As String = ""
    '#kapcsolódó rendelés
    Public Property RendelesSorszama As String = ""
    Public Property RendelesDatuma As Date = Nothing
    '#időszak
    Public Property SzamlazottIdoszakTol As Date = Nothing
    Public Property SzamlazottIdoszakIg As Date = Nothing
    '#nyomtatvány záró szöveg
    Public Property BizonylatZaroSzoveg As String = ""
    ''' <summary>
    ''' Each instance starts with its own empty list, so items can be added without a null check.
    ''' </summary>
    Public Property Tetelek As New List(Of cls_BizonylatTetelAdat)
End Class
