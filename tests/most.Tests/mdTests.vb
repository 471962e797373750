Imports most

''' <summary>
''' Törzsadatok (J-MD-*): a menüpont a közös törzskarbantartót (frm_t_Torzskarbantarto) nyitja,
''' a Felvitel / Módosítás gomb az adatlapját (frm_t_Torzskarbantarto_Adatlap), ahogy a felhasználó.
''' </summary>
<Collection("Most")>
Public Class mdTests

    Private ReadOnly p As MostProgram

    Public Sub New(program As MostProgram)
        p = program
    End Sub

#Region "A törzskarbantartó kezelése"
    ' A menüpont megnyitja a törzskarbantartót; megvárja a betöltését (tmr_Load, táblázat).
    Private Function Torzs(cMenu As String) As frm_t_Torzskarbantarto
        p.Menu(cMenu)
        Dim f = p.Ablak(Of frm_t_Torzskarbantarto)()
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled AndAlso f.cmd_Felvitel.Enabled))
        Return f
    End Function

    ' A Felvitel (vagy a kijelölt sorra a Módosítás) gomb: megvárja az adatlapot.
    Private Function Adatlap(f As frm_t_Torzskarbantarto, Optional lModositas As Boolean = False) As frm_t_Torzskarbantarto_Adatlap
        p.Indit(Sub() If lModositas Then f.cmd_Modositas.PerformClick() Else f.cmd_Felvitel.PerformClick())
        Return p.Ablak(Of frm_t_Torzskarbantarto_Adatlap)()
    End Function

    ' A mező beviteli vezérlője a felirata (FormInputElem.cText) szerint.
    Private Function Mezo(a As frm_t_Torzskarbantarto_Adatlap, cText As String) As Control
        Dim i As Integer = Array.FindIndex(a.k_mind, Function(k) k.cText = cText)
        Assert.True(i >= 0, "Nincs ilyen mező: " & cText)
        Return a.Controls.Find("input_" & i, True).Single()
    End Function

    ' Mezők kitöltése a felhasználó módján: {felirat, érték} párok (a UI szálon).
    Private Sub Kitolt(a As frm_t_Torzskarbantarto_Adatlap, ParamArray aErtekek() As Object)
        p.UI(Sub()
                 For n As Integer = 0 To aErtekek.Length - 1 Step 2
                     Dim c = Mezo(a, CStr(aErtekek(n))), v = aErtekek(n + 1)
                     If TypeOf c Is CheckBox Then
                         CType(c, CheckBox).Checked = CBool(v)
                     ElseIf TypeOf c Is NumericUpDown Then
                         CType(c, NumericUpDown).Value = CDec(v)
                     ElseIf TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then
                         Dim cmb = CType(c, ComboBox), k = cmb.FindStringExact(CStr(v))
                         Assert.True(k >= 0, "Nincs ilyen választás: " & CStr(v) & " (" & CStr(aErtekek(n)) & ")")
                         cmb.SelectedIndex = k
                     Else
                         c.Text = CStr(v)
                     End If
                 Next
             End Sub)
    End Sub

    ' Rendben: sikeres mentésnél az adatlap bezárul; különben a hibajelzés szövege.
    Private Function Rendben(a As frm_t_Torzskarbantarto_Adatlap) As String
        p.UI(Sub() a.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible OrElse HibaSzoveg(a) <> ""))
        Return p.UI(Function() If(a.IsDisposed OrElse Not a.Visible, "", HibaSzoveg(a)))
    End Function

    Private Function HibaSzoveg(a As frm_t_Torzskarbantarto_Adatlap) As String
        Return String.Join("; ", a.k_mind.Select(Function(k, i) a.Controls.Find("input_" & i, True).FirstOrDefault()).Where(Function(c) c IsNot Nothing).Select(Function(c) a.ErrorProvider1.GetError(c)).Where(Function(c) c <> ""))
    End Function

    ' Új sor felvitele: adatlap, kitöltés, Rendben (sikeresnek kell lennie).
    Private Sub Felvisz(f As frm_t_Torzskarbantarto, ParamArray aErtekek() As Object)
        Dim a = Adatlap(f)
        Kitolt(a, aErtekek)
        Assert.Equal("", Rendben(a))
        p.Varj(Function() p.UI(Function() Not f.UseWaitCursor AndAlso Application.OpenForms.OfType(Of frm_t_Torzskarbantarto_Adatlap)().Count() = 0))
    End Sub

    ' A táblázat sorai: az adott oszlop értékei.
    Private Function Oszlop(f As frm_t_Torzskarbantarto, cOszlop As String) As List(Of String)
        Return p.UI(Function() f.Usr_datagridview1.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(cOszlop).FormattedValue)).ToList())
    End Function

    ' A táblázat sorának kijelölése az oszlop értéke szerint.
    Private Sub Kijelol(f As frm_t_Torzskarbantarto, cOszlop As String, cErtek As String)
        p.UI(Sub()
                 Dim g = f.Usr_datagridview1.DataGridView1
                 Dim r = g.Rows.Cast(Of DataGridViewRow)().First(Function(x) CStr(x.Cells(cOszlop).FormattedValue) = cErtek)
                 g.ClearSelection()
                 g.CurrentCell = r.Cells(cOszlop)
                 r.Selected = True
             End Sub)
    End Sub

    Private Sub Bezar(f As Form)
        p.UI(Sub() f.Close())
    End Sub
#End Region

    <Fact>
    Public Sub J_MD_03_Gyartmany_felvitele_egyedi_erteket_var()
        Dim f = Torzs("GyártmányToolStripMenuItem")
        Felvisz(f, "Gyártmány", "Bosch")
        Felvisz(f, "Gyártmány", "Makita")
        ' Ugyanaz a gyártmány másodszor nem vihető fel.
        Dim a = Adatlap(f)
        Kitolt(a, "Gyártmány", "Bosch")
        Assert.Contains("Egyedi értéket vár", Rendben(a))
        p.UI(Sub() a.cmd_Megsem.PerformClick())
        Assert.Equal({"Bosch", "Makita"}, Oszlop(f, "Gyártmány").OrderBy(Function(x) x))
        Assert.Equal(2L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_tetel_gyartmany WHERE [Gyártmány] IN ('Bosch','Makita')")))
        Bezar(f)
        p.NincsHiba()
    End Sub

End Class
