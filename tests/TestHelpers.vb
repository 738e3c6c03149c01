Imports System.Collections.Concurrent
Imports System.IO
Imports System.Threading
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports NetTopologySuite.Features
Imports NetTopologySuite.Geometries

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Shapefiles and grids made for a test, in a folder of their own.</summary>
Public Class TestData
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "ctp-" & Guid.NewGuid().ToString("N"))

    ''' <summary>Each test starts without ColorTool's saved settings.</summary>
    Public Sub New()
        Directory.CreateDirectory(Folder)
        ForgetSettings()
    End Sub

    ''' <summary>A shapefile (name may hold a subfolder) of one feature per value: VALUE (double), CODE (integer, value mod 7), TYPE (text).</summary>
    Public Function Shapefile(ByVal name As String, ByVal kind As String, ByVal values() As Double, Optional ByVal types() As String = Nothing) As String
        Dim gf As New GeometryFactory
        Dim features As New List(Of IFeature)
        For i As Integer = 0 To values.Length - 1
            Dim g As Geometry
            Select Case kind
                Case "polygon"
                    g = gf.CreatePolygon(New Coordinate() {New Coordinate(i, 0), New Coordinate(i + 1, 0), New Coordinate(i + 1, 1), New Coordinate(i, 0)})
                Case "line"
                    g = gf.CreateLineString(New Coordinate() {New Coordinate(i, 0), New Coordinate(i + 1, 1)})
                Case "multipoint"
                    g = gf.CreateMultiPointFromCoords(New Coordinate() {New Coordinate(i, 0), New Coordinate(i, 1)})
                Case Else
                    g = gf.CreatePoint(New Coordinate(i, i))
            End Select
            Dim attributes As New AttributesTable
            attributes.Add("VALUE", values(i))
            attributes.Add("CODE", CInt(values(i)) Mod 7)
            attributes.Add("TYPE", If(types Is Nothing, "T" & i, types(i)))
            features.Add(New Feature(g, attributes))
        Next
        Dim file As String = Path.Combine(Folder, name & ".shp")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        NetTopologySuite.IO.Esri.Shapefile.WriteAllFeatures(features, file)
        Return file
    End Function

    ''' <summary>An ESRI ASCII grid of one row; Nothing is a NODATA cell (-9999).</summary>
    Public Function Grid(ByVal name As String, ByVal cells() As Double?) As String
        Dim file As String = Path.Combine(Folder, name & ".asc")
        Dim text = String.Join(" ", cells.Select(Function(c) If(c.HasValue, c.Value.ToString(Globalization.CultureInfo.InvariantCulture), "-9999")))
        IO.File.WriteAllText(file, "ncols " & cells.Length & vbLf & "nrows 1" & vbLf & "xllcorner 0" & vbLf & "yllcorner 0" & vbLf & "cellsize 1" & vbLf & "NODATA_value -9999" & vbLf & text & vbLf)
        Return file
    End Function

    ''' <summary>An application whose map holds the given files, in order.</summary>
    Public Shared Function App(ByVal ParamArray files() As String) As MxApplication
        Dim application As New MxApplication
        For Each f In files
            CType(application.Document, MxDocument).FocusMap.AddLayer(LayerFactory.FromFile(f))
        Next
        Return application
    End Function

    Public Shared Function Layers(ByVal app As MxApplication) As List(Of ILayer)
        Dim map As IMap = CType(app.Document, MxDocument).FocusMap
        Return Enumerable.Range(0, map.LayerCount).Select(Function(i) map.Layer(i)).ToList()
    End Function

    ''' <summary>The names of the style gallery's colour ramps.</summary>
    Public Shared Function GalleryRamps() As List(Of String)
        Dim ramps As New List(Of String)
        Dim items = New ESRI.ArcGIS.Display.StyleGallery().Items("Color Ramps", "", "")
        items.Reset()
        Dim item = items.Next()
        While item IsNot Nothing
            ramps.Add(item.Name)
            item = items.Next()
        End While
        Return ramps
    End Function

    ''' <summary>Removes the settings files ColorTool keeps in the temp folder.</summary>
    Public Shared Sub ForgetSettings()
        For Each f In {"prev.ctp", "unique.ctp"}
            File.Delete(Path.Combine(Path.GetTempPath(), f))
        Next
    End Sub
End Class

''' <summary>
''' Runs ColorTool as ArcMap does (OnCreate, OnClick) on one UI thread and works its dialog through
''' its controls, a step at a time; message boxes that open meanwhile are recorded and answered.
''' </summary>
Public Class Dialog
    Private Shared ReadOnly work As New BlockingCollection(Of Action)
    Private Shared ReadOnly uiThread As Thread = StartUiThread()

    Private ReadOnly steps As New Queue(Of Action(Of Form))
    Private ReadOnly answers As New Queue(Of DialogResult)
    Private ReadOnly dialogSteps As New Queue(Of Action(Of Form))
    Public ReadOnly Messages As New List(Of String)
    Public Form As Form

    Private Shared Function StartUiThread() As Thread
        Dim t As New Thread(Sub()
                                For Each a In work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>A step done on the dialog once it is open and nothing else is.</summary>
    Public Function [Then](ByVal stepOnForm As Action(Of Form)) As Dialog
        steps.Enqueue(stepOnForm)
        Return Me
    End Function

    ''' <summary>How the next message box is answered (OK or Cancel; any other box takes its first button).</summary>
    Public Function Answer(ByVal result As DialogResult) As Dialog
        answers.Enqueue(result)
        Return Me
    End Function

    ''' <summary>A step done on the next other dialog (Add Unique Values, Copy From, ...) that opens.</summary>
    Public Function OnDialog(ByVal stepOnForm As Action(Of Form)) As Dialog
        dialogSteps.Enqueue(stepOnForm)
        Return Me
    End Function

    ''' <summary>Clicks the command; the steps must end with the dialog closed.</summary>
    Public Sub Run(ByVal app As ESRI.ArcGIS.Framework.IApplication)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        work.Add(Sub()
                     ' Mono does not fire a timer again while its Tick runs, so message boxes and
                     ' dialogs that a step opens are answered by a second timer.
                     Dim stepTimer As New System.Windows.Forms.Timer With {.Interval = 50}
                     Dim watchTimer As New System.Windows.Forms.Timer With {.Interval = 50}
                     Dim guard = Sub(tick As Action)
                                     Try
                                         tick()
                                     Catch ex As Exception
                                         If failure Is Nothing Then failure = ex
                                         CloseAll()
                                     End Try
                                 End Sub
                     AddHandler stepTimer.Tick, Sub() guard(AddressOf DoStep)
                     AddHandler watchTimer.Tick, Sub() guard(AddressOf Watch)
                     Try
                         stepTimer.Start()
                         watchTimer.Start()
                         Dim command As New ColorToolPro9.ColorTool9
                         command.OnCreate(app)
                         command.OnClick()
                     Catch ex As Exception
                         If failure Is Nothing Then failure = ex
                     Finally
                         stepTimer.Dispose()
                         watchTimer.Dispose()
                         CloseAll()
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(TimeSpan.FromSeconds(90)) Then Throw New TimeoutException("The dialog did not close")
        If failure IsNot Nothing Then Throw New Exception("Dialog step failed: " & failure.Message, failure)
        If steps.Count > 0 Then Throw New Exception(steps.Count & " steps were not done")
    End Sub

    Private Function OpenForms() As List(Of Form)
        Return Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
    End Function

    ''' <summary>Answers a message box, or does the next dialog step on another window.</summary>
    Private Sub Watch()
        Dim other As Form = OpenForms().LastOrDefault(Function(f) Not TypeOf f Is ColorToolPro9.frmColorTool)
        If other Is Nothing Then Exit Sub
        If other.GetType().Name.Contains("MessageBox") Then
            Dim text = other.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Messages.Add(other.Text & ": " & CStr(If(text Is Nothing, "", text.GetValue(other))))
            Dim wanted As DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
            Dim buttons = other.Controls.OfType(Of Button)().ToList()
            Dim button = buttons.FirstOrDefault(Function(b) b.DialogResult = wanted)
            If button Is Nothing Then button = buttons.First()
            button.PerformClick()
        Else
            If dialogSteps.Count = 0 Then Throw New Exception("Unexpected window: " & other.Text)
            dialogSteps.Dequeue()(other)
        End If
    End Sub

    ''' <summary>Does the next step on the dialog once it is the only window open.</summary>
    Private Sub DoStep()
        Dim open = OpenForms()
        Dim main As Form = open.FirstOrDefault(Function(f) TypeOf f Is ColorToolPro9.frmColorTool)
        If main Is Nothing OrElse open.Count > 1 OrElse steps.Count = 0 Then Exit Sub
        Form = main
        steps.Dequeue()(main)
    End Sub

    Private Sub CloseAll()
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToList()
            f.Close()
        Next
    End Sub

    Public Shared Function Ctl(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True).Single(), T)
    End Function

    Public Shared Function Controls(Of T As Control)(ByVal parent As Control) As IEnumerable(Of T)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) Controls(Of T)(c).Concat(If(TypeOf c Is T, {CType(c, T)}, {})))
    End Function

    Public Shared Function Items(ByVal combo As ComboBox) As List(Of String)
        Return combo.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToList()
    End Function

    Public Shared Sub Click(ByVal form As Control, ByVal button As String)
        Ctl(Of Button)(form, button).PerformClick()
    End Sub

    Public Shared Sub Choose(ByVal form As Control, ByVal combo As String, ByVal text As String)
        Dim box = Ctl(Of ComboBox)(form, combo)
        Dim index As Integer = box.Items.IndexOf(text)
        If index < 0 Then Throw New ArgumentException(text & " is not in " & combo & ": " & String.Join(", ", Items(box)))
        box.SelectedIndex = index
    End Sub
End Class
