Imports System.Text.RegularExpressions

''' <summary>
''' XML elemek szövegként a NAV online számla és az EDI állományokhoz.
''' </summary>
Module pt_xml

    ''' <summary>
    ''' A szövegben a &amp;, &lt; és &gt; védése. A már védett (pt.XmlStr-rel előkészített) entitásokat
    ''' nem bántja, így a kétszer védett érték sem romlik el.
    ''' </summary>
    Private Function XmlSzovegVedese(c As String) As String
        c = Regex.Replace(c, "&(?!(amp|lt|gt|quot|apos|#[0-9]+|#x[0-9A-Fa-f]+);)", "&amp;")
        Return Replace(Replace(c, "<", "&lt;"), ">", "&gt;")
    End Function

    ''' <summary>
    ''' Szöveges elem: &lt;cElotag cNev&gt;érték&lt;/cElotag cNev&gt;.
    ''' </summary>
    ''' <param name="lUresenElhagyhato">Opcionális elem: üres érték esetén nem kerül a kimenetbe.</param>
    ''' <param name="cElotag">Névtér előtag kettősponttal, pl. "base:".</param>
    Public Function xt(cNev As String, xErtek As Object, Optional lUresenElhagyhato As Boolean = False, Optional cElotag As String = "") As String
        Dim c As String = XmlSzovegVedese(Strim(xErtek))
        If c = "" And lUresenElhagyhato Then Return ""
        Return "<" & cElotag & cNev & ">" & c & "</" & cElotag & cNev & ">"
    End Function

    ''' <summary>
    ''' Szám elem ponttal mint tizedesjellel, nTizedes tizedesjegyre kerekítve.
    ''' </summary>
    Public Function xn(cNev As String, xErtek As Object, nTizedes As Integer) As String
        Return "<" & cNev & ">" & XmlSzam(Sval(xErtek), nTizedes) & "</" & cNev & ">"
    End Function

    ''' <summary>
    ''' Dátum elem (ÉÉÉÉ-HH-NN); a dátumot szövegként is kaphatja. DBNull esetén üres elem.
    ''' </summary>
    Public Function xd(cNev As String, xDatum As Object) As String
        Return "<" & cNev & ">" & If(Strim(xDatum) = "", "", XmlDatum(CDate(xDatum))) & "</" & cNev & ">"
    End Function

    ''' <summary>
    ''' Dátum és idő elem (ÉÉÉÉ-HH-NNTóó:pp:mm).
    ''' </summary>
    Public Function xdt(cNev As String, xDatum As Object) As String
        Return "<" & cNev & ">" & If(Strim(xDatum) = "", "", Format(CDate(xDatum), "yyyy-MM-dd\THH:mm:ss")) & "</" & cNev & ">"
    End Function

    ''' <summary>
    ''' Az üzenetszövegbe ágyazott XML (az első &lt;?xml vagy elemnyitó &lt; jeltől az utolsó &gt; jelig),
    ''' vagy üres szöveg, ha nincs benne. Deklaráció nélkül csak jól formált XML számít.
    ''' </summary>
    Public Function XmlTartalomKiszedeseSzovegbol(cSzoveg As String) As String
        If IsNothing(cSzoveg) Then Return ""
        Dim nKezdet As Integer = cSzoveg.IndexOf("<?xml")
        Dim lDeklaracio As Boolean = nKezdet >= 0
        If Not lDeklaracio Then
            Dim m As Match = Regex.Match(cSzoveg, "<[A-Za-z_]")
            nKezdet = If(m.Success, m.Index, -1)
        End If
        Dim nVeg As Integer = cSzoveg.LastIndexOf(">")
        If nKezdet < 0 OrElse nVeg <= nKezdet Then Return ""
        Dim cXml As String = cSzoveg.Substring(nKezdet, nVeg - nKezdet + 1)
        If Not lDeklaracio Then
            Try
                Dim d As New Xml.XmlDocument
                d.LoadXml(cXml)
            Catch ex As Exception
                Return ""
            End Try
        End If
        Return cXml
    End Function

End Module
