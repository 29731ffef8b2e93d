' STAND-IN for System.Windows.Forms.DataVisualization.Charting (Microsoft's chart control), which Mono ships only as
' NotImplementedException stubs. A plain stand-in: a control that holds the chart areas, legends, series and titles the
' designers and the code set, and saves its own picture (SaveImage); it draws no chart.
Namespace System.Windows.Forms.DataVisualization.Charting
    Public Enum SeriesChartType
        Point = 0
        Line = 3
        Column = 10
        StackedColumn = 11
        Area = 13
        StackedArea = 14
        Pie = 17
    End Enum
    Public Enum ChartImageFormat
        Jpeg = 0
        Png = 1
        Bmp = 2
    End Enum
    Public Enum AxisType
        Primary = 0
        Secondary = 1
    End Enum
    Public Enum AxisEnabled
        Auto = 0
        [True] = 1
        [False] = 2
    End Enum
    Public Enum ChartValueType
        Auto = 0
        [Double] = 1
        Int = 3
        Int64 = 5
    End Enum
    Public Enum Docking
        Top = 0
        Right = 1
        Bottom = 2
        Left = 3
    End Enum
    Public Enum MarkerStyle
        None = 0
        Square = 1
        Circle = 2
        Diamond = 3
        Triangle = 4
        Cross = 5
        Star4 = 6
        Star5 = 7
        Star6 = 8
        Star10 = 9
        ''' <summary>
        ''' Star is only an extra name for the value of Star5 here. The library's MarkerStyle has no
        ''' member called Star.
        ''' </summary>
        Star = 7
    End Enum
    Public Class ElementoConNombre
        Public Property Name As String = ""
    End Class
    Public Class ColeccionConNombre(Of T As {ElementoConNombre, New})
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Default Public Overloads ReadOnly Property Item(nombre As String) As T
            Get
                Return Me.First(Function(x) x.Name = nombre)
            End Get
        End Property
        Public Overloads Function Add(nombre As String) As T
            Dim x As New T With {.Name = nombre}
            MyBase.Add(x)
            Return x
        End Function
    End Class
    Public Class Area3DStyle
        Public Property Enable3D As Boolean
    End Class
    Public Class Axis
        Public Property Interval As Double
        Public Property Enabled As AxisEnabled
    End Class
    Public Class ChartArea
        Inherits ElementoConNombre
        Public ReadOnly Property Area3DStyle As New Area3DStyle
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class
    Public Class Legend
        Inherits ElementoConNombre
        Public Property Alignment As System.Drawing.StringAlignment
        Public Property Docking As Docking
        Public Property Enabled As Boolean = True
        Public Property IsDockedInsideChartArea As Boolean
    End Class
    Public Class Title
        Inherits ElementoConNombre
        Public Property Text As String
    End Class
    Public Class Series
        Inherits ElementoConNombre
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property ChartType As SeriesChartType
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
        Public Property YAxisType As AxisType
        Public Property Color As System.Drawing.Color
        Public Property IsValueShownAsLabel As Boolean
        Public Property ToolTip As String
        Public Property XValueMember As String
        Public Property YValueMembers As String
        Public Property MarkerStyle As MarkerStyle
        ''' <summary>
        ''' Points is a plain list of objects here, not the library's DataPointCollection with its
        ''' AddXY and AddY methods.
        ''' </summary>
        Public ReadOnly Property Points As New List(Of Object)
    End Class
    Public Class Chart
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize
        Public ReadOnly Property ChartAreas As New ColeccionConNombre(Of ChartArea)
        Public ReadOnly Property Legends As New ColeccionConNombre(Of Legend)
        Public ReadOnly Property Series As New ColeccionConNombre(Of Series)
        Public ReadOnly Property Titles As New ColeccionConNombre(Of Title)
        Public Property DataSource As Object
        ''' <summary>
        ''' The image is a picture of the control itself, drawn by DrawToBitmap at no less than 1 by
        ''' 1 pixels, where the library renders the chart. Any format other than Jpeg or Bmp is
        ''' saved as PNG.
        ''' </summary>
        Public Sub SaveImage(imagen As System.IO.Stream, formato As ChartImageFormat)
            Using bmp As New System.Drawing.Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
                DrawToBitmap(bmp, New System.Drawing.Rectangle(0, 0, bmp.Width, bmp.Height))
                bmp.Save(imagen, Formato_de(formato))
            End Using
        End Sub
        Public Sub SaveImage(fichero As String, formato As ChartImageFormat)
            Using f = System.IO.File.Create(fichero)
                SaveImage(f, formato)
            End Using
        End Sub
        Private Shared Function Formato_de(formato As ChartImageFormat) As System.Drawing.Imaging.ImageFormat
            Select Case formato
                Case ChartImageFormat.Jpeg : Return System.Drawing.Imaging.ImageFormat.Jpeg
                Case ChartImageFormat.Bmp : Return System.Drawing.Imaging.ImageFormat.Bmp
                Case Else : Return System.Drawing.Imaging.ImageFormat.Png
            End Select
        End Function
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
