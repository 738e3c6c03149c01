' Stand-in for ArcObjects' Display library (ArcObjects can't be had here): colours, symbols,
' colour ramps and the style gallery. As in ArcObjects, a setter that takes a colour, symbol or
' ramp keeps its own copy, so a caller may reuse one object across loop turns.
Namespace ESRI.ArcGIS.Display

    Public Enum esriSimpleFillStyle
        esriSFSSolid = 0
        esriSFSNull = 1
    End Enum

    Public Enum esriSimpleLineStyle
        esriSLSSolid = 0
        esriSLSNull = 5
    End Enum

    Public Enum esriSimpleMarkerStyle
        esriSMSCircle = 0
        esriSMSSquare = 1
    End Enum

    Public Interface IColor
        ''' <summary>Packed as VB's RGB(): red + green * 256 + blue * 65536.</summary>
        Property RGB() As Integer
        Property NullColor() As Boolean
    End Interface

    Public Interface IRgbColor
        Inherits IColor
        Property Red() As Integer
        Property Green() As Integer
        Property Blue() As Integer
    End Interface

    Public Class RgbColor
        Implements IRgbColor
        Private m_rgb As Integer
        Private m_null As Boolean

        Public Property RGB() As Integer Implements IColor.RGB
            Get
                Return m_rgb
            End Get
            Set(ByVal value As Integer)
                m_rgb = value
            End Set
        End Property
        Public Property NullColor() As Boolean Implements IColor.NullColor
            Get
                Return m_null
            End Get
            Set(ByVal value As Boolean)
                m_null = value
            End Set
        End Property
        Public Property Red() As Integer Implements IRgbColor.Red
            Get
                Return m_rgb And &HFF
            End Get
            Set(ByVal value As Integer)
                m_rgb = (m_rgb And &HFFFF00) Or (value And &HFF)
            End Set
        End Property
        Public Property Green() As Integer Implements IRgbColor.Green
            Get
                Return (m_rgb >> 8) And &HFF
            End Get
            Set(ByVal value As Integer)
                m_rgb = (m_rgb And &HFF00FF) Or ((value And &HFF) << 8)
            End Set
        End Property
        Public Property Blue() As Integer Implements IRgbColor.Blue
            Get
                Return (m_rgb >> 16) And &HFF
            End Get
            Set(ByVal value As Integer)
                m_rgb = (m_rgb And &HFFFF) Or ((value And &HFF) << 16)
            End Set
        End Property

        Friend Shared Function Copy(ByVal source As IColor) As IColor
            If source Is Nothing Then Return Nothing
            Dim c As New RgbColor
            c.m_rgb = source.RGB
            c.m_null = source.NullColor
            Return c
        End Function

        ''' <summary>"r,g,b", or "none" for a null colour.</summary>
        Public Shared Function Describe(ByVal c As IColor) As String
            If c Is Nothing OrElse c.NullColor Then Return "none"
            Return (c.RGB And &HFF) & "," & ((c.RGB >> 8) And &HFF) & "," & ((c.RGB >> 16) And &HFF)
        End Function
    End Class

    Public Class RgbColorClass
        Inherits RgbColor
    End Class

    Public Interface ISymbol
    End Interface

    Public Interface ILineSymbol
        Inherits ISymbol
        Property Color() As IColor
        Property Width() As Double
    End Interface

    Public Interface ISimpleLineSymbol
        Inherits ILineSymbol
        Property Style() As esriSimpleLineStyle
    End Interface

    Public Interface IFillSymbol
        Inherits ISymbol
        Property Color() As IColor
        Property Outline() As ILineSymbol
    End Interface

    Public Interface ISimpleFillSymbol
        Inherits IFillSymbol
        Property Style() As esriSimpleFillStyle
    End Interface

    Public Interface IMarkerSymbol
        Inherits ISymbol
        Property Color() As IColor
    End Interface

    Public Interface ISimpleMarkerSymbol
        Inherits IMarkerSymbol
        Property Style() As esriSimpleMarkerStyle
        Property Outline() As Boolean
        Property OutlineColor() As IColor
        Property OutlineSize() As Double
    End Interface

    ''' <summary>Copies and describes any of the symbols below.</summary>
    Public Module Symbols
        Friend Function Copy(ByVal source As ISymbol) As ISymbol
            If source Is Nothing Then Return Nothing
            Return CType(source, ICloneable).Clone()
        End Function

        ''' <summary>One line of text: the fill and outline colours and width of the symbol.</summary>
        Public Function Describe(ByVal s As ISymbol) As String
            If TypeOf s Is IFillSymbol Then
                Dim f As IFillSymbol = s
                Dim text As String = "fill " & RgbColor.Describe(f.Color)
                If f.Outline IsNot Nothing Then text &= ", outline " & RgbColor.Describe(f.Outline.Color) & " width " & f.Outline.Width
                Return text
            ElseIf TypeOf s Is ISimpleMarkerSymbol Then
                Dim m As ISimpleMarkerSymbol = s
                Dim text As String = "marker " & RgbColor.Describe(m.Color)
                If m.Outline Then text &= ", outline " & RgbColor.Describe(m.OutlineColor) & " width " & m.OutlineSize
                Return text
            ElseIf TypeOf s Is ILineSymbol Then
                Dim l As ILineSymbol = s
                Return "line " & RgbColor.Describe(l.Color) & " width " & l.Width
            End If
            Return "no symbol"
        End Function
    End Module

    Public Class SimpleLineSymbol
        Implements ISimpleLineSymbol, ICloneable
        Private m_color As IColor = New RgbColor
        Public Property Width() As Double = 1 Implements ILineSymbol.Width
        Public Property Style() As esriSimpleLineStyle Implements ISimpleLineSymbol.Style
        Public Property Color() As IColor Implements ILineSymbol.Color
            Get
                Return m_color
            End Get
            Set(ByVal value As IColor)
                m_color = RgbColor.Copy(value)
            End Set
        End Property
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim c As SimpleLineSymbol = MemberwiseClone()
            c.m_color = RgbColor.Copy(m_color)
            Return c
        End Function
    End Class

    Public Class SimpleFillSymbol
        Implements ISimpleFillSymbol, ICloneable
        Private m_color As IColor = New RgbColor
        Private m_outline As ILineSymbol = New SimpleLineSymbol
        Public Property Style() As esriSimpleFillStyle Implements ISimpleFillSymbol.Style
        Public Property Color() As IColor Implements IFillSymbol.Color
            Get
                Return m_color
            End Get
            Set(ByVal value As IColor)
                m_color = RgbColor.Copy(value)
            End Set
        End Property
        Public Property Outline() As ILineSymbol Implements IFillSymbol.Outline
            Get
                Return m_outline
            End Get
            Set(ByVal value As ILineSymbol)
                m_outline = Symbols.Copy(value)
            End Set
        End Property
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim c As SimpleFillSymbol = MemberwiseClone()
            c.m_color = RgbColor.Copy(m_color)
            c.m_outline = Symbols.Copy(m_outline)
            Return c
        End Function
    End Class

    Public Class SimpleMarkerSymbol
        Implements ISimpleMarkerSymbol, ICloneable
        Private m_color As IColor = New RgbColor
        Private m_outlineColor As IColor = New RgbColor
        Public Property Style() As esriSimpleMarkerStyle Implements ISimpleMarkerSymbol.Style
        Public Property Outline() As Boolean Implements ISimpleMarkerSymbol.Outline
        Public Property OutlineSize() As Double = 1 Implements ISimpleMarkerSymbol.OutlineSize
        Public Property Color() As IColor Implements IMarkerSymbol.Color
            Get
                Return m_color
            End Get
            Set(ByVal value As IColor)
                m_color = RgbColor.Copy(value)
            End Set
        End Property
        Public Property OutlineColor() As IColor Implements ISimpleMarkerSymbol.OutlineColor
            Get
                Return m_outlineColor
            End Get
            Set(ByVal value As IColor)
                m_outlineColor = RgbColor.Copy(value)
            End Set
        End Property
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim c As SimpleMarkerSymbol = MemberwiseClone()
            c.m_color = RgbColor.Copy(m_color)
            c.m_outlineColor = RgbColor.Copy(m_outlineColor)
            Return c
        End Function
    End Class

    Public Interface IColorRamp
        Property Name() As String
        Property Size() As Integer
        Sub CreateRamp(ByRef ok As Boolean)
        ReadOnly Property Color(ByVal index As Integer) As IColor
    End Interface

    Public Interface IAlgorithmicColorRamp
        Inherits IColorRamp
        Property FromColor() As IColor
        Property ToColor() As IColor
    End Interface

    Public Interface IMultiPartColorRamp
        Inherits IColorRamp
        Sub AddRamp(ByVal ramp As IColorRamp)
        ReadOnly Property NumberOfRamps() As Integer
    End Interface

    ''' <summary>Size colours running evenly from FromColor to ToColor.</summary>
    Public Class AlgorithmicColorRamp
        Implements IAlgorithmicColorRamp, ICloneable
        Private m_from As IColor = New RgbColor
        Private m_to As IColor = New RgbColor
        Public Property Name() As String = "" Implements IColorRamp.Name
        Public Property Size() As Integer = 2 Implements IColorRamp.Size
        Public Property FromColor() As IColor Implements IAlgorithmicColorRamp.FromColor
            Get
                Return m_from
            End Get
            Set(ByVal value As IColor)
                m_from = RgbColor.Copy(value)
            End Set
        End Property
        Public Property ToColor() As IColor Implements IAlgorithmicColorRamp.ToColor
            Get
                Return m_to
            End Get
            Set(ByVal value As IColor)
                m_to = RgbColor.Copy(value)
            End Set
        End Property
        ''' <summary>
        ''' CreateRamp only checks Size here, and colours are blended on each read of Color, so
        ''' Color answers even without CreateRamp; in ArcObjects the colours are built by
        ''' CreateRamp.
        ''' </summary>
        Public Sub CreateRamp(ByRef ok As Boolean) Implements IColorRamp.CreateRamp
            ok = Size > 0
        End Sub
        Public ReadOnly Property Color(ByVal index As Integer) As IColor Implements IColorRamp.Color
            Get
                Return Blend(m_from, m_to, If(Size > 1, index / (Size - 1), 0))
            End Get
        End Property
        ''' <summary>
        ''' Blends red, green and blue linearly, unlike ArcObjects, whose ramp interpolates in the
        ''' space its Algorithm property sets (HSV, CIE Lab or Lab LCh), none of them RGB; this stub
        ''' has no Algorithm at all.
        ''' </summary>
        Friend Shared Function Blend(ByVal a As IColor, ByVal b As IColor, ByVal t As Double) As IColor
            Dim ca As IRgbColor = a, cb As IRgbColor = b
            Dim c As New RgbColor
            c.Red = CInt(ca.Red + (cb.Red - ca.Red) * t)
            c.Green = CInt(ca.Green + (cb.Green - ca.Green) * t)
            c.Blue = CInt(ca.Blue + (cb.Blue - ca.Blue) * t)
            Return c
        End Function
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim c As AlgorithmicColorRamp = MemberwiseClone()
            c.m_from = RgbColor.Copy(m_from)
            c.m_to = RgbColor.Copy(m_to)
            Return c
        End Function
    End Class

    ''' <summary>Ramps joined end to end; Size colours are spread evenly over the parts.</summary>
    Public Class MultiPartColorRamp
        Implements IMultiPartColorRamp
        Private ReadOnly parts As New List(Of IColorRamp)
        Public Property Name() As String = "" Implements IColorRamp.Name
        Public Property Size() As Integer Implements IColorRamp.Size
        Public Sub AddRamp(ByVal ramp As IColorRamp) Implements IMultiPartColorRamp.AddRamp
            parts.Add(CType(ramp, ICloneable).Clone())
        End Sub
        Public ReadOnly Property NumberOfRamps() As Integer Implements IMultiPartColorRamp.NumberOfRamps
            Get
                Return parts.Count
            End Get
        End Property
        Public Sub CreateRamp(ByRef ok As Boolean) Implements IColorRamp.CreateRamp
            ok = parts.Count > 0 AndAlso Size > 0
        End Sub
        Public ReadOnly Property Color(ByVal index As Integer) As IColor Implements IColorRamp.Color
            Get
                Dim position As Double = index * parts.Count / Math.Max(Size, 1)
                Dim p As Integer = Math.Min(parts.Count - 1, CInt(Math.Floor(position)))
                Dim part As IColorRamp = parts(p)
                Return part.Color(CInt(Math.Round((position - p) * (part.Size - 1))))
            End Get
        End Property
    End Class

    Public Interface IStyleGalleryItem
        Property Name() As String
        Property Item() As Object
    End Interface

    Public Class StyleGalleryItem
        Implements IStyleGalleryItem
        Public Property Name() As String Implements IStyleGalleryItem.Name
        Public Property Item() As Object Implements IStyleGalleryItem.Item
    End Class

    Public Interface IEnumStyleGalleryItem
        Sub Reset()
        Function [Next]() As IStyleGalleryItem
    End Interface

    Public Interface IStyleGallery
        ReadOnly Property Items(ByVal className As String, ByVal styleSet As String, ByVal category As String) As IEnumStyleGalleryItem
        Sub AddItem(ByVal item As IStyleGalleryItem)
        Sub RemoveItem(ByVal item As IStyleGalleryItem)
    End Interface

    ''' <summary>One gallery per process; colour ramps are kept under "Color Ramps".</summary>
    Public Class StyleGallery
        Implements IStyleGallery
        ''' <summary>
        ''' Held only in memory, so items are lost when the process ends, unlike ArcObjects, whose
        ''' gallery keeps its items in style files.
        ''' </summary>
        Private Shared ReadOnly store As New List(Of IStyleGalleryItem)

        Private Shared Function ClassOf(ByVal item As IStyleGalleryItem) As String
            ' Only these two class names exist here, so a query for a class name ArcObjects uses
            ' for symbols, such as "Fill Symbols" or "Marker Symbols", finds nothing.
            Return If(TypeOf item.Item Is IColorRamp, "Color Ramps", "Symbols")
        End Function

        Public ReadOnly Property Items(ByVal className As String, ByVal styleSet As String, ByVal category As String) As IEnumStyleGalleryItem Implements IStyleGallery.Items
            Get
                SyncLock store
                    ' styleSet and category are ignored in this stub, while ArcObjects narrows the
                    ' items by style file and by category as well as by class.
                    Return New ItemEnumerator(store.FindAll(Function(i) ClassOf(i) = className))
                End SyncLock
            End Get
        End Property

        ''' <summary>
        ''' Adds to memory only, whereas ArcObjects adds the item to the gallery's target style
        ''' file.
        ''' </summary>
        Public Sub AddItem(ByVal item As IStyleGalleryItem) Implements IStyleGallery.AddItem
            SyncLock store
                store.Add(item)
            End SyncLock
        End Sub

        Public Sub RemoveItem(ByVal item As IStyleGalleryItem) Implements IStyleGallery.RemoveItem
            SyncLock store
                store.Remove(item)
            End SyncLock
        End Sub

        Private Class ItemEnumerator
            Implements IEnumStyleGalleryItem
            Private ReadOnly items As List(Of IStyleGalleryItem)
            Private position As Integer
            Public Sub New(ByVal items As List(Of IStyleGalleryItem))
                Me.items = items
            End Sub
            Public Sub Reset() Implements IEnumStyleGalleryItem.Reset
                position = 0
            End Sub
            Public Function [Next]() As IStyleGalleryItem Implements IEnumStyleGalleryItem.Next
                If position >= items.Count Then Return Nothing
                position += 1
                Return items(position - 1)
            End Function
        End Class
    End Class

    Public Interface IDisplay
    End Interface

    Public Interface IScreenDisplay
        Inherits IDisplay
    End Interface

End Namespace
