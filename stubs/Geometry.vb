' Stand-in for ArcObjects' Geometry library (ArcObjects can't be had here): the geometry types and
' the envelope that the plug-in and the layout stand-in use.
Namespace ESRI.ArcGIS.Geometry

    Public Enum esriGeometryType
        esriGeometryNull = 0
        esriGeometryPoint = 1
        esriGeometryMultipoint = 2
        esriGeometryPolyline = 3
        esriGeometryPolygon = 4
    End Enum

    Public Interface IGeometry
        ReadOnly Property Envelope() As IEnvelope
    End Interface

    Public Interface IEnvelope
        Inherits IGeometry
        Property XMin() As Double
        Property YMin() As Double
        Property XMax() As Double
        Property YMax() As Double
    End Interface

    Public Class Envelope
        Implements IEnvelope
        Public Property XMin() As Double Implements IEnvelope.XMin
        Public Property YMin() As Double Implements IEnvelope.YMin
        Public Property XMax() As Double Implements IEnvelope.XMax
        Public Property YMax() As Double Implements IEnvelope.YMax
        Public ReadOnly Property Envelope() As IEnvelope Implements IGeometry.Envelope
            Get
                Return Me
            End Get
        End Property
    End Class

    Public Class EnvelopeClass
        Inherits Envelope
    End Class

End Namespace
