Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.ADF.BaseClasses
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.SystemUI
''' <summary>
''' ArcMap toolbar exposed to COM. Its ClassId is the key written and removed by the registration
''' functions below.
''' </summary>
<ComClass(VELNOMEX_Toolbar.ClassId, VELNOMEX_Toolbar.InterfaceId, VELNOMEX_Toolbar.EventsId), _
 ProgId("ColorToolPro9.VELNOMEX_Toolbar")> _
Public NotInheritable Class VELNOMEX_Toolbar
    Inherits BaseToolbar

#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "f7f3f174-1b80-4df6-a870-002b043439f5"
    Public Const InterfaceId As String = "641457d3-bfd9-47fc-956f-c38887973eae"
    Public Const EventsId As String = "df38e18f-abce-49ad-9c81-598196c793f2"
#End Region

#Region "COM Registration Function(s)"
    <ComRegisterFunction()> _
    <ComVisible(False)> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)
        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryRegistration(registerType)
    End Sub

    <ComUnregisterFunction()> _
    <ComVisible(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)
        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryUnregistration(registerType)
    End Sub

    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As Type)
        ' Doubled braces produce literal braces, so this builds
        ' HKEY_CLASSES_ROOT\CLSID\{f7f3f174-1b80-4df6-a870-002b043439f5} for this class.
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ' Placing the class in the MxCommandBars category is what makes ArcMap offer it as a
        ' toolbar.
        MxCommandBars.Register(regKey)
    End Sub

    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommandBars.Unregister(regKey)
    End Sub

#End Region

    Public Sub New()
        ' The toolbar finds its only command by the command's CLSID.
        MyBase.AddItem("{" & ColorTool9.ClassId & "}", 1)
    End Sub

#Region "Public properties"
    Public Overloads Overrides ReadOnly Property Caption() As String
        Get
            Return "VELNOMEX Tools"
        End Get
    End Property
    Public Overloads Overrides ReadOnly Property Name() As String
        Get
            Return "VELNOMEX Tools"
        End Get
    End Property
#End Region
End Class
