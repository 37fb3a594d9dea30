' Stand-in for Dundas Chart for Windows Forms (Dundas.Charting.WinControl), a chart renderer that no
' package registry serves. It keeps the series and points it is given and paints each series as
' plain bars with their labels and the titles. The designers' style settings are kept and unused.

Namespace Dundas.Charting.WinControl

    ''' <summary>
    ''' Each enumeration here holds only one or two members, where the real ones list many more
    ''' gradient, dash, skin, light, palette and value types.
    ''' </summary>
    Public Enum GradientType
        None
        DiagonalLeft
    End Enum

    Public Enum ChartDashStyle
        NotSet
        Solid
    End Enum

    Public Enum BorderSkinStyle
        None
        Emboss
    End Enum

    Public Enum LightStyle
        None
        Realistic
    End Enum

    Public Enum ChartColorPalette
        None
    End Enum

    Public Enum ChartValueTypes
        Auto
        [Double]
    End Enum

    Public Class BorderSkin
        Public Property FrameBackColor As Color
        Public Property FrameBackGradientEndColor As Color
        Public Property PageColor As Color
        Public Property SkinStyle As BorderSkinStyle
    End Class

    Public Class ChartToolbar
        Public Property BorderColor As Color
        Public Property BorderSkin As New BorderSkin
        Public Property Enabled As Boolean
    End Class

    Public Class ChartUI
        Public Property Toolbar As New ChartToolbar
    End Class

    Public Class Grid
        Public Property LineColor As Color
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property Interval As Double
        Public Property MajorGrid As New Grid
        Public Property MinorGrid As New Grid
    End Class

    Public Class ChartArea3DStyle
        Public Property Enable3D As Boolean
        Public Property Light As LightStyle
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public Property Area3DStyle As New ChartArea3DStyle
        Public Property AxisX As New Axis
        Public Property AxisX2 As New Axis
        Public Property AxisY As New Axis
        Public Property AxisY2 As New Axis
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property BorderStyle As ChartDashStyle
        Public Property ShadowOffset As Integer
    End Class

    Public Class Legend
        Public Property Name As String
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property Enabled As Boolean = True
        Public Property ShadowOffset As Integer
    End Class

    Public Class Title
        Public Property Name As String
        Public Property Text As String = ""
        Public Property Font As Font
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String = ""
        ''' <summary>
        ''' Holds a single Y value, whereas a real point keeps an array of Y values.
        ''' </summary>
        Public Property YValue As Double

        Public Sub SetValueXY(ByVal xValue As Object, ByVal yValue As Object)
            AxisLabel = Convert.ToString(xValue)
            Me.YValue = Convert.ToDouble(yValue)
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits List(Of DataPoint)
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property Points As New DataPointCollection
        Public Property BorderColor As Color
        Public Property BorderWidth As Integer
        Public Property Color As Color = Color.SteelBlue
        Public Property CustomAttributes As String
        Public Property Font As Font
        Public Property LabelFormat As String = ""
        Public Property LegendText As String = ""
        Public Property Palette As ChartColorPalette
        Public Property PaletteCustomColors As Color()
        Public Property ShadowOffset As Integer
        Public Property ShowLabelAsValue As Boolean
        Public Property XValueIndexed As Boolean
        Public Property XValueType As ChartValueTypes
        Public Property YValueType As ChartValueTypes
    End Class

    Public Class ChartAreaCollection
        Inherits List(Of ChartArea)
    End Class

    Public Class LegendCollection
        Inherits List(Of Legend)
    End Class

    Public Class SeriesCollection
        Inherits List(Of Series)
    End Class

    Public Class TitleCollection
        Inherits List(Of Title)
    End Class

    Public Class Chart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Property AlwaysRecreateHotregions As Boolean
        Public Property BackGradientEndColor As Color
        Public Property BackGradientType As GradientType
        Public Property BorderLineColor As Color
        Public Property BorderLineStyle As ChartDashStyle
        Public Property BorderSkin As New BorderSkin
        Public Property Palette As ChartColorPalette
        Public Property UI As New ChartUI
        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Legends As New LegendCollection
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Titles As New TitleCollection

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        ''' <summary>The first legend; one is made when the designer added none.</summary>
        Public ReadOnly Property Legend As Legend
            Get
                If Legends.Count = 0 Then Legends.Add(New Legend With {.Name = "Default"})
                Return Legends(0)
            End Get
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>
        ''' Adds one series for each numeric column of the data other than xField, with one point
        ''' per row: the xField value as its label and the column's value. Text columns, such as
        ''' the keys a query orders by, are not plotted.
        ''' </summary>
        Public Sub DataBindTable(ByVal dataSource As System.Collections.IEnumerable, ByVal xField As String)
            Dim columnas As New Dictionary(Of String, Series)
            Dim esquema As System.Data.IDataRecord = TryCast(dataSource, System.Data.IDataRecord)
            If esquema IsNot Nothing Then agregarSeries(esquema, xField, columnas)
            For Each registro As System.Data.IDataRecord In dataSource
                If columnas.Count = 0 Then agregarSeries(registro, xField, columnas)
                For Each columna As KeyValuePair(Of String, Series) In columnas
                    Dim punto As New DataPoint
                    Dim valor As Object = registro(columna.Key)
                    punto.SetValueXY(registro(xField), If(IsDBNull(valor), 0, valor))
                    columna.Value.Points.Add(punto)
                Next
            Next
            Invalidate()
        End Sub

        Private Sub agregarSeries(ByVal registro As System.Data.IDataRecord, ByVal xField As String, ByVal columnas As Dictionary(Of String, Series))
            For i As Integer = 0 To registro.FieldCount - 1
                Dim nombre As String = registro.GetName(i)
                Dim tipo As TypeCode = Type.GetTypeCode(registro.GetFieldType(i))
                If Not nombre.Equals(xField, StringComparison.OrdinalIgnoreCase) AndAlso tipo >= TypeCode.SByte AndAlso tipo <= TypeCode.Decimal Then
                    Dim nuevaSerie As New Series With {.Name = nombre}
                    Series.Add(nuevaSerie)
                    columnas(nombre) = nuevaSerie
                End If
            Next
        End Sub

        ''' <summary>
        ''' Paints every series that has points as side-by-side bars, whatever its chart type, and
        ''' ignores chart areas, axes, legends, palettes, 3D settings and border skins, all of which
        ''' the real chart renders.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Dim arriba As Single = 4
            For Each titulo As Title In Titles
                g.DrawString(titulo.Text, If(titulo.Font, Font), Brushes.Black, 4, arriba)
                arriba += Font.Height + 4
            Next
            Dim conPuntos As List(Of Series) = Series.FindAll(Function(s) s.Points.Count > 0)
            If conPuntos.Count = 0 Then Return
            Dim maximo As Double = 1
            Dim cantidad As Integer = 0
            For Each serie As Series In conPuntos
                cantidad = Math.Max(cantidad, serie.Points.Count)
                For Each punto As DataPoint In serie.Points
                    maximo = Math.Max(maximo, punto.YValue)
                Next
            Next
            Dim abajo As Single = Height - Font.Height - 8
            Dim alto As Single = Math.Max(1, abajo - arriba - Font.Height)
            Dim ancho As Single = CSng(Width - 8) / cantidad
            Dim barra As Single = Math.Max(1, ancho / (conPuntos.Count + 1))
            For i As Integer = 0 To cantidad - 1
                Dim x As Single = 4 + i * ancho
                For j As Integer = 0 To conPuntos.Count - 1
                    If i >= conPuntos(j).Points.Count Then Continue For
                    Dim punto As DataPoint = conPuntos(j).Points(i)
                    Dim h As Single = CSng(punto.YValue / maximo * alto)
                    Using pincel As New SolidBrush(conPuntos(j).Color)
                        g.FillRectangle(pincel, x + j * barra, abajo - h, barra - 1, h)
                    End Using
                    If conPuntos(j).ShowLabelAsValue Then
                        g.DrawString(punto.YValue.ToString(conPuntos(j).LabelFormat), Font, Brushes.Black, x + j * barra, abajo - h - Font.Height)
                    End If
                Next
                g.DrawString(conPuntos(0).Points(Math.Min(i, conPuntos(0).Points.Count - 1)).AxisLabel, Font, Brushes.Black, x, abajo + 2)
            Next
        End Sub
    End Class

End Namespace
