' System.Windows.Forms.DataVisualization (diagram): a program grafikonjai (usr_GrafikonMegjelenito,
' frm_x_GrafikonEsTablazat) által hívott Chart, ChartArea, Series, Title, Legend tagok. A Mono saját
' szerelvénye ezeket nem valósítja meg; itt a vezérlő a Paint eseményben GDI+-szal rajzol oszlop-,
' sáv-, vonal- és kördiagramot, a nyomtatás ugyanezt a rajzot teszi a megadott téglalapba.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum GradientStyle
        None
        LeftRight
        TopBottom
        Center
        DiagonalLeft
        DiagonalRight
        HorizontalCenter
        VerticalCenter
    End Enum

    Public Enum ChartDashStyle
        NotSet
        Dash
        DashDot
        DashDotDot
        Dot
        Solid
    End Enum

    Public Enum ChartValueType
        Auto
        [Double]
        [Single]
        Int32
        Int64
        [String]
        DateTime
        [Date]
    End Enum

    Public Enum SeriesChartType
        Point
        Line
        Bar
        Column
        Area
        Pie
    End Enum

    Public Enum ChartHatchStyle
        None
        Cross
        DiagonalCross
        DiagonalBrick
    End Enum

    ''' <summary>Név szerint is indexelhető gyűjtemény (a Chart gyűjteményei).</summary>
    Public Class NevesGyujtemeny(Of T As {Class, INevesElem})
        Inherits Collection(Of T)
        Default Public Overloads ReadOnly Property Item(cNev As String) As T
            Get
                Dim x = Me.FirstOrDefault(Function(e) e.Name = cNev)
                If x Is Nothing Then Throw New ArgumentException("Nincs ilyen elem: " & cNev)
                Return x
            End Get
        End Property
    End Class

    Public Interface INevesElem
        ReadOnly Property Name As String
    End Interface

    Public Class LabelStyle
        Public Property Format As String = ""
    End Class

    Public Class Grid
        ''' <summary>
        ''' Never read in this stub: gridlines are always drawn. In the library, setting this to
        ''' False hides the axis's major gridlines.
        ''' </summary>
        Public Property Enabled As Boolean = True
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class Axis
        Public Property Title As String = ""
        ''' <summary>
        ''' Never read: the value axis is always split into four equal steps, from the minimum to
        ''' the maximum. The library instead places labels and gridlines at this interval when it is
        ''' non-zero.
        ''' </summary>
        Public Property Interval As Double = 0
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
    End Class

    Public Class ChartArea3DStyle
        ''' <summary>
        ''' Never read: the chart is always drawn flat. The library renders the area in 3D when this
        ''' is True.
        ''' </summary>
        Public Property Enable3D As Boolean
    End Class

    Public Class ChartArea
        Implements INevesElem
        Public Property Name As String = "" Implements INevesElem.Name
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property Area3DStyle As New ChartArea3DStyle
    End Class

    Public Class ChartAreaCollection
        Inherits NevesGyujtemeny(Of ChartArea)
    End Class

    Public Class Legend
        Implements INevesElem
        Public Property Name As String = "" Implements INevesElem.Name
        Public Property Enabled As Boolean = True
    End Class

    Public Class LegendCollection
        Inherits NevesGyujtemeny(Of Legend)
    End Class

    Public Class Title
        Implements INevesElem
        Public Sub New()
        End Sub
        Public Sub New(cSzoveg As String)
            Text = cSzoveg
        End Sub
        Public Property Name As String = "" Implements INevesElem.Name
        Public Property Text As String = ""
        Public Property Font As Font = New Font(FontFamily.GenericSansSerif, 10)
    End Class

    Public Class TitleCollection
        Inherits NevesGyujtemeny(Of Title)
        Public Overloads Function Add(cSzoveg As String) As Title
            Dim t As New Title(cSzoveg)
            Add(t)
            Return t
        End Function
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String = ""
        Public Property YValues As Double() = {0}
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Public Function AddXY(x As Object, y As Object) As Integer
            Add(New DataPoint With {.AxisLabel = If(x Is Nothing OrElse IsDBNull(x), "", x.ToString()), .YValues = {If(y Is Nothing OrElse IsDBNull(y), 0, Convert.ToDouble(y))}})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Implements INevesElem
        Public Sub New()
        End Sub
        Public Sub New(cNev As String)
            Name = cNev
        End Sub
        Public Property Name As String = "" Implements INevesElem.Name
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property IsValueShownAsLabel As Boolean
        Public Property LabelFormat As String = ""
        Public Property XValueMember As String = ""
        Public Property YValueMembers As String = ""
        Public Property YValueType As ChartValueType = ChartValueType.Auto
        ''' <summary>
        ''' Only Cross, DiagonalCross and DiagonalBrick have an effect, each as a black hatch over
        ''' the series colour. The library draws the hatch in the secondary back colour.
        ''' </summary>
        Public Property BackHatchStyle As ChartHatchStyle = ChartHatchStyle.None
        Public Property Color As Color = Color.Empty
        Public Property LabelBackColor As Color = Color.Empty
        Public Property LabelForeColor As Color = Color.Black
        ''' <summary>
        ''' Never read: value labels get no border here, whereas the library outlines them in this
        ''' colour.
        ''' </summary>
        Public Property LabelBorderColor As Color = Color.Empty
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class SeriesCollection
        Inherits NevesGyujtemeny(Of Series)
        Public Overloads Function Add(cNev As String) As Series
            Dim s As New Series(cNev)
            Add(s)
            Return s
        End Function
    End Class

    Public Class PrintingManager
        Private ReadOnly ch As Chart
        Friend Sub New(c As Chart)
            ch = c
        End Sub
        ''' <summary>A diagram rajza a megadott téglalapba (nyomtatáskor a lap Graphics-ára).</summary>
        Public Sub PrintPaint(g As Graphics, r As Rectangle)
            ch.Rajzol(g, r)
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly aSzinek As Color() = {ColorTranslator.FromHtml("#4A8DB7"), ColorTranslator.FromHtml("#E85F23"), Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.IndianRed, Color.SteelBlue, Color.Olive}
        Private oAdatforras As Object

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            Printing = New PrintingManager(Me)
        End Sub

        ''' <summary>
        ''' Stored but never read: the background is always a solid fill. The library paints the
        ''' gradient this style selects.
        ''' </summary>
        Public Property BackGradientStyle As GradientStyle
        Public Property BorderlineColor As Color = Color.Empty
        Public Property BorderlineDashStyle As ChartDashStyle
        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Legends As New LegendCollection
        Public ReadOnly Property Titles As New TitleCollection
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Printing As PrintingManager

        ''' <summary>Adatforrás (DataTable/DataView): a sorozatok XValueMember/YValueMembers oszlopaiból töltődnek.</summary>
        Public Property DataSource As Object
            Get
                Return oAdatforras
            End Get
            Set(value As Object)
                oAdatforras = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Empty body, so nothing is deferred between BeginInit and EndInit; EndInit only repaints.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>Az adatforráshoz kötött, még üres sorozatok pontjai az adatforrás soraiból.</summary>
        Public Sub DataBind()
            Dim dv As DataView = If(TypeOf oAdatforras Is DataTable, CType(oAdatforras, DataTable).DefaultView, TryCast(oAdatforras, DataView))
            If dv Is Nothing Then Return
            For Each s As Series In Series
                If s.YValueMembers = "" OrElse s.Points.Count > 0 OrElse Not dv.Table.Columns.Contains(s.YValueMembers) Then Continue For
                For Each r As DataRowView In dv
                    Dim y As Object = r(s.YValueMembers), x As Object = If(s.XValueMember <> "" AndAlso dv.Table.Columns.Contains(s.XValueMember), r(s.XValueMember), s.Points.Count + 1)
                    Dim nY As Double = 0
                    If Not IsDBNull(y) Then Double.TryParse(Convert.ToString(y), nY)
                    s.Points.AddXY(x, nY)
                Next
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Rajzol(e.Graphics, ClientRectangle)
        End Sub

        Private Function Szin(s As Series, i As Integer) As Color
            Return If(s.Color.IsEmpty, aSzinek(i Mod aSzinek.Length), s.Color)
        End Function

        Private Function Ecset(s As Series, i As Integer) As Brush
            Dim c As Color = Szin(s, i)
            Select Case s.BackHatchStyle
                Case ChartHatchStyle.Cross : Return New HatchBrush(HatchStyle.Cross, Color.Black, c)
                Case ChartHatchStyle.DiagonalCross : Return New HatchBrush(HatchStyle.DiagonalCross, Color.Black, c)
                Case ChartHatchStyle.DiagonalBrick : Return New HatchBrush(HatchStyle.DiagonalBrick, Color.Black, c)
            End Select
            Return New SolidBrush(c)
        End Function

        Private Shared Function Szam(n As Double, cFormatum As String) As String
            Return If(cFormatum = "", n.ToString(), n.ToString(cFormatum)).Trim()
        End Function

        ''' <summary>A diagram: cím, jelmagyarázat, tengelyek, sorozatok a téglalapban.</summary>
        Friend Sub Rajzol(g As Graphics, rTeljes As Rectangle)
            DataBind()
            If rTeljes.Width < 20 OrElse rTeljes.Height < 20 Then Return
            Using hatter As New SolidBrush(If(BackColor.IsEmpty, Color.White, BackColor))
                g.FillRectangle(hatter, rTeljes)
            End Using
            If Not BorderlineColor.IsEmpty Then
                ' The border is drawn whenever BorderlineColor is set, even when
                ' BorderlineDashStyle is NotSet. In the library, NotSet means no border. Only Dash
                ' keeps its pattern here; Dot, DashDot and DashDotDot come out solid.
                Using p As New Pen(BorderlineColor) With {.DashStyle = If(BorderlineDashStyle = ChartDashStyle.Dash, DashStyle.Dash, DashStyle.Solid)}
                    g.DrawRectangle(p, rTeljes.X, rTeljes.Y, rTeljes.Width - 1, rTeljes.Height - 1)
                End Using
            End If
            Dim r As New RectangleF(rTeljes.X + 8, rTeljes.Y + 6, rTeljes.Width - 16, rTeljes.Height - 12)
            Dim fnt As Font = Font
            For Each t As Title In Titles
                Dim m = g.MeasureString(t.Text, t.Font, CInt(r.Width))
                g.DrawString(t.Text, t.Font, Brushes.Black, New RectangleF(r.X, r.Y, r.Width, m.Height), New StringFormat With {.Alignment = StringAlignment.Center})
                r = New RectangleF(r.X, r.Y + m.Height + 4, r.Width, r.Height - m.Height - 4)
            Next
            Dim aSor As List(Of Series) = Series.Where(Function(x) x.Points.Count > 0).ToList()
            If aSor.Count = 0 Then Return
            Dim lKor As Boolean = aSor(0).ChartType = SeriesChartType.Pie
            If Legends.Count > 0 AndAlso Legends(0).Enabled Then
                Dim aNevek As List(Of String) = If(lKor, aSor(0).Points.Select(Function(p) p.AxisLabel).ToList(), aSor.Select(Function(s) s.Name).ToList())
                Dim nSz As Single = aNevek.Max(Function(c) g.MeasureString(c, fnt).Width) + 24
                For i As Integer = 0 To aNevek.Count - 1
                    Using b As Brush = If(lKor, New SolidBrush(aSzinek(i Mod aSzinek.Length)), Ecset(aSor(i), i))
                        g.FillRectangle(b, r.Right - nSz, r.Y + i * (fnt.Height + 4), 12, fnt.Height)
                    End Using
                    g.DrawString(aNevek(i), fnt, Brushes.Black, r.Right - nSz + 16, r.Y + i * (fnt.Height + 4))
                Next
                r.Width -= nSz + 6
            End If
            If lKor Then
                KorRajzol(g, r, aSor(0), fnt)
                Return
            End If
            Dim ca As ChartArea = If(ChartAreas.Count > 0, ChartAreas(0), New ChartArea)
            Dim lSav As Boolean = aSor(0).ChartType = SeriesChartType.Bar
            Dim aCimkek As List(Of String) = aSor(0).Points.Select(Function(p) p.AxisLabel).ToList()
            Dim nMax As Double = Math.Max(0, aSor.Max(Function(s) s.Points.Max(Function(p) p.YValues(0))))
            Dim nMin As Double = Math.Min(0, aSor.Min(Function(s) s.Points.Min(Function(p) p.YValues(0))))
            If nMax = nMin Then nMax = nMin + 1
            ' Tengelycímek és a beosztás helye.
            Dim cYFormatum As String = ca.AxisY.LabelStyle.Format
            Dim nErtekSzel As Single = Math.Max(g.MeasureString(Szam(nMax, cYFormatum), fnt).Width, g.MeasureString(Szam(nMin, cYFormatum), fnt).Width) + 6
            Dim nCimkeSzel As Single = If(aCimkek.Count = 0, 0, aCimkek.Max(Function(c) g.MeasureString(c, fnt).Width)) + 6
            If ca.AxisX.Title <> "" Then r.Height -= fnt.Height + 2 : g.DrawString(ca.AxisX.Title, fnt, Brushes.Black, New RectangleF(r.X, r.Bottom + 2, r.Width, fnt.Height + 2), New StringFormat With {.Alignment = StringAlignment.Center})
            If ca.AxisY.Title <> "" Then g.DrawString(ca.AxisY.Title, fnt, Brushes.Black, r.X, r.Y) : r = New RectangleF(r.X, r.Y + fnt.Height + 2, r.Width, r.Height - fnt.Height - 2)
            Dim rT As RectangleF
            If lSav Then
                rT = New RectangleF(r.X + nCimkeSzel, r.Y, r.Width - nCimkeSzel - 4, r.Height - fnt.Height - 4)
            Else
                rT = New RectangleF(r.X + nErtekSzel, r.Y, r.Width - nErtekSzel - 4, r.Height - fnt.Height - 4)
            End If
            If rT.Width < 10 OrElse rT.Height < 10 Then Return
            Dim Ertek2Hossz = Function(n As Double) CSng((n - nMin) / (nMax - nMin) * If(lSav, rT.Width, rT.Height))
            ' The value gridlines take AxisX's MajorGrid colour for both column and bar charts. In
            ' the library, horizontal gridlines of a column chart follow AxisY.MajorGrid.
            Using pRacs As New Pen(If(ca.AxisX.MajorGrid.LineColor.IsEmpty, Color.LightGray, ca.AxisX.MajorGrid.LineColor)), pTengely As New Pen(Color.Black)
                For k As Integer = 0 To 4
                    Dim n As Double = nMin + (nMax - nMin) * k / 4
                    If lSav Then
                        Dim x As Single = rT.X + Ertek2Hossz(n)
                        g.DrawLine(pRacs, x, rT.Y, x, rT.Bottom)
                        g.DrawString(Szam(n, cYFormatum), fnt, Brushes.Black, x - 10, rT.Bottom + 2)
                    Else
                        Dim y As Single = rT.Bottom - Ertek2Hossz(n)
                        g.DrawLine(pRacs, rT.X, y, rT.Right, y)
                        g.DrawString(Szam(n, cYFormatum), fnt, Brushes.Black, New RectangleF(r.X, y - fnt.Height / 2, nErtekSzel - 4, fnt.Height), New StringFormat With {.Alignment = StringAlignment.Far})
                    End If
                Next
                g.DrawLine(pTengely, rT.X, rT.Y, rT.X, rT.Bottom)
                g.DrawLine(pTengely, rT.X, rT.Bottom, rT.Right, rT.Bottom)
            End Using
            Dim nKat As Integer = Math.Max(1, aSor.Max(Function(s) s.Points.Count))
            Dim nSavHossz As Single = If(lSav, rT.Height, rT.Width) / nKat
            For i As Integer = 0 To nKat - 1
                Dim c As String = If(i < aCimkek.Count, aCimkek(i), "")
                If lSav Then
                    g.DrawString(c, fnt, Brushes.Black, New RectangleF(r.X, rT.Y + i * nSavHossz, nCimkeSzel - 4, nSavHossz), New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center})
                ElseIf nKat <= 31 OrElse i Mod CInt(Math.Ceiling(nKat / 31)) = 0 Then
                    g.DrawString(c, fnt, Brushes.Black, New RectangleF(rT.X + i * nSavHossz, rT.Bottom + 2, Math.Max(nSavHossz, 60), fnt.Height + 2))
                End If
            Next
            Dim nNulla As Single = Ertek2Hossz(0)
            For j As Integer = 0 To aSor.Count - 1
                Dim s As Series = aSor(j)
                Dim aPontok As New List(Of PointF)
                For i As Integer = 0 To s.Points.Count - 1
                    Dim nH As Single = Ertek2Hossz(s.Points(i).YValues(0))
                    Dim rE As RectangleF
                    ' Point, Line and Area series are all drawn alike: a 4-pixel dot per point,
                    ' joined by a 2-pixel line once there are two points. The library draws Point
                    ' series as unconnected markers and fills the region under an Area series.
                    If s.ChartType = SeriesChartType.Line OrElse s.ChartType = SeriesChartType.Point OrElse s.ChartType = SeriesChartType.Area Then
                        aPontok.Add(New PointF(rT.X + (i + 0.5F) * nSavHossz, rT.Bottom - nH))
                        rE = New RectangleF(aPontok.Last().X - 2, aPontok.Last().Y - 2, 4, 4)
                    ElseIf lSav Then
                        Dim nVast As Single = nSavHossz * 0.8F / aSor.Count
                        rE = New RectangleF(rT.X + Math.Min(nNulla, nH), rT.Y + i * nSavHossz + nSavHossz * 0.1F + j * nVast, Math.Abs(nH - nNulla), nVast)
                    Else
                        Dim nVast As Single = nSavHossz * 0.8F / aSor.Count
                        rE = New RectangleF(rT.X + i * nSavHossz + nSavHossz * 0.1F + j * nVast, rT.Bottom - Math.Max(nNulla, nH), nVast, Math.Abs(nH - nNulla))
                    End If
                    If aPontok.Count = 0 Then
                        Using b As Brush = Ecset(s, j)
                            g.FillRectangle(b, rE)
                        End Using
                    End If
                    If s.IsValueShownAsLabel Then
                        Dim cErtek As String = Szam(s.Points(i).YValues(0), s.LabelFormat)
                        Dim m = g.MeasureString(cErtek, fnt)
                        Dim pC As PointF = If(lSav, New PointF(rE.Right + 2, rE.Y + (rE.Height - m.Height) / 2), New PointF(rE.X + (rE.Width - m.Width) / 2, rE.Y - m.Height - 1))
                        If Not s.LabelBackColor.IsEmpty Then
                            Using b As New SolidBrush(s.LabelBackColor)
                                g.FillRectangle(b, pC.X, pC.Y, m.Width, m.Height)
                            End Using
                        End If
                        Using b As New SolidBrush(If(s.LabelForeColor.IsEmpty, Color.Black, s.LabelForeColor))
                            g.DrawString(cErtek, fnt, b, pC)
                        End Using
                    End If
                Next
                If aPontok.Count > 1 Then
                    Using p As New Pen(Szin(s, j), 2)
                        g.DrawLines(p, aPontok.ToArray())
                    End Using
                End If
            Next
        End Sub

        Private Sub KorRajzol(g As Graphics, r As RectangleF, s As Series, fnt As Font)
            Dim nOssz As Double = s.Points.Sum(Function(p) Math.Abs(p.YValues(0)))
            If nOssz = 0 Then Return
            Dim d As Single = Math.Min(r.Width, r.Height) - 10
            Dim rK As New RectangleF(r.X + (r.Width - d) / 2, r.Y + (r.Height - d) / 2, d, d)
            Dim nSzog As Single = -90
            For i As Integer = 0 To s.Points.Count - 1
                Dim nSw As Single = CSng(Math.Abs(s.Points(i).YValues(0)) / nOssz * 360)
                Using b As New SolidBrush(aSzinek(i Mod aSzinek.Length))
                    g.FillPie(b, rK.X, rK.Y, rK.Width, rK.Height, nSzog, nSw)
                End Using
                If s.IsValueShownAsLabel Then
                    Dim a As Double = (nSzog + nSw / 2) * Math.PI / 180
                    g.DrawString(Szam(s.Points(i).YValues(0), s.LabelFormat), fnt, Brushes.Black, CSng(rK.X + d / 2 + Math.Cos(a) * d / 3), CSng(rK.Y + d / 2 + Math.Sin(a) * d / 3))
                End If
                nSzog += nSw
            Next
        End Sub
    End Class
End Namespace
