' Plain stand-in for ArcMap, the host program (ArcMap can't be had here): the application and its
' document with one map, the table of contents' selection, the page layout and the Add Data
' command; the command and toolbar bases and the component categories that registration fills.
Imports System.Windows.Forms
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.esriSystem

Namespace ESRI.ArcGIS.Framework

    Public Interface ICommandItem
        Sub Execute()
    End Interface

    Public Interface ICommandBars
        Function Find(ByVal identifier As Object, Optional ByVal noRecurse As Boolean = False, Optional ByVal noCreate As Boolean = False) As ICommandItem
    End Interface

    Public Interface IDocument
        ReadOnly Property CommandBars() As ICommandBars
    End Interface

    Public Interface IApplication
        ReadOnly Property Document() As IDocument
        ReadOnly Property hWnd() As Integer
    End Interface

End Namespace

Namespace ESRI.ArcGIS.ArcMapUI

    Public Interface IMxApplication
    End Interface

    Public Interface IContentsView
        Property SelectedItem() As Object
    End Interface

    Public Interface IMxDocument
        Inherits Framework.IDocument
        ReadOnly Property Maps() As IMaps
        ReadOnly Property CurrentContentsView() As IContentsView
        ReadOnly Property ActiveView() As IActiveView
        ReadOnly Property PageLayout() As Object
        Sub UpdateContents()
    End Interface

    Public Class ContentsView
        Implements IContentsView
        Public Property SelectedItem() As Object Implements IContentsView.SelectedItem
    End Class

    ''' <summary>A document of one map, "Layers", and a page layout with its legend.</summary>
    Public Class MxDocument
        Implements IMxDocument, Framework.ICommandBars
        Private ReadOnly m_maps As New Maps
        Private ReadOnly m_view As New ContentsView
        Private ReadOnly m_layout As PageLayout

        Public Sub New()
            Dim map As New Map
            m_maps.Add(map)
            m_layout = New PageLayout(map)
        End Sub

        Public ReadOnly Property FocusMap() As IMap
            Get
                Return m_maps(0)
            End Get
        End Property
        Public ReadOnly Property Maps() As IMaps Implements IMxDocument.Maps
            Get
                Return m_maps
            End Get
        End Property
        Public ReadOnly Property CurrentContentsView() As IContentsView Implements IMxDocument.CurrentContentsView
            Get
                Return m_view
            End Get
        End Property
        Public ReadOnly Property ActiveView() As IActiveView Implements IMxDocument.ActiveView
            Get
                ' Always the map here; in ArcObjects the active view is the page layout when
                ' ArcMap is in layout view.
                Return m_maps(0)
            End Get
        End Property
        Public ReadOnly Property PageLayout() As Object Implements IMxDocument.PageLayout
            Get
                Return m_layout
            End Get
        End Property
        ''' <summary>Counts the table of contents' redraws; the stand-in has no window to draw it in.</summary>
        Public Property ContentsUpdates() As Integer
        Public Sub UpdateContents() Implements IMxDocument.UpdateContents
            ContentsUpdates += 1
        End Sub
        Public ReadOnly Property CommandBars() As Framework.ICommandBars Implements Framework.IDocument.CommandBars
            Get
                Return Me
            End Get
        End Property
        ''' <summary>Only the Add Data command is there.</summary>
        Public Function Find(ByVal identifier As Object, Optional ByVal noRecurse As Boolean = False, Optional ByVal noCreate As Boolean = False) As Framework.ICommandItem Implements Framework.ICommandBars.Find
            ' noRecurse and noCreate are ignored in this stub.
            Dim id As Object = If(TypeOf identifier Is IUID, CType(identifier, IUID).Value, identifier)
            If CStr(id) = "esriCore.AddDataCommand" OrElse CStr(id) = "esriArcMapUI.AddDataCommand" Then Return New AddDataCommand(Me)
            Return Nothing
        End Function
    End Class

    ''' <summary>Add Data: a file dialog whose chosen shapefiles and ASCII grids join the focus map.</summary>
    Public Class AddDataCommand
        Implements Framework.ICommandItem
        Private ReadOnly m_doc As MxDocument
        Public Sub New(ByVal doc As MxDocument)
            m_doc = doc
        End Sub
        Public Sub Execute() Implements Framework.ICommandItem.Execute
            ' A plain file dialog for shapefiles and ASCII grids, unlike ArcMap's Add Data, which
            ' opens its catalog browser and takes many more data types.
            Using dialog As New OpenFileDialog
                dialog.Title = "Add Data"
                dialog.Multiselect = True
                dialog.Filter = "Shapefiles and ASCII grids (*.shp;*.asc)|*.shp;*.asc"
                If dialog.ShowDialog() <> DialogResult.OK Then Return
                For Each file In dialog.FileNames
                    m_doc.FocusMap.AddLayer(LayerFactory.FromFile(file))
                Next
            End Using
            m_doc.UpdateContents()
        End Sub
    End Class

    ''' <summary>The application: its document; it has no main window, so hWnd is 0.</summary>
    Public Class MxApplication
        Implements Framework.IApplication, IMxApplication
        Private ReadOnly m_doc As New MxDocument
        Public ReadOnly Property Document() As Framework.IDocument Implements Framework.IApplication.Document
            Get
                Return m_doc
            End Get
        End Property
        Public ReadOnly Property hWnd() As Integer Implements Framework.IApplication.hWnd
            Get
                Return 0
            End Get
        End Property
    End Class

End Namespace

Namespace ESRI.ArcGIS.SystemUI

    Public Interface ICommand
        ReadOnly Property Bitmap() As Integer
        ReadOnly Property Caption() As String
        ReadOnly Property Category() As String
        ReadOnly Property Checked() As Boolean
        ReadOnly Property Enabled() As Boolean
        ReadOnly Property HelpContextID() As Integer
        ReadOnly Property HelpFile() As String
        ReadOnly Property Message() As String
        ReadOnly Property Name() As String
        ReadOnly Property Tooltip() As String
        Sub OnClick()
        Sub OnCreate(ByVal hook As Object)
    End Interface

End Namespace

Namespace ESRI.ArcGIS.ADF.BaseClasses

    ''' <summary>A toolbar: the commands it holds, by CLSID, in the order added.</summary>
    Public MustInherit Class BaseToolbar
        Private ReadOnly items As New List(Of String)

        ''' <summary>
        ''' subType is dropped here, while ArcObjects uses it to pick one command of a class that
        ''' holds several.
        ''' </summary>
        Protected Sub AddItem(ByVal itemID As String, Optional ByVal subType As Integer = 0)
            items.Add(itemID)
        End Sub

        Public ReadOnly Property ItemCount() As Integer
            Get
                Return items.Count
            End Get
        End Property
        Public ReadOnly Property ItemID(ByVal position As Integer) As String
            Get
                Return items(position)
            End Get
        End Property
        Public MustOverride ReadOnly Property Caption() As String
        Public MustOverride ReadOnly Property Name() As String
    End Class

End Namespace

Namespace ESRI.ArcGIS.ADF.CATIDs

    ''' <summary>A component category: the class keys registered in it, one list for each category class.</summary>
    Public MustInherit Class ComponentCategory(Of TCategory)
        Private Shared ReadOnly m_keys As New List(Of String)
        Public Shared ReadOnly Property Keys() As IList(Of String)
            Get
                Return m_keys.AsReadOnly()
            End Get
        End Property
        ''' <summary>
        ''' Kept in memory only, unlike ArcObjects registration, which writes the class key under
        ''' the category in the Windows registry.
        ''' </summary>
        Public Shared Sub Register(ByVal regKey As String)
            If Not m_keys.Contains(regKey) Then m_keys.Add(regKey)
        End Sub
        Public Shared Sub Unregister(ByVal regKey As String)
            m_keys.Remove(regKey)
        End Sub
    End Class

    Public NotInheritable Class MxCommands
        Inherits ComponentCategory(Of MxCommands)
    End Class

    Public NotInheritable Class MxCommandBars
        Inherits ComponentCategory(Of MxCommandBars)
    End Class

End Namespace
