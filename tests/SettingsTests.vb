Imports System.IO
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ColorToolPro9

Public Class SettingsTests

    ''' <summary>
    ''' Reads back six settings: method, scheme, class count, ComboBox6, and the Tags of Button3 and
    ''' Button5. The tests expect those Tags to hold the flip captions, such as "Un-Flip Ramp".
    ''' </summary>
    Private Shared Function State(ByVal f As Form) As String()
        Return {Dialog.Ctl(Of ComboBox)(f, "ComboBox2").Text, Dialog.Ctl(Of ComboBox)(f, "ComboBox3").Text, Dialog.Ctl(Of ComboBox)(f, "ComboBox5").Text,
                Dialog.Ctl(Of ComboBox)(f, "ComboBox6").Text, Dialog.Ctl(Of Button)(f, "Button3").Tag, Dialog.Ctl(Of Button)(f, "Button5").Tag}
    End Function

    ''' <summary>
    ''' RadioButton6 is checked before the scheme is chosen, and the class count is chosen last.
    ''' </summary>
    Private Shared Sub Settings(ByVal f As Form, ByVal method As String, ByVal scheme As String, ByVal classes As String)
        Dialog.Choose(f, "ComboBox2", method)
        Dialog.Ctl(Of RadioButton)(f, "RadioButton6").Checked = True
        Dialog.Choose(f, "ComboBox3", scheme)
        Dialog.Choose(f, "ComboBox5", classes)
    End Sub

    <Fact>
    Public Sub SwitchingLayersReadsEachLayersRendererBack()
        Dim data As New TestData
        ' The two layers hold the same data, so any difference read back comes from the settings
        ' applied, not from the values.
        Dim app = TestData.App(data.Shapefile("a", "polygon", {1, 2, 3, 4, 5, 6, 7, 8}), data.Shapefile("b", "polygon", {1, 2, 3, 4, 5, 6, 7, 8}))
        Dim onB As String() = Nothing, backOnA As String() = Nothing
        Dim dialog As New Dialog
        dialog.Then(Sub(f)
                        Settings(f, "Natural Breaks (Jenks)", "Medium Variety (Set2)", "4")
                        Dialog.Choose(f, "ComboBox6", "3")
                        ' Button3 flips the ramp and Button5 flips the legend, which turns their
                        ' Tags into "Un-Flip Ramp" and "Un-Flip Legend". Button1 then applies
                        ' everything to a.
                        Dialog.Click(f, "Button3")
                        Dialog.Click(f, "Button5")
                        Dialog.Click(f, "Button1")
                        Dialog.Choose(f, "ComboBox4", "b")
                        ' b has no renderer yet, and the test expects it to show the settings last
                        ' applied to a.
                        onB = State(f)
                        Settings(f, "Equal Interval", "Dark Variety (Set1)", "6")
                        Dialog.Click(f, "Button3")
                        ' b is applied with other settings. Switching back to a must then restore
                        ' a's own renderer, so backOnA equals the first settings and not b's.
                        Dialog.Click(f, "Button1")
                        Dialog.Choose(f, "ComboBox4", "a")
                        backOnA = State(f)
                        Dialog.Click(f, "Button4")
                    End Sub).Run(app)
        Dim expected = {"Natural Breaks (Jenks)", "Medium Variety (Set2)", "4", "3", "Un-Flip Ramp", "Un-Flip Legend"}
        Assert.Equal(expected, onB)
        Assert.Equal(expected, backOnA)
    End Sub

    <Fact>
    Public Sub ACustomOutlineInTheLastSettingsOpensWithoutTheColourDialogAndIsReadPastOnALineLayer()
        Dim data As New TestData
        ' A saved file whose outline is custom: colour 255,0,0 and width 1.5 sit after its third
        ' line. The default file checked in OpeningTests holds only "0.4" in that place.
        File.WriteAllLines(Path.Combine(Path.GetTempPath(), "prev.ctp"), {"Light Blue-Dark Blue (Blues)", "Not", "3", "255", "0", "0", "1.5", "Equal Interval", "2", "4", "Seq", "VALUE", "Flip Legend", "false"})
        Dim app = TestData.App(data.Shapefile("parcels", "polygon", {1, 2, 3, 4, 5, 6, 7, 8}), data.Shapefile("roads", "line", {1, 2, 3, 4, 5, 6, 7, 8}))
        Dim outline As String = Nothing, onRoads As String() = Nothing, excluding As Boolean = True
        Dim dialog As New Dialog
        dialog.Then(Sub(f)
                        ' No OnDialog step is queued, and Watch throws on any unexpected window.
                        ' Reading "Custom..." here therefore also shows that opening did not bring
                        ' up a colour dialog.
                        outline = Dialog.Ctl(Of ComboBox)(f, "ComboBox9").Text
                        ' Applies the saved settings to parcels, which gives it the red outline
                        ' checked below.
                        Dialog.Click(f, "Button1")
                        ' On the line layer the saved method, scheme and class count still come
                        ' through, and the exclusion box stays unchecked.
                        Dialog.Choose(f, "ComboBox4", "roads")
                        onRoads = State(f)
                        excluding = Dialog.Ctl(Of CheckBox)(f, "CheckBox1").Checked
                        ' Applies to roads, whose renderer must carry no exclusion.
                        Dialog.Click(f, "Button1")
                        Dialog.Click(f, "Button4")
                    End Sub).Run(app)
        Assert.Equal("Custom...", outline)
        Assert.Contains("outline 255,0,0 width 1.5", RendererText.Describe(TestData.Layers(app)(0)))
        Assert.Equal({"Equal Interval", "Light Blue-Dark Blue (Blues)", "4"}, onRoads.Take(3))
        Assert.False(excluding)
        Dim roads = RendererText.Describe(TestData.Layers(app)(1))
        Assert.StartsWith("Layer ""roads"": class breaks on VALUE, EqualInterval, 4 classes", roads)
        Assert.DoesNotContain("exclu", roads.ToLower())
        ' The last apply rewrites the file. After its first four lines come the method and the
        ' values "2" and "4"; the "4" matches the class count roads received.
        Assert.Equal({"Equal Interval", "2", "4"}, File.ReadAllLines(Path.Combine(Path.GetTempPath(), "prev.ctp")).Skip(4).Take(3))
    End Sub

    <Fact>
    Public Sub RampNamesInShortAndExtendedFormGiveTheirSettingsAndOtherNamesTheDefaults()
        Dim data As New TestData
        Dim results As New List(Of String())
        Dim dialog As New Dialog
        dialog.Then(Sub(f)
                        Dim tool As frmColorTool = f
                        ' Two ramp names in the long form and one name that matches neither. Each
                        ' is fed to processFormSettings, and the dialog state is read after it.
                        For Each name In {"CTP Custom Ramp-42tQuaY_Medium Variety (Set2)", "CTP Custom Ramp-103fDivN_Red-Grey (RdGy)", "Another Ramp"}
                            tool.processFormSettings(name, 0, Nothing)
                            results.Add(State(f).Concat({CStr(Dialog.Ctl(Of RadioButton)(f, "RadioButton6").Checked), Dialog.Ctl(Of ComboBox)(f, "ComboBox9").Text}).ToArray())
                        Next
                        Dialog.Click(f, "Button4")
                    End Sub).Run(TestData.App(data.Shapefile("p", "polygon", {1, 2, 3, 4, 5, 6})))
        ' The first name yields Set2 with 4 classes, the ramp flipped and RadioButton6 checked.
        ' The second yields Red-Grey with 10 classes and 3 in ComboBox6. The unmatched name falls
        ' back to Blues with 5 classes. The outline stays None for all three.
        Assert.Equal({"Quantiles", "Medium Variety (Set2)", "4", "2", "Un-Flip Ramp", "Flip Legend", "True", "None"}, results(0))
        Assert.Equal({"Quantiles", "Red-Grey (RdGy)", "10", "3", "Flip Ramp", "Flip Legend", "False", "None"}, results(1))
        Assert.Equal({"Quantiles", "Light Blue-Dark Blue (Blues)", "5", "2", "Flip Ramp", "Flip Legend", "False", "None"}, results(2))
    End Sub

    <Fact>
    Public Sub CopySettingsFromATemplateLayerGivesTheTargetItsSettings()
        Dim data As New TestData
        Dim app = TestData.App(data.Shapefile("template", "polygon", {1, 2, 3, 4, 5, 6, 7, 8}), data.Shapefile("target", "polygon", {1, 2, 3, 4, 5, 6, 7, 8}))
        Dim dialog As New Dialog
        ' Answers the Copy From dialog that Button2 opens. The source is picked in ListBox1 and
        ' the destination in ListBox2.
        dialog.OnDialog(Sub(copy)
                            Dialog.Ctl(Of ListBox)(copy, "ListBox1").SelectedItem = "template"
                            Dialog.Ctl(Of ListBox)(copy, "ListBox2").SelectedItem = "target"
                            Dialog.Click(copy, "Button1")
                        End Sub) _
              .Then(Sub(f)
                        Settings(f, "Equal Interval", "Medium Variety (Set2)", "4")
                        Dialog.Click(f, "Button1")
                        Dialog.Choose(f, "ComboBox4", "target")
                        ' target first gets different settings of its own, so the assertions show
                        ' that the copy replaces them. Button10 then applies and closes the
                        ' dialog.
                        Settings(f, "Quantiles", "(Accent)", "3")
                        Dialog.Click(f, "Button2")
                        Dialog.Click(f, "Button10")
                    End Sub).Run(app)
        Dim template As ClassBreaksRenderer = CType(TestData.Layers(app)(0), IGeoFeatureLayer).Renderer
        Dim target As ClassBreaksRenderer = CType(TestData.Layers(app)(1), IGeoFeatureLayer).Renderer
        ' The copy carries the template's ramp, method and break count.
        Assert.Equal(template.ColorRamp, target.ColorRamp)
        Assert.Equal("EqualInterval", Histograms.MethodName(target.Method))
        Assert.Equal(4, target.BreakCount)
    End Sub

    <Fact>
    Public Sub ALayerAddedOrRemovedBehindTheDialogIsFoundAtApply()
        Dim data As New TestData
        Dim app = TestData.App(data.Shapefile("p", "polygon", {1, 2, 3, 4, 5, 6}))
        ' Layers are added to and removed from this map while the dialog is open, so the dialog
        ' has to detect the change itself at Button1.
        Dim map = CType(app.Document, MxDocument).FocusMap
        Dim listed As List(Of String) = Nothing, afterRemoval As List(Of String) = Nothing
        Dim dialog As New Dialog
        dialog.Then(Sub(f)
                        ' The new layer arrives after the dialog has listed the map's layers.
                        ' Clicking Button1 then raises a "TOC Changed" message box, which Watch
                        ' answers with OK.
                        map.AddLayer(LayerFactory.FromFile(data.Shapefile("added", "point", {1, 2, 3})))
                        Dialog.Click(f, "Button1")
                    End Sub) _
              .Then(Sub(f)
                        ' Each Then step waits until the dialog is the only window open, so the
                        ' message box has already been answered and the list rebuilt when this
                        ' runs.
                        listed = Dialog.Items(Dialog.Ctl(Of ComboBox)(f, "ComboBox4"))
                        ' The stand-in's map has no removal of its own.
                        CType(GetType(Map).GetField("layers", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(map), List(Of ILayer)).RemoveAt(1)
                        Dialog.Click(f, "Button1")
                    End Sub) _
              .Then(Sub(f)
                        afterRemoval = Dialog.Items(Dialog.Ctl(Of ComboBox)(f, "ComboBox4"))
                        Dialog.Click(f, "Button4")
                    End Sub).Run(app)
        ' One message for each change: the addition and the removal.
        Assert.Equal(2, dialog.Messages.Where(Function(m) m.StartsWith("TOC Changed")).Count())
        Assert.Equal({"p", "added"}, listed)
        Assert.Equal({"p"}, afterRemoval)
    End Sub

    <Fact>
    Public Sub LayersOfMapsAfterAnEmptyOneAreReadAndKeepTheirRampsInTheGallery()
        Dim data As New TestData
        ' The focus map at index 0 of Maps stays empty; a and b each sit alone in the maps at
        ' indices 1 and 2.
        Dim app = TestData.App()
        Dim maps As Maps = CType(app.Document, MxDocument).Maps
        For Each file In {data.Shapefile("a", "polygon", {1, 2, 3, 4, 5, 6}), data.Shapefile("b", "polygon", {1, 2, 3, 4, 5, 6})}
            Dim map As New Map
            map.AddLayer(LayerFactory.FromFile(file))
            maps.Add(map)
        Next
        Dim fields As List(Of String) = Nothing
        Dim dialog As New Dialog
        dialog.Then(Sub(f)
                        ' The fields come from layer a in the second map, because the first map
                        ' has no layers.
                        fields = Dialog.Items(Dialog.Ctl(Of ComboBox)(f, "ComboBox1"))
                        Settings(f, "Quantiles", "Medium Variety (Set2)", "3")
                        Dialog.Click(f, "Button1")
                        Dialog.Choose(f, "ComboBox4", "b")
                        Settings(f, "Quantiles", "Dark Variety (Set1)", "3")
                        Dialog.Click(f, "Button10")
                    End Sub).Run(app)
        Assert.Equal({"VALUE", "CODE"}, fields)
        ' Both later maps must hold renderers whose ramp names are found in the style gallery.
        For Each i In {1, 2}
            Assert.Contains(CType(CType(maps(i).Layer(0), IGeoFeatureLayer).Renderer, ClassBreaksRenderer).ColorRamp, TestData.GalleryRamps())
        Next
    End Sub

    <Fact>
    Public Sub LastSettingsThatCanNeitherBeReadNorWrittenGiveTheDefaults()
        Dim data As New TestData
        Dim settings As String = Path.Combine(Path.GetTempPath(), "prev.ctp")
        ' A folder at the settings file's path makes ColorTool's reads and writes of prev.ctp
        ' fail.
        Directory.CreateDirectory(settings)
        Dim scheme As String = Nothing
        Try
            Dim dialog As New Dialog
            dialog.Then(Sub(f)
                            scheme = Dialog.Ctl(Of ComboBox)(f, "ComboBox3").Text
                            Dialog.Click(f, "Button4")
                        End Sub).Run(TestData.App(data.Grid("grid", {1, 2, 3, 4, 5, 6})))
        Finally
            ' The folder is removed in Finally, so later tests, whose TestData deletes prev.ctp as
            ' a file, find no folder at that path.
            Directory.Delete(settings)
        End Try
        ' With no readable settings, the dialog opens on the default Blues scheme.
        Assert.Equal("Light Blue-Dark Blue (Blues)", scheme)
    End Sub

    <Fact>
    Public Sub OnAnEmptyMapAddDataComesFirstAndChoosingNoneClosesTheDialog()
        Dim data As New TestData
        ' The map starts empty, so the Add Data window opens before the dialog. The OnDialog step
        ' types this shapefile's path into that window's editable combo and clicks Open.
        Dim file = data.Shapefile("chosen", "polygon", {1, 2, 3})
        Dim app = TestData.App()
        Dim titles As New List(Of String)
        Dim listed As List(Of String) = Nothing
        Dim dialog As New Dialog
        dialog.OnDialog(Sub(add)
                            titles.Add(add.Text)
                            Dialog.Controls(Of ComboBox)(add).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                            Dialog.Controls(Of Button)(add).First(Function(b) b.Text.Contains("Open")).PerformClick()
                        End Sub) _
              .Then(Sub(f)
                        listed = Dialog.Items(Dialog.Ctl(Of ComboBox)(f, "ComboBox4"))
                        Dialog.Click(f, "Button4")
                    End Sub).Run(app)
        ' Only one extra window opened, and the chosen file became the single listed layer.
        Assert.Equal({"Add Data"}, titles)
        Assert.Equal({"chosen"}, listed)

        ' In the second run Add Data is cancelled. No Then step is queued, so Run has no undone
        ' steps to report.
        Dim empty = TestData.App()
        Dim none As New Dialog
        none.OnDialog(Sub(add)
                          titles.Add(add.Text)
                          Dialog.Controls(Of Button)(add).First(Function(b) b.Text.Contains("Cancel")).PerformClick()
                      End Sub).Run(empty)
        ' Each run opened Add Data once.
        Assert.Equal(2, titles.Count)
        ' Cancelling Add Data adds no layer to the map.
        Assert.Equal(0, CType(empty.Document, MxDocument).FocusMap.LayerCount)
    End Sub

End Class
