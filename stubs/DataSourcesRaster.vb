' Stand-in for ArcObjects' DataSourcesRaster library (ArcObjects can't be had here): a folder of
' ESRI ASCII grids opened as a raster workspace. Paths come Windows-style, as ArcMap gives them.
Imports System.Globalization
Imports System.IO
Imports ESRI.ArcGIS.Geodatabase

Namespace ESRI.ArcGIS.DataSourcesRaster

    Public Interface IRasterWorkspace
        Inherits IWorkspace
        Function OpenRasterDataset(ByVal name As String) As IRasterDataset
    End Interface

    Public Class RasterWorkspaceFactory
        Implements IWorkspaceFactory

        Private Shared Function Local(ByVal path As String) As String
            Return path.Replace("\", "/")
        End Function

        Public Function IsWorkspace(ByVal fileName As String) As Boolean Implements IWorkspaceFactory.IsWorkspace
            Return fileName <> "" AndAlso Directory.Exists(Local(fileName))
        End Function

        ''' <summary>
        ''' hWnd is ignored in this stub, whereas ArcObjects uses it as the parent window of any
        ''' dialog the factory shows.
        ''' </summary>
        Public Function OpenFromFile(ByVal fileName As String, ByVal hWnd As Integer) As IWorkspace Implements IWorkspaceFactory.OpenFromFile
            If Not IsWorkspace(fileName) Then Throw New DirectoryNotFoundException(fileName)
            Return New RasterWorkspace(Local(fileName))
        End Function

        Private Class RasterWorkspace
            Implements IRasterWorkspace
            Private ReadOnly folder As String
            Public Sub New(ByVal folder As String)
                Me.folder = folder
            End Sub
            ''' <summary>
            ''' Every name is read as an ESRI ASCII grid and parsed whole at once, unlike
            ''' ArcObjects, whose raster workspace opens many formats such as GeoTIFF and Esri Grid.
            ''' </summary>
            Public Function OpenRasterDataset(ByVal name As String) As IRasterDataset Implements IRasterWorkspace.OpenRasterDataset
                Return New AsciiGrid(Path.Combine(folder, name))
            End Function
        End Class

        ''' <summary>An ESRI ASCII grid: six header lines (ncols, nrows, corner, cellsize, NODATA_value) then the cells.</summary>
        Private Class AsciiGrid
            Implements IRasterDataset, IRaster
            Private ReadOnly m_cells As New List(Of Double?)

            Public Sub New(ByVal file As String)
                Dim noData As Double? = Nothing
                For Each line In System.IO.File.ReadAllLines(file)
                    Dim parts() As String = line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                    If parts.Length = 0 Then Continue For
                    If Char.IsLetter(parts(0)(0)) Then
                        If parts(0).ToLowerInvariant() = "nodata_value" Then noData = Double.Parse(parts(1), CultureInfo.InvariantCulture)
                        Continue For
                    End If
                    For Each p In parts
                        Dim v As Double = Double.Parse(p, CultureInfo.InvariantCulture)
                        m_cells.Add(If(noData.HasValue AndAlso v = noData.Value, CType(Nothing, Double?), v))
                    Next
                Next
            End Sub

            Public Function CreateDefaultRaster() As IRaster Implements IRasterDataset.CreateDefaultRaster
                Return Me
            End Function

            Public ReadOnly Property Cells() As IList(Of Double?) Implements IRaster.Cells
                Get
                    Return m_cells
                End Get
            End Property
        End Class
    End Class

End Namespace
