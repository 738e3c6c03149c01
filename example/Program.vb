' The host example: it plays ArcMap's part (and regasm's) and no more. It loads the shapefiles and
' ASCII grids named on its command line into one map, calls the plug-in's COM register functions,
' creates each registered toolbar and the commands it holds by CLSID, hands each command the
' application (OnCreate) and clicks it, and prints each layer's renderer when the dialog closes.
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ADF.BaseClasses
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.SystemUI

Module Program

    Private ReadOnly plugin As Assembly = GetType(ColorToolPro9.ColorTool9).Assembly

    ''' <summary>The plug-in's class whose CLSID a registry key or item ID names.</summary>
    Private Function ClassOf(ByVal key As String) As Type
        Dim clsid As New Guid(key.Substring(key.LastIndexOf("{"c)))
        Return plugin.GetTypes().First(Function(t) t.IsDefined(GetType(GuidAttribute), False) AndAlso t.GUID = clsid)
    End Function

    ''' <summary>What regasm does: every COM register function, given the class's key or its type.</summary>
    Private Sub RegisterPlugin()
        For Each t In plugin.GetTypes()
            For Each m In t.GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static)
                If Not m.IsDefined(GetType(ComRegisterFunctionAttribute), False) Then Continue For
                Dim arg As Object = t
                If m.GetParameters()(0).ParameterType Is GetType(String) Then arg = "HKEY_CLASSES_ROOT\CLSID\{" & t.GUID.ToString() & "}"
                m.Invoke(Nothing, New Object() {arg})
            Next
        Next
    End Sub

    <STAThread()>
    Function Main(ByVal args() As String) As Integer
        Dim app As New MxApplication
        Dim doc As MxDocument = app.Document
        For Each file In args
            doc.FocusMap.AddLayer(LayerFactory.FromFile(file))
        Next

        RegisterPlugin()
        For Each key In MxCommandBars.Keys
            Dim bar As BaseToolbar = Activator.CreateInstance(ClassOf(key))
            For i As Integer = 0 To bar.ItemCount - 1
                Dim command As ICommand = Activator.CreateInstance(ClassOf(bar.ItemID(i)))
                command.OnCreate(app)
                Console.WriteLine("Toolbar """ & bar.Caption & """: clicking """ & command.Caption & """")
                command.OnClick()
            Next
        Next

        Console.WriteLine("After the dialog closed:")
        For i As Integer = 0 To doc.FocusMap.LayerCount - 1
            Console.Write(RendererText.Describe(doc.FocusMap.Layer(i)))
        Next
        Return 0
    End Function

End Module
