' Stand-in for ArcObjects' Geodatabase library (ArcObjects can't be had here): fields, tables,
' feature classes, workspaces and raster datasets, as far as the plug-in calls them.
Imports ESRI.ArcGIS.Geometry

Namespace ESRI.ArcGIS.Geodatabase

    Public Enum esriFieldType
        esriFieldTypeSmallInteger = 0
        esriFieldTypeInteger = 1
        esriFieldTypeSingle = 2
        esriFieldTypeDouble = 3
        esriFieldTypeString = 4
        esriFieldTypeDate = 5
        esriFieldTypeOID = 6
        esriFieldTypeGeometry = 7
    End Enum

    Public Interface IField
        ReadOnly Property Name() As String
        ReadOnly Property Type() As esriFieldType
    End Interface

    Public Class Field
        Implements IField
        Private ReadOnly m_name As String
        Private ReadOnly m_type As esriFieldType
        Public Sub New(ByVal name As String, ByVal type As esriFieldType)
            m_name = name
            m_type = type
        End Sub
        Public ReadOnly Property Name() As String Implements IField.Name
            Get
                Return m_name
            End Get
        End Property
        Public ReadOnly Property Type() As esriFieldType Implements IField.Type
            Get
                Return m_type
            End Get
        End Property
    End Class

    Public Interface ITableFields
        ReadOnly Property FieldCount() As Integer
        ReadOnly Property Field(ByVal index As Integer) As IField
    End Interface

    ''' <summary>A table of rows; a feature layer is one. The stand-in reads it through Rows.</summary>
    Public Interface ITable
        ReadOnly Property Fields() As IList(Of IField)
        ReadOnly Property Rows() As IList(Of Object())
    End Interface

    Public Interface IFeatureClass
        ReadOnly Property ShapeType() As esriGeometryType
    End Interface

    Public Interface IWorkspace
    End Interface

    Public Interface IWorkspaceFactory
        Function IsWorkspace(ByVal fileName As String) As Boolean
        Function OpenFromFile(ByVal fileName As String, ByVal hWnd As Integer) As IWorkspace
    End Interface

    ''' <summary>The cells of a raster band; Nothing stands for a NODATA cell.</summary>
    Public Interface IRaster
        ReadOnly Property Cells() As IList(Of Double?)
    End Interface

    Public Interface IRasterDataset
        Function CreateDefaultRaster() As IRaster
    End Interface

End Namespace
