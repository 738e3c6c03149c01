' Acts as an ArcMap toolbar command that opens the frmColorTool form as a modal dialog. COM
' registration lists the class in ArcMap's commands category, and VELNOMEX_Toolbar finds it by
' ClassId. The constructor loads an embedded bitmap and turns it into the GDI handle that Bitmap
' hands to the framework. OnCreate must run before OnClick: it stores the ArcMap application and
' turns on Enabled. OnClick then passes that application to a new form, shows the form and
' disposes of it.
Imports System
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.ADF.BaseClasses
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.SystemUI
Imports System.Runtime.InteropServices.Marshal
Imports System.Windows.Forms
<ComClass(ColorTool9.ClassId, ColorTool9.InterfaceId, ColorTool9.EventsId)> _
Partial Public Class ColorTool9
    Implements ESRI.ArcGIS.SystemUI.ICommand


#Region "Component Category Registration"
    <ComRegisterFunction(), ComVisible(False)> _
    Public Shared Sub OnRegister(ByVal regKey As String)
        ' Registers this class with the Commands Component Category.
        ' After registration this command will appear in the Customize dialog 
        ' from which it can be dragged onto the user-defined toolbar.
        MxCommands.Register(regKey)

    End Sub

    ''' <summary>
    ''' Removes the class's registry key from ArcMap's commands category, so the command no longer
    ''' appears in the Customize dialog.
    ''' </summary>
    <ComUnregisterFunction(), ComVisible(False)> _
    Public Shared Sub OnUnRegister(ByVal regKey As String)
        MxCommands.Unregister(regKey)
    End Sub
#End Region

#Region "COM Registration Function(s)"
    ''' <summary>
    ''' ClassId is the CLSID by which VELNOMEX_Toolbar holds this command.
    ''' </summary>
    Public Const ClassId As String = "A5BFEFF7-C930-4A17-ABD7-4EDC1BD960E1"
    ''' <summary>
    ''' Together with EventsId, this fixes the COM identity of the interfaces generated for this
    ''' class, so registered clients keep resolving them.
    ''' </summary>
    Public Const InterfaceId As String = "4A08573A-B4B4-401F-912A-9D5E209D8FFE"
    Public Const EventsId As String = "FF02D812-F1C5-4D19-BCF0-D4E39589BF83"
#End Region

#Region "Member variables"
    ''' <summary>
    ''' Stays False until OnCreate receives an ArcMap hook, so the framework keeps the command
    ''' greyed out in any other host.
    ''' </summary>
    Private m_enabled As Boolean = False
    Private m_bitmap As Bitmap
    ''' <summary>
    ''' Holds the GDI handle made from m_bitmap; it stays zero if no bitmap was loaded.
    ''' </summary>
    Private m_hBitmap As IntPtr
    Private m_app As ESRI.ArcGIS.Framework.IApplication

#End Region

#Region "Constructor/Destructor"
    Sub New()
        Dim assembly As System.Reflection.Assembly = System.Reflection.Assembly.GetAssembly(GetType(ColorTool9))
        ' The resource name joins the root namespace and the embedded bitmap's file name, and it
        ' must match both exactly.
        m_bitmap = New Bitmap(assembly.GetManifestResourceStream("ColorToolPro9.orange_red.bmp"))

        If Not m_bitmap Is Nothing Then
            ' The pixel at (1,1) is taken as the background colour, and every pixel of that colour
            ' becomes transparent so the icon blends into the toolbar.
            m_bitmap.MakeTransparent(m_bitmap.GetPixel(1, 1))
            m_hBitmap = m_bitmap.GetHbitmap
        End If
    End Sub

#End Region

#Region "ICommand Implementations"
    ReadOnly Property Bitmap() As Integer Implements ESRI.ArcGIS.SystemUI.ICommand.Bitmap
        Get
            ' ICommand.Bitmap expects the handle as an integer.
            Return m_hBitmap.ToInt32
        End Get
    End Property
    ReadOnly Property Caption() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Caption
        Get
            Return "ColorTool"
        End Get
    End Property
    ReadOnly Property Category() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Category
        Get
            ' Groups the command under this heading in the Customize dialog.
            Return "VELNOMEX.GIS.Tools"
        End Get
    End Property
    ReadOnly Property Checked() As Boolean Implements ESRI.ArcGIS.SystemUI.ICommand.Checked
        Get
            Return False
        End Get
    End Property

    ReadOnly Property Enabled() As Boolean Implements ESRI.ArcGIS.SystemUI.ICommand.Enabled
        Get
            Return m_enabled
        End Get
    End Property
    ReadOnly Property HelpContextID() As Integer Implements ESRI.ArcGIS.SystemUI.ICommand.HelpContextID
        Get
            Return 0
        End Get
    End Property
    ReadOnly Property HelpFile() As String Implements ESRI.ArcGIS.SystemUI.ICommand.HelpFile
        Get
            Return 0
        End Get
    End Property
    ReadOnly Property Message() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Message
        Get
            Return "Runs ColorTool and classifies the data"
        End Get
    End Property
    ReadOnly Property Name() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Name
        Get
            ' The framework uses this unique name to identify the command.
            Return "gis.agency.example_ColorTool"
        End Get
    End Property
    Sub OnClick() Implements ESRI.ArcGIS.SystemUI.ICommand.OnClick
        ' Each click builds a new form instance, so no state carries over between runs.
        Dim frmcolortool As New frmColorTool
        frmcolortool.mapplication = m_app
        ' ShowDialog blocks until the user closes the form.
        frmcolortool.ShowDialog()
        SetWindowLong(frmcolortool.Handle.ToInt32, GWL_HWNDPARENT, m_app.hWnd)
        frmcolortool.Dispose()
    End Sub

    Sub OnCreate(ByVal hook As Object) Implements ESRI.ArcGIS.SystemUI.ICommand.OnCreate
        ' Only an ArcMap application hook is stored and enables the command. Any other hook
        ' leaves m_app unset and the command disabled.
        If Not hook Is Nothing AndAlso TypeOf hook Is ESRI.ArcGIS.ArcMapUI.IMxApplication Then
            m_app = hook
            m_enabled = True
        End If
    End Sub
    ReadOnly Property Tooltip() As String Implements ESRI.ArcGIS.SystemUI.ICommand.Tooltip
        Get
            Return "ColorTool"
        End Get
    End Property

#End Region

End Class
