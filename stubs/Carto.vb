' Stand-in for ArcObjects' Carto library (ArcObjects can't be had here): maps, layers read from
' shapefiles and ESRI ASCII grids, the renderers (which keep what they are given and give it back),
' the table histogram, and the page layout with its legend. Map.Refresh is the stand-in's drawing:
' it prints every layer's renderer as plain text.
Imports System.Globalization
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports NetTopologySuite.IO.Esri
Imports ShapeKind = NetTopologySuite.IO.Esri.ShapeType

Namespace ESRI.ArcGIS.Carto

    Public Interface ILayer
        Property Name() As String
    End Interface

    Public Interface IFeatureRenderer
    End Interface

    Public Interface IGeoFeatureLayer
        Inherits ILayer
        ReadOnly Property DisplayFeatureClass() As IFeatureClass
        Property Renderer() As IFeatureRenderer
    End Interface

    ''' <summary>A shapefile's features: the OID and Shape fields, then its attributes.</summary>
    Public Class FeatureLayer
        Implements IGeoFeatureLayer, ITableFields, ITable, IFeatureClass
        Private ReadOnly m_fields As New List(Of IField)
        Private ReadOnly m_rows As New List(Of Object())
        Private m_shapeType As esriGeometryType

        Public Property Name() As String Implements ILayer.Name
        Public Property Renderer() As IFeatureRenderer Implements IGeoFeatureLayer.Renderer

        Public Shared Function FromShapefile(ByVal path As String) As FeatureLayer
            Dim layer As New FeatureLayer
            layer.Name = System.IO.Path.GetFileNameWithoutExtension(path)
            Select Case Shapefile.GetShapeType(path)
                Case ShapeKind.Point, ShapeKind.PointM, ShapeKind.PointZM
                    layer.m_shapeType = esriGeometryType.esriGeometryPoint
                Case ShapeKind.MultiPoint, ShapeKind.MultiPointM, ShapeKind.MultiPointZM
                    layer.m_shapeType = esriGeometryType.esriGeometryMultipoint
                Case ShapeKind.PolyLine, ShapeKind.PolyLineM, ShapeKind.PolyLineZM
                    layer.m_shapeType = esriGeometryType.esriGeometryPolyline
                Case ShapeKind.Polygon, ShapeKind.PolygonM, ShapeKind.PolygonZM
                    layer.m_shapeType = esriGeometryType.esriGeometryPolygon
                Case Else
                    layer.m_shapeType = esriGeometryType.esriGeometryNull
            End Select
            layer.m_fields.Add(New Field("FID", esriFieldType.esriFieldTypeOID))
            layer.m_fields.Add(New Field("Shape", esriFieldType.esriFieldTypeGeometry))
            Using reader = Shapefile.OpenRead(path)
                For Each f In reader.Fields
                    layer.m_fields.Add(New Field(f.Name, FieldTypeOf(f)))
                Next
                Dim fid As Integer = 0
                While reader.Read()
                    Dim row As New List(Of Object) From {fid, reader.Geometry}
                    row.AddRange(reader.Fields.GetValues())
                    layer.m_rows.Add(row.ToArray())
                    fid += 1
                End While
            End Using
            Return layer
        End Function

        Private Shared Function FieldTypeOf(ByVal f As Dbf.Fields.DbfField) As esriFieldType
            Select Case f.FieldType
                Case Dbf.DbfType.Numeric
                    If f.NumericScale > 0 Then Return esriFieldType.esriFieldTypeDouble
                    Return If(f.Length <= 4, esriFieldType.esriFieldTypeSmallInteger, esriFieldType.esriFieldTypeInteger)
                Case Dbf.DbfType.Float
                    Return esriFieldType.esriFieldTypeDouble
                Case Dbf.DbfType.Date
                    Return esriFieldType.esriFieldTypeDate
                Case Else
                    Return esriFieldType.esriFieldTypeString
            End Select
        End Function

        Public ReadOnly Property DisplayFeatureClass() As IFeatureClass Implements IGeoFeatureLayer.DisplayFeatureClass
            Get
                Return Me
            End Get
        End Property
        Public ReadOnly Property ShapeType() As esriGeometryType Implements IFeatureClass.ShapeType
            Get
                Return m_shapeType
            End Get
        End Property
        Public ReadOnly Property FieldCount() As Integer Implements ITableFields.FieldCount
            Get
                Return m_fields.Count
            End Get
        End Property
        Public ReadOnly Property Field(ByVal index As Integer) As IField Implements ITableFields.Field
            Get
                Return m_fields(index)
            End Get
        End Property
        Public ReadOnly Property Fields() As IList(Of IField) Implements ITable.Fields
            Get
                Return m_fields
            End Get
        End Property
        Public ReadOnly Property Rows() As IList(Of Object()) Implements ITable.Rows
            Get
                Return m_rows
            End Get
        End Property
    End Class

    Public Interface IRasterLayer
        Inherits ILayer
        ReadOnly Property FilePath() As String
        Property Renderer() As IRasterRenderer
    End Interface

    ''' <summary>An ESRI ASCII grid; FilePath is given Windows-style, as ArcMap gives it.</summary>
    Public Class RasterLayer
        Implements IRasterLayer
        Private m_path As String
        Public Property Name() As String Implements ILayer.Name
        Public Property Renderer() As IRasterRenderer Implements IRasterLayer.Renderer

        Public Shared Function FromAsciiGrid(ByVal path As String) As RasterLayer
            Dim layer As New RasterLayer
            layer.m_path = System.IO.Path.GetFullPath(path).Replace("/", "\")
            layer.Name = System.IO.Path.GetFileName(path)
            Return layer
        End Function

        Public ReadOnly Property FilePath() As String Implements IRasterLayer.FilePath
            Get
                Return m_path
            End Get
        End Property
    End Class

    ''' <summary>Opens a .shp as a feature layer and an .asc as a raster layer.</summary>
    Public Module LayerFactory
        Public Function FromFile(ByVal path As String) As ILayer
            If path.EndsWith(".asc", StringComparison.OrdinalIgnoreCase) Then Return RasterLayer.FromAsciiGrid(path)
            Return FeatureLayer.FromShapefile(path)
        End Function
    End Module

    Public Interface IDataExclusion
        Property ExclusionClause() As String
        Property ExclusionLabel() As String
        Property ExclusionSymbol() As ISymbol
        Property ShowExclusionClass() As Boolean
    End Interface

    Public Interface IClassBreaksRenderer
        Property BreakCount() As Integer
        Property Field() As String
        Property MinimumBreak() As Double
        Property Break(ByVal index As Integer) As Double
        Property Label(ByVal index As Integer) As String
        Property Symbol(ByVal index As Integer) As ISymbol
        Property SortClassesAscending() As Boolean
    End Interface

    Public Interface IClassBreaksUIProperties
        Property ShowClassGaps() As Boolean
        Property Method() As UID
        Property LowBreak(ByVal index As Integer) As Double
        Property ColorRamp() As String
    End Interface

    Public Interface ILegendGroup
        Property Heading() As String
    End Interface

    Public Class LegendGroup
        Implements ILegendGroup
        Public Property Heading() As String = "" Implements ILegendGroup.Heading
    End Class

    Public Interface ILegendInfo
        Property SymbolsAreGraduated() As Boolean
        ReadOnly Property LegendGroup(ByVal index As Integer) As ILegendGroup
    End Interface

    Public Class ClassBreaksRenderer
        Implements IClassBreaksRenderer, IClassBreaksUIProperties, ILegendInfo, IDataExclusion, IFeatureRenderer
        Private breaks(-1) As Double
        Private lowBreaks(-1) As Double
        Private labels(-1) As String
        Private symbols(-1) As ISymbol
        Private m_symbol As ISymbol
        Private ReadOnly m_group As New LegendGroup

        Public Property Field() As String = "" Implements IClassBreaksRenderer.Field
        Public Property MinimumBreak() As Double Implements IClassBreaksRenderer.MinimumBreak
        Public Property SortClassesAscending() As Boolean = True Implements IClassBreaksRenderer.SortClassesAscending
        Public Property ShowClassGaps() As Boolean Implements IClassBreaksUIProperties.ShowClassGaps
        Public Property Method() As UID Implements IClassBreaksUIProperties.Method
        Public Property ColorRamp() As String = "" Implements IClassBreaksUIProperties.ColorRamp
        Public Property SymbolsAreGraduated() As Boolean Implements ILegendInfo.SymbolsAreGraduated
        Public Property ExclusionClause() As String = "" Implements IDataExclusion.ExclusionClause
        Public Property ExclusionLabel() As String = "" Implements IDataExclusion.ExclusionLabel
        Public Property ShowExclusionClass() As Boolean Implements IDataExclusion.ShowExclusionClass

        Public Property BreakCount() As Integer Implements IClassBreaksRenderer.BreakCount
            Get
                Return breaks.Length
            End Get
            Set(ByVal value As Integer)
                ReDim Preserve breaks(value - 1)
                ReDim Preserve lowBreaks(value - 1)
                ReDim Preserve labels(value - 1)
                ReDim Preserve symbols(value - 1)
            End Set
        End Property
        Public Property Break(ByVal index As Integer) As Double Implements IClassBreaksRenderer.Break
            Get
                Return breaks(index)
            End Get
            Set(ByVal value As Double)
                breaks(index) = value
            End Set
        End Property
        Public Property LowBreak(ByVal index As Integer) As Double Implements IClassBreaksUIProperties.LowBreak
            Get
                Return lowBreaks(index)
            End Get
            Set(ByVal value As Double)
                lowBreaks(index) = value
            End Set
        End Property
        Public Property Label(ByVal index As Integer) As String Implements IClassBreaksRenderer.Label
            Get
                Return labels(index)
            End Get
            Set(ByVal value As String)
                labels(index) = value
            End Set
        End Property
        Public Property Symbol(ByVal index As Integer) As ISymbol Implements IClassBreaksRenderer.Symbol
            Get
                Return symbols(index)
            End Get
            Set(ByVal value As ISymbol)
                symbols(index) = Display.Symbols.Copy(value)
            End Set
        End Property
        Public Property ExclusionSymbol() As ISymbol Implements IDataExclusion.ExclusionSymbol
            Get
                Return m_symbol
            End Get
            Set(ByVal value As ISymbol)
                m_symbol = Display.Symbols.Copy(value)
            End Set
        End Property
        Public ReadOnly Property LegendGroup(ByVal index As Integer) As ILegendGroup Implements ILegendInfo.LegendGroup
            Get
                If index <> 0 Then Throw New ArgumentOutOfRangeException("index")
                Return m_group
            End Get
        End Property
    End Class

    Public Interface IUniqueValueRenderer
        Property FieldCount() As Integer
        Property Field(ByVal index As Integer) As String
        Property UseDefaultSymbol() As Boolean
        Property ColorScheme() As String
        Sub AddValue(ByVal value As String, ByVal heading As String, ByVal symbol As ISymbol)
        ReadOnly Property ValueCount() As Integer
        ReadOnly Property Value(ByVal index As Integer) As String
        Property Label(ByVal key As String) As String
        Property Symbol(ByVal key As String) As ISymbol
    End Interface

    Public Class UniqueValueRenderer
        Implements IUniqueValueRenderer, IFeatureRenderer
        Private ReadOnly values As New List(Of String)
        Private ReadOnly labels As New Dictionary(Of String, String)
        Private ReadOnly symbols As New Dictionary(Of String, ISymbol)
        Private m_fields(0) As String

        Public Property UseDefaultSymbol() As Boolean = True Implements IUniqueValueRenderer.UseDefaultSymbol
        Public Property ColorScheme() As String = "" Implements IUniqueValueRenderer.ColorScheme

        Public Property FieldCount() As Integer Implements IUniqueValueRenderer.FieldCount
            Get
                Return m_fields.Length
            End Get
            Set(ByVal value As Integer)
                ReDim Preserve m_fields(value - 1)
            End Set
        End Property
        Public Property Field(ByVal index As Integer) As String Implements IUniqueValueRenderer.Field
            Get
                Return m_fields(index)
            End Get
            Set(ByVal value As String)
                m_fields(index) = value
            End Set
        End Property
        ''' <summary>
        ''' The heading argument is ignored in this stub and the label is simply set to the value;
        ''' in ArcObjects, AddValue files the value under that heading in the legend.
        ''' </summary>
        Public Sub AddValue(ByVal value As String, ByVal heading As String, ByVal symbol As ISymbol) Implements IUniqueValueRenderer.AddValue
            If Not values.Contains(value) Then values.Add(value)
            labels(value) = value
            symbols(value) = Display.Symbols.Copy(symbol)
        End Sub
        Public ReadOnly Property ValueCount() As Integer Implements IUniqueValueRenderer.ValueCount
            Get
                Return values.Count
            End Get
        End Property
        Public ReadOnly Property Value(ByVal index As Integer) As String Implements IUniqueValueRenderer.Value
            Get
                Return values(index)
            End Get
        End Property
        Public Property Label(ByVal key As String) As String Implements IUniqueValueRenderer.Label
            Get
                Return labels(key)
            End Get
            Set(ByVal text As String)
                If Not values.Contains(key) Then Throw New ArgumentException("No such value: " & key)
                labels(key) = text
            End Set
        End Property
        Public Property Symbol(ByVal key As String) As ISymbol Implements IUniqueValueRenderer.Symbol
            Get
                Return symbols(key)
            End Get
            Set(ByVal s As ISymbol)
                If Not values.Contains(key) Then Throw New ArgumentException("No such value: " & key)
                symbols(key) = Display.Symbols.Copy(s)
            End Set
        End Property
    End Class

    Public Interface IRasterRenderer
        Property Raster() As IRaster
        Sub Update()
    End Interface

    Public Interface IRasterClassifyColorRampRenderer
        Property ClassCount() As Integer
        Property SortClassesAscending() As Boolean
        Property Symbol(ByVal index As Integer) As ISymbol
        Property Label(ByVal index As Integer) As String
        Property Break(ByVal index As Integer) As Double
    End Interface

    Public Interface IRasterClassifyUIProperties
        Property ShowClassGaps() As Boolean
        Property ClassificationMethod() As UID
        Property ColorRamp() As String
    End Interface

    Public Interface IRasterRendererColorRamp
        ReadOnly Property ColorRamp() As IColorRamp
    End Interface

    Public Interface IRasterStretchColorRampRenderer
    End Interface

    Public Interface IRasterUniqueValueRenderer
    End Interface

    ''' <summary>
    ''' Update classifies the raster's cells (NODATA left out) with the classification method into
    ''' ClassCount classes: Break(i) is the top of class i and MinimumBreak the lowest cell value.
    ''' </summary>
    Public Class RasterClassifyColorRampRenderer
        Implements IRasterClassifyColorRampRenderer, IRasterClassifyUIProperties, IRasterRenderer
        Private breaks(-1) As Double
        Private labels(-1) As String
        Private symbols(-1) As ISymbol

        Public Property SortClassesAscending() As Boolean = True Implements IRasterClassifyColorRampRenderer.SortClassesAscending
        Public Property ShowClassGaps() As Boolean Implements IRasterClassifyUIProperties.ShowClassGaps
        Public Property ClassificationMethod() As UID Implements IRasterClassifyUIProperties.ClassificationMethod
        Public Property ColorRamp() As String = "" Implements IRasterClassifyUIProperties.ColorRamp
        Public Property Raster() As IRaster Implements IRasterRenderer.Raster
        Public Property MinimumBreak() As Double

        Public Property ClassCount() As Integer Implements IRasterClassifyColorRampRenderer.ClassCount
            Get
                Return breaks.Length
            End Get
            Set(ByVal value As Integer)
                ReDim Preserve breaks(value - 1)
                ReDim Preserve labels(value - 1)
                ReDim Preserve symbols(value - 1)
            End Set
        End Property
        Public Property Break(ByVal index As Integer) As Double Implements IRasterClassifyColorRampRenderer.Break
            Get
                Return breaks(index)
            End Get
            Set(ByVal value As Double)
                breaks(index) = value
            End Set
        End Property
        Public Property Label(ByVal index As Integer) As String Implements IRasterClassifyColorRampRenderer.Label
            Get
                Return labels(index)
            End Get
            Set(ByVal value As String)
                labels(index) = value
            End Set
        End Property
        Public Property Symbol(ByVal index As Integer) As ISymbol Implements IRasterClassifyColorRampRenderer.Symbol
            Get
                Return symbols(index)
            End Get
            Set(ByVal value As ISymbol)
                symbols(index) = Display.Symbols.Copy(value)
            End Set
        End Property

        Public Sub Update() Implements IRasterRenderer.Update
            Dim counts = Histograms.Tally(From cell In Raster.Cells Where cell.HasValue Select cell.Value)
            Dim classifier As IClassifyGEN = Histograms.ClassifierFor(ClassificationMethod)
            Dim numClasses As Integer = ClassCount
            classifier.Classify(counts.Keys.ToArray(), counts.Values.ToArray(), numClasses)
            Dim result() As Double = classifier.ClassBreaks
            ClassCount = numClasses
            MinimumBreak = result(0)
            For i As Integer = 0 To numClasses - 1
                breaks(i) = result(i + 1)
                labels(i) = Histograms.Number(result(i)) & " - " & Histograms.Number(result(i + 1))
            Next
        End Sub
    End Class

    Public Interface IHistogram
        Sub GetHistogram(ByRef doubleArrayValues As Object, ByRef longArrayFrequencies As Object)
    End Interface

    Public Interface ITableHistogram
        Property Table() As ITable
        Property Field() As String
        Property Exclusion() As IDataExclusion
    End Interface

    ''' <summary>The sorted distinct values of a field and their counts, rows matching the exclusion clause left out.</summary>
    Public Class TableHistogram
        Implements ITableHistogram, IHistogram
        Public Property Table() As ITable Implements ITableHistogram.Table
        Public Property Field() As String Implements ITableHistogram.Field
        Public Property Exclusion() As IDataExclusion Implements ITableHistogram.Exclusion

        Public Sub GetHistogram(ByRef doubleArrayValues As Object, ByRef longArrayFrequencies As Object) Implements IHistogram.GetHistogram
            Dim index As Integer = -1
            For i As Integer = 0 To Table.Fields.Count - 1
                If String.Equals(Table.Fields(i).Name, Field, StringComparison.OrdinalIgnoreCase) Then index = i
            Next
            If index < 0 Then Throw New ArgumentException("No field named " & Field)
            Dim rows As IEnumerable(Of Object()) = Table.Rows
            If Exclusion IsNot Nothing AndAlso Exclusion.ExclusionClause <> "" Then rows = Histograms.Without(Table, Exclusion.ExclusionClause)
            Dim isText As Boolean = Table.Fields(index).Type = esriFieldType.esriFieldTypeString
            Dim counts = Histograms.Tally(From row In rows Where row(index) IsNot Nothing AndAlso Not TypeOf row(index) Is DBNull
                                          Select If(isText, CObj(CStr(row(index))), CObj(CDbl(row(index)))))
            If isText Then
                doubleArrayValues = counts.Keys.Select(Function(k) CStr(k)).ToArray()
            Else
                doubleArrayValues = counts.Keys.Select(Function(k) CDbl(k)).ToArray()
            End If
            longArrayFrequencies = counts.Values.ToArray()
        End Sub
    End Class

    ''' <summary>The stand-in's helpers for histograms, classifiers and numbers.</summary>
    Public Module Histograms
        ''' <summary>
        ''' The rows that a where clause does not match. The clause is evaluated by System.Data's
        ''' expression engine; "FIELD" quoted names become [FIELD].
        ''' </summary>
        Public Function Without(ByVal table As ITable, ByVal clause As String) As List(Of Object())
            Dim data As New System.Data.DataTable
            For Each f In table.Fields
                Dim t As Type = GetType(Double)
                If f.Type = esriFieldType.esriFieldTypeString Then t = GetType(String)
                If f.Type = esriFieldType.esriFieldTypeDate Then t = GetType(Date)
                If f.Type = esriFieldType.esriFieldTypeGeometry Then t = GetType(Object)
                data.Columns.Add(f.Name, t)
            Next
            For Each row In table.Rows
                data.Rows.Add(row.Select(Function(v) If(v, CObj(DBNull.Value))).ToArray())
            Next
            Dim expression As String = System.Text.RegularExpressions.Regex.Replace(clause, """([^""]+)""", "[$1]")
            Dim matched As New HashSet(Of Integer)
            For Each r As System.Data.DataRow In data.Select(expression)
                matched.Add(data.Rows.IndexOf(r))
            Next
            Dim kept As New List(Of Object())
            For i As Integer = 0 To table.Rows.Count - 1
                If Not matched.Contains(i) Then kept.Add(table.Rows(i))
            Next
            Return kept
        End Function

        ''' <summary>How often each value occurs, the values sorted.</summary>
        Friend Function Tally(Of T)(ByVal values As IEnumerable(Of T)) As SortedDictionary(Of T, Integer)
            Dim counts As New SortedDictionary(Of T, Integer)
            For Each v In values
                Dim n As Integer = 0
                counts.TryGetValue(v, n)
                counts(v) = n + 1
            Next
            Return counts
        End Function

        Friend Function ClassifierFor(ByVal method As UID) As IClassifyGEN
            Dim candidates() As IClassifyGEN = {New Quantile, New EqualInterval, New NaturalBreaks, New DefinedInterval}
            For Each c In candidates
                If method IsNot Nothing AndAlso CStr(c.ClassID.Value) = CStr(method.Value) Then Return c
            Next
            Return candidates(0)
        End Function

        Public Function MethodName(ByVal method As UID) As String
            If method Is Nothing Then Return "no method"
            Return ClassifierFor(method).GetType().Name
        End Function

        Public Function Number(ByVal value As Double) As String
            Return value.ToString("0.######", CultureInfo.InvariantCulture)
        End Function
    End Module

    Public Interface IMaps
        ReadOnly Property Count() As Integer
        Default ReadOnly Property Item(ByVal index As Integer) As IMap
    End Interface

    Public Class Maps
        Implements IMaps
        Private ReadOnly list As New List(Of IMap)
        Public Sub Add(ByVal map As IMap)
            list.Add(map)
        End Sub
        Public ReadOnly Property Count() As Integer Implements IMaps.Count
            Get
                Return list.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As IMap Implements IMaps.Item
            Get
                Return list(index)
            End Get
        End Property
    End Class

    Public Enum esriViewDrawPhase
        esriViewNone = 0
        esriViewBackground = 1
        esriViewGeography = 2
        esriViewGraphics = 32
    End Enum

    Public Interface IActiveView
        Sub Refresh()
        Sub PartialRefresh(ByVal phase As esriViewDrawPhase, ByVal data As Object, ByVal envelope As IEnvelope)
        ReadOnly Property GraphicsContainer() As IGraphicsContainer
        ReadOnly Property ScreenDisplay() As IScreenDisplay
    End Interface

    Public Interface IMap
        Property Name() As String
        ReadOnly Property LayerCount() As Integer
        ReadOnly Property Layer(ByVal index As Integer) As ILayer
        Sub AddLayer(ByVal layer As ILayer)
    End Interface

    ''' <summary>A data frame; Refresh prints every layer's renderer, which is how a run shows its result.</summary>
    Public Class Map
        Implements IMap, IActiveView
        Private ReadOnly layers As New List(Of ILayer)
        Public Property Name() As String = "Layers" Implements IMap.Name

        Public ReadOnly Property LayerCount() As Integer Implements IMap.LayerCount
            Get
                Return layers.Count
            End Get
        End Property
        Public ReadOnly Property Layer(ByVal index As Integer) As ILayer Implements IMap.Layer
            Get
                Return layers(index)
            End Get
        End Property
        Public Sub AddLayer(ByVal layer As ILayer) Implements IMap.AddLayer
            layers.Add(layer)
        End Sub

        Public Sub Refresh() Implements IActiveView.Refresh
            For Each l In layers
                Console.Write(RendererText.Describe(l))
            Next
        End Sub
        ''' <summary>Only a redraw of the geography draws the layers again.</summary>
        Public Sub PartialRefresh(ByVal phase As esriViewDrawPhase, ByVal data As Object, ByVal envelope As IEnvelope) Implements IActiveView.PartialRefresh
            If (phase And esriViewDrawPhase.esriViewGeography) <> 0 Then Refresh()
        End Sub
        ''' <summary>
        ''' This stub gives Nothing here, unlike an ArcObjects map, which hands back its graphics
        ''' container, so code that walks a map's graphics gets a null reference.
        ''' </summary>
        Public ReadOnly Property GraphicsContainer() As IGraphicsContainer Implements IActiveView.GraphicsContainer
            Get
                Return Nothing
            End Get
        End Property
        ''' <summary>
        ''' This stub gives Nothing here, whereas an ArcObjects map's active view returns its screen
        ''' display.
        ''' </summary>
        Public ReadOnly Property ScreenDisplay() As IScreenDisplay Implements IActiveView.ScreenDisplay
            Get
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>A layer's renderer as plain text: the stand-in's drawing.</summary>
    Public Module RendererText
        Public Function Describe(ByVal layer As ILayer) As String
            Dim s As New System.Text.StringBuilder
            s.Append("Layer """ & layer.Name & """: ")
            Dim r As Object = Nothing
            If TypeOf layer Is IGeoFeatureLayer Then r = CType(layer, IGeoFeatureLayer).Renderer
            If TypeOf layer Is IRasterLayer Then r = CType(layer, IRasterLayer).Renderer
            If TypeOf r Is ClassBreaksRenderer Then
                Dim cb As ClassBreaksRenderer = r
                s.AppendLine("class breaks on " & cb.Field & ", " & MethodName(cb.Method) & ", " & cb.BreakCount & " classes, " & If(cb.SortClassesAscending, "ascending", "descending") & ", ramp " & cb.ColorRamp & ", heading " & cb.LegendGroup(0).Heading)
                For i As Integer = 0 To cb.BreakCount - 1
                    s.AppendLine("  class " & (i + 1) & ": " & Number(cb.LowBreak(i)) & " to " & Number(cb.Break(i)) & " """ & cb.Label(i) & """ " & Display.Symbols.Describe(cb.Symbol(i)))
                Next
                If cb.ExclusionClause <> "" Then s.AppendLine("  exclusion: " & cb.ExclusionClause & " """ & cb.ExclusionLabel & """ " & Display.Symbols.Describe(cb.ExclusionSymbol))
            ElseIf TypeOf r Is UniqueValueRenderer Then
                Dim uv As UniqueValueRenderer = r
                s.AppendLine("unique values on " & uv.Field(0) & ", " & uv.ValueCount & " values, scheme " & uv.ColorScheme)
                For i As Integer = 0 To uv.ValueCount - 1
                    s.AppendLine("  value """ & uv.Value(i) & """ """ & uv.Label(uv.Value(i)) & """ " & Display.Symbols.Describe(uv.Symbol(uv.Value(i))))
                Next
            ElseIf TypeOf r Is RasterClassifyColorRampRenderer Then
                Dim rr As RasterClassifyColorRampRenderer = r
                s.AppendLine("raster class breaks, " & MethodName(rr.ClassificationMethod) & ", " & rr.ClassCount & " classes, " & If(rr.SortClassesAscending, "ascending", "descending") & ", ramp " & rr.ColorRamp)
                For i As Integer = 0 To rr.ClassCount - 1
                    s.AppendLine("  class " & (i + 1) & ": up to " & Number(rr.Break(i)) & " """ & rr.Label(i) & """ " & Display.Symbols.Describe(rr.Symbol(i)))
                Next
            Else
                s.AppendLine("no renderer")
            End If
            Return s.ToString()
        End Function
    End Module

    Public Interface IElement
        Property Geometry() As IGeometry
    End Interface

    Public Interface IGraphicsContainer
        Sub Reset()
        Function [Next]() As IElement
    End Interface

    Public Interface IMapSurround
    End Interface

    Public Interface ILegend
        Inherits IMapSurround
        Sub Refresh()
        Sub QueryBounds(ByVal display As IDisplay, ByVal oldBounds As IEnvelope, ByVal newBounds As IEnvelope)
    End Interface

    Public Interface IMapSurroundFrame
        ReadOnly Property MapSurround() As IMapSurround
    End Interface

    ''' <summary>A legend of one map: one row for its heading and one for each class of each layer.</summary>
    Public Class Legend
        Implements ILegend
        Public Const RowHeight As Double = 0.25
        Private ReadOnly m_map As IMap
        Public Property Rows() As Integer

        Public Sub New(ByVal map As IMap)
            m_map = map
        End Sub

        Public Sub Refresh() Implements ILegend.Refresh
            Dim count As Integer = 0
            For i As Integer = 0 To m_map.LayerCount - 1
                Dim text As String = RendererText.Describe(m_map.Layer(i))
                count += text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
            Next
            Rows = count
        End Sub

        Public Sub QueryBounds(ByVal display As IDisplay, ByVal oldBounds As IEnvelope, ByVal newBounds As IEnvelope) Implements ILegend.QueryBounds
            newBounds.XMin = oldBounds.XMin
            newBounds.XMax = oldBounds.XMax
            newBounds.YMax = oldBounds.YMax
            newBounds.YMin = oldBounds.YMax - Rows * RowHeight
        End Sub
    End Class

    Public Class MapSurroundFrame
        Implements IElement, IMapSurroundFrame
        Private ReadOnly m_surround As IMapSurround
        Public Property Geometry() As IGeometry = New Envelope With {.XMax = 2, .YMax = 2} Implements IElement.Geometry
        Public Sub New(ByVal surround As IMapSurround)
            m_surround = surround
        End Sub
        Public ReadOnly Property MapSurround() As IMapSurround Implements IMapSurroundFrame.MapSurround
            Get
                Return m_surround
            End Get
        End Property
    End Class

    ''' <summary>The page layout: a graphics container holding a legend frame for the first map.</summary>
    Public Class PageLayout
        Implements IActiveView, IGraphicsContainer
        Private ReadOnly elements As New List(Of IElement)
        Private position As Integer

        Public Sub New(ByVal map As IMap)
            elements.Add(New MapSurroundFrame(New Legend(map)))
        End Sub

        Public Sub Reset() Implements IGraphicsContainer.Reset
            position = 0
        End Sub
        Public Function [Next]() As IElement Implements IGraphicsContainer.Next
            If position >= elements.Count Then Return Nothing
            position += 1
            Return elements(position - 1)
        End Function
        ''' <summary>The layout is not drawn: its legend's frame holds the result.</summary>
        Public Sub Refresh() Implements IActiveView.Refresh
            Legend.Refresh()
        End Sub
        Public Sub PartialRefresh(ByVal phase As esriViewDrawPhase, ByVal data As Object, ByVal envelope As IEnvelope) Implements IActiveView.PartialRefresh
            Legend.Refresh()
        End Sub
        Public ReadOnly Property Legend() As Legend
            Get
                Return CType(CType(elements(0), MapSurroundFrame).MapSurround, Legend)
            End Get
        End Property
        Public ReadOnly Property GraphicsContainer() As IGraphicsContainer Implements IActiveView.GraphicsContainer
            Get
                Return Me
            End Get
        End Property
        ''' <summary>
        ''' This stub gives Nothing here, whereas an ArcObjects page layout's active view returns
        ''' its screen display.
        ''' </summary>
        Public ReadOnly Property ScreenDisplay() As IScreenDisplay Implements IActiveView.ScreenDisplay
            Get
                Return Nothing
            End Get
        End Property
    End Class

End Namespace
