Imports System.IO
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.SystemUI
Imports ColorToolPro9

Public Class OpeningTests

    <Fact>
    Public Sub RegistrationPutsTheCommandAndToolbarInTheirCategoriesAndTakesThemOut()
        ' Both keys take the form HKEY_CLASSES_ROOT\CLSID\{guid}. The command's key is built from
        ' its ClassId constant and the toolbar's from its type's GUID.
        Dim commandKey As String = "HKEY_CLASSES_ROOT\CLSID\{" & ColorTool9.ClassId & "}"
        Dim toolbarKey As String = "HKEY_CLASSES_ROOT\CLSID\{" & GetType(VELNOMEX_Toolbar).GUID.ToString() & "}"
        ColorTool9.OnRegister(commandKey)
        VELNOMEX_Toolbar.RegisterFunction(GetType(VELNOMEX_Toolbar))
        Assert.Contains(commandKey, MxCommands.Keys)
        Assert.Contains(toolbarKey, MxCommandBars.Keys)
        ' The toolbar's ClassId constant must equal the GUID on its type, because either one may
        ' be used to build its key.
        Assert.Equal(New Guid(VELNOMEX_Toolbar.ClassId), GetType(VELNOMEX_Toolbar).GUID)

        ' Unregistering with the same keys must take each entry out of its category again.
        ColorTool9.OnUnRegister(commandKey)
        VELNOMEX_Toolbar.UnregisterFunction(GetType(VELNOMEX_Toolbar))
        Assert.DoesNotContain(commandKey, MxCommands.Keys)
        Assert.DoesNotContain(toolbarKey, MxCommandBars.Keys)
    End Sub

    <Fact>
    Public Sub TheToolbarHoldsTheColorToolCommandByItsClsid()
        Dim bar As New VELNOMEX_Toolbar
        Assert.Equal("VELNOMEX Tools", bar.Caption)
        Assert.Equal(1, bar.ItemCount)
        ' The toolbar names its single item by a CLSID string. The test looks for the one type in
        ' the assembly whose GuidAttribute matches it, so the toolbar and the command class must
        ' agree on that GUID.
        Dim clsid As New Guid(bar.ItemID(0))
        Dim commandType As Type = GetType(ColorTool9).Assembly.GetTypes().Single(Function(t) t.IsDefined(GetType(Runtime.InteropServices.GuidAttribute), False) AndAlso t.GUID = clsid)
        Dim command As ICommand = Activator.CreateInstance(commandType)
        Assert.Equal("ColorTool", command.Caption)
        Assert.Equal("VELNOMEX.GIS.Tools", command.Category)
        Assert.Equal("ColorTool", command.Tooltip)
        Assert.Equal("Runs ColorTool and classifies the data", command.Message)
        Assert.Equal("gis.agency.example_ColorTool", command.Name)
        ' A non-zero Bitmap means the command supplies an image.
        Assert.NotEqual(0, command.Bitmap)
        ' Only ArcMap's application enables it.
        command.OnCreate(New Object)
        Assert.False(command.Enabled)
        command.OnCreate(New ESRI.ArcGIS.ArcMapUI.MxApplication)
        Assert.True(command.Enabled)
    End Sub

    <Fact>
    Public Sub OpeningListsLayersWithUniqueNamesTheirFieldsAndSchemesAndWritesDefaults()
        Dim data As New TestData
        ' Both shapefiles are named parcels; the second sits in a subfolder.
        Dim app = TestData.App(data.Shapefile("parcels", "polygon", {1, 2, 3, 4, 5, 6}),
                               data.Shapefile("b/parcels", "polygon", {7, 8}))
        Dim layers As List(Of String) = Nothing, fields As List(Of String) = Nothing, schemes As List(Of String) = Nothing
        Dim namesWhileOpen As List(Of String) = Nothing
        Dim dialog As New Dialog
        dialog.Then(Sub(f)
                        layers = Dialog.Items(Dialog.Ctl(Of ComboBox)(f, "ComboBox4"))
                        fields = Dialog.Items(Dialog.Ctl(Of ComboBox)(f, "ComboBox1"))
                        schemes = Dialog.Items(Dialog.Ctl(Of ComboBox)(f, "ComboBox3"))
                        namesWhileOpen = TestData.Layers(app).Select(Function(l) l.Name).ToList()
                        Dialog.Click(f, "Button4")
                    End Sub).Run(app)

        ' While the dialog is open, the second layer is listed as "parcels " with a trailing
        ' space. The map's own layer names are changed to match, so each listed name picks out
        ' exactly one layer.
        Assert.Equal({"parcels", "parcels "}, layers)
        Assert.Equal(layers, namesWhileOpen)
        ' TYPE holds text and is left out; only the numeric VALUE and CODE fields are listed.
        Assert.Equal({"VALUE", "CODE"}, fields)
        Assert.Equal(18, schemes.Count)
        Assert.Contains("Light Blue-Dark Blue (Blues)", schemes)
        ' TestData's constructor deleted prev.ctp, so opening writes these eleven default lines
        ' even though the dialog is then closed with Button4.
        Assert.Equal({"Accent", "Not", "1", "0.4", "Quantiles", "2", "5", "Seq", " ", "Flip Legend", "false"},
                     File.ReadAllLines(Path.Combine(Path.GetTempPath(), "prev.ctp")))
    End Sub

    <Fact>
    Public Sub CancelRestoresLayerNamesAndSetsNoRenderer()
        Dim data As New TestData
        ' Two line layers that share the name roads, so opening renames one of them.
        Dim app = TestData.App(data.Shapefile("roads", "line", {1, 2, 3}), data.Shapefile("b/roads", "line", {4, 5, 6}))
        Dim dialog As New Dialog
        dialog.Then(Sub(f) Dialog.Click(f, "Button4")).Run(app)
        ' Button4 closes without applying: both layers get their shared name back and neither gets
        ' a renderer.
        Assert.All(TestData.Layers(app), Sub(l)
                                             Assert.Equal("roads", l.Name)
                                             Assert.Null(CType(l, IGeoFeatureLayer).Renderer)
                                         End Sub)
        Assert.False(dialog.Form.Visible)
    End Sub

End Class
