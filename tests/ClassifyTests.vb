Imports System.IO
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Display
Imports ColorToolPro9

''' <summary>
''' Each test builds an app over shapefiles made by TestData, queues its actions on the form with
''' Dialog.Then, and runs the dialog. The form's controls are reached by their names, such as
''' ComboBox3 or Button10, so renaming a control on the form breaks these tests.
''' </summary>
Public Class ClassifyTests

    ''' <summary>Five clusters of three values: Jenks puts each cluster in a class of its own.</summary>
    Private Shared ReadOnly Clusters As Double() = {1, 2, 3, 10, 11, 12, 20, 21, 22, 30, 31, 32, 50, 51, 52}
    Private Shared ReadOnly Blues5 As String() = {"239,243,255", "189,215,231", "107,174,214", "49,130,189", "8,81,156"}

    ''' <summary>
    ''' RadioButton5 is checked before the scheme is chosen because the scheme-type radios refill
    ''' ComboBox3, as SchemeTypeFiltersTheSchemes shows. Choosing the scheme first could pick from
    ''' the wrong list. The class count and decimals are chosen after the scheme, which settles the
    ''' colours.
    ''' </summary>
    Private Shared Sub Classify(ByVal f As Form, ByVal method As String, ByVal scheme As String, ByVal classes As String, ByVal decimals As String)
        Dialog.Choose(f, "ComboBox2", method)
        Dialog.Ctl(Of RadioButton)(f, "RadioButton5").Checked = True
        Dialog.Choose(f, "ComboBox3", scheme)
        Dialog.Choose(f, "ComboBox5", classes)
        Dialog.Choose(f, "ComboBox6", decimals)
    End Sub

    ''' <summary>
    ''' Gives each class symbol's fill colour as an "r,g,b" string, in break order. It casts every
    ''' symbol to IFillSymbol, so it only suits polygon layers.
    ''' </summary>
    Private Shared Function Fills(ByVal r As ClassBreaksRenderer) As String()
        Return Enumerable.Range(0, r.BreakCount).Select(Function(i) RgbColor.Describe(CType(r.Symbol(i), IFillSymbol).Color)).ToArray()
    End Function

    ''' <summary>
    ''' Button1 applies, and the renderer it leaves on the layer is kept as first. Button3 then
    ''' flips the ramp and Button10 closes and saves. The layer ends with a second renderer whose
    ''' colours run the other way, and the settings file and the gallery reflect the flipped state.
    ''' </summary>
    <Fact>
    Public Sub ApplyWithNaturalBreaksGivesJenksBreaksRoundedLabelsAndTheSchemeColoursThenOkSaves()
        Dim data As New TestData
        Dim app = TestData.App(data.Shapefile("parcels", "polygon", Clusters))
        Dim layer As IGeoFeatureLayer = TestData.Layers(app)(0)
        Dim first As ClassBreaksRenderer = Nothing
        Dim dialog As New Dialog
        dialog.Then(Sub(f)
                        Classify(f, "Natural Breaks (Jenks)", "Light Blue-Dark Blue (Blues)", "5", "1")
                        Dialog.Click(f, "Button1")
                        first = layer.Renderer
                        Dialog.Click(f, "Button3")
                        Dialog.Click(f, "Button10")
                    End Sub).Run(app)

        Assert.Equal("VALUE", first.Field)
        Assert.Equal(1.0, first.MinimumBreak)
        ' On Clusters, Jenks puts a break at the top of each three-value cluster: 3, 12, 22, 32
        ' and 52. The minimum 1 is held apart in MinimumBreak and is not one of the Break values.
        Assert.Equal({3.0, 12, 22, 32, 52}, Enumerable.Range(0, 5).Select(Function(i) first.Break(i)))
        ' At one decimal, each label's lower bound is the previous break plus 0.1: the class above
        ' the break 3.0 starts at 3.1. The leading space is part of the label text.
        Assert.Equal({" 1.0 - 3.0", " 3.1 - 12.0", " 12.1 - 22.0", " 22.1 - 32.0", " 32.1 - 52.0"}, Enumerable.Range(0, 5).Select(Function(i) first.Label(i)))
        Assert.Equal(Blues5, Fills(first))
        Assert.Equal("VALUE", first.LegendGroup(0).Heading)
        ' The renderer read after the dialog closes is the one set by the flip, so its fills are
        ' Blues5 in reverse order.
        Dim flipped As ClassBreaksRenderer = layer.Renderer
        Assert.Equal(Blues5.Reverse(), Fills(flipped))
        ' prev.ctp in the temp folder holds one setting per line. The reopening check below reads
        ' it back in this order, so the form's save and load code must agree on the order of its
        ' lines.
        Dim saved = File.ReadAllLines(Path.Combine(Path.GetTempPath(), "prev.ctp"))
        Assert.Equal({"Light Blue-Dark Blue (Blues)", "Flipped", "1", "0.4", "Natural Breaks (Jenks)", "1", "5", "Seq", "VALUE", "Flip Legend", "false", "none", "none", "none"}, saved)
        ' The gallery keeps the ramp in use and no longer the one the first Apply saved.
        Dim ramps = TestData.GalleryRamps()
        Assert.Contains(flipped.ColorRamp, ramps)
        Assert.DoesNotContain(first.ColorRamp, ramps)
        ' The legend frame was fitted to the refreshed legend.
        Dim layout As PageLayout = CType(app.Document, MxDocument).PageLayout
        layout.Reset()
        Dim frame = layout.Next()
        ' The frame's height is compared to six places and must equal six Legend.RowHeight rows
        ' for this five-class renderer.
        Assert.Equal(6 * Legend.RowHeight, frame.Geometry.Envelope.YMax - frame.Geometry.Envelope.YMin, 6)

        ' The next opening, on a layer without a renderer, starts from the saved settings.
        Dim fresh = TestData.App(data.Shapefile("b/other", "polygon", Clusters))
        Dim shown As String() = Nothing
        Dim again As New Dialog
        again.Then(Sub(f)
                       shown = {Dialog.Ctl(Of ComboBox)(f, "ComboBox2").Text, Dialog.Ctl(Of ComboBox)(f, "ComboBox3").Text, Dialog.Ctl(Of ComboBox)(f, "ComboBox5").Text,
                                Dialog.Ctl(Of ComboBox)(f, "ComboBox6").Text, Dialog.Ctl(Of Button)(f, "Button3").Tag, Dialog.Ctl(Of ComboBox)(f, "ComboBox1").Text}
                       ' Button4 closes the dialog. The tests use it when nothing more is to be
                       ' applied, and the values shown have already been read.
                       Dialog.Click(f, "Button4")
                   End Sub).Run(fresh)
        ' Button3's Tag reading "Un-Flip Ramp" shows that the saved flipped state came back along
        ' with the method, scheme, class count, decimals and field.
        Assert.Equal({"Natural Breaks (Jenks)", "Light Blue-Dark Blue (Blues)", "5", "1", "Un-Flip Ramp", "VALUE"}, shown)
    End Sub

    <Fact>
    Public Sub QuantilesAndEqualIntervalComputeTheirBreaksFromTheLayersValues()
        Dim data As New TestData
        ' The first layer gets Quantiles and the second gets Equal Interval. Choosing "e" in
        ' ComboBox4 moves the dialog to the second layer, and Button10 applies to that layer as it
        ' closes.
        Dim app = TestData.App(data.Shapefile("q", "polygon", {1, 2, 3, 4, 5, 6, 7, 8, 9, 10}), data.Shapefile("e", "polygon", {0, 1, 2, 10, 40}))
        Dim layers = TestData.Layers(app)
        Dim dialog As New Dialog
        dialog.Then(Sub(f)
                        Classify(f, "Quantiles", "Orange-Red (OrRd)", "5", "0")
                        Dialog.Click(f, "Button1")
                        Dialog.Choose(f, "ComboBox4", "e")
                        Classify(f, "Equal Interval", "Orange-Red (OrRd)", "4", "0")
                        Dialog.Click(f, "Button10")
                    End Sub).Run(app)
        Dim q As ClassBreaksRenderer = CType(layers(0), IGeoFeatureLayer).Renderer
        Dim e As ClassBreaksRenderer = CType(layers(1), IGeoFeatureLayer).Renderer
        ' Quantiles over 1 to 10 in five classes takes index ceil(k*10/5)-1, that is 1, 3, 5, 7
        ' and 9. These give the breaks 2, 4, 6, 8 and 10, and the minimum 1 stays out of the Break
        ' list.
        Assert.Equal({2.0, 4, 6, 8, 10}, Enumerable.Range(0, q.BreakCount).Select(Function(i) q.Break(i)))
        ' Equal Interval over 0 to 40 in four classes steps by (40-0)/4 = 10. The value 10 in the
        ' data plays no part, since only the minimum and maximum are used.
        Assert.Equal({10.0, 20, 30, 40}, Enumerable.Range(0, e.BreakCount).Select(Function(i) e.Break(i)))
        ' At zero decimals, each lower bound is the previous break plus 1, so 10 is followed by
        ' 11.
        Assert.Equal({" 0 - 10", " 11 - 20", " 21 - 30", " 31 - 40"}, Enumerable.Range(0, 4).Select(Function(i) e.Label(i)))
    End Sub

    <Fact>
    Public Sub SchemeTypeFiltersTheSchemes()
        Dim data As New TestData
        Dim counts As New List(Of Integer)
        Dim qualitative As List(Of String) = Nothing
        Dim dialog As New Dialog
        dialog.Then(Sub(f)
                        For Each radio In {"RadioButton5", "RadioButton6", "RadioButton7"}
                            Dialog.Ctl(Of RadioButton)(f, radio).Checked = True
                            counts.Add(Dialog.Ctl(Of ComboBox)(f, "ComboBox3").Items.Count)
                            If radio = "RadioButton6" Then qualitative = Dialog.Items(Dialog.Ctl(Of ComboBox)(f, "ComboBox3"))
                        Next
                        Dialog.Click(f, "Button4")
                    End Sub).Run(TestData.App(data.Shapefile("p", "polygon", Clusters)))
        ' RadioButton5, RadioButton6 and RadioButton7 leave 18, 8 and 9 schemes in ComboBox3. The
        ' list kept for RadioButton6 holds Set2 but not Blues.
        Assert.Equal({18, 8, 9}, counts)
        Assert.Contains("Medium Variety (Set2)", qualitative)
        Assert.DoesNotContain("Light Blue-Dark Blue (Blues)", qualitative)
    End Sub

    <Fact>
    Public Sub ACountTheNewSchemeLacksFallsBackToItsLargestAndIsFlagged()
        Dim data As New TestData
        Dim before As Integer = 0, after As Integer = 0
        Dim count As String = "", countColour As Color, noteShown As Boolean, first As Color, icon As Image = Nothing, unrated As Boolean
        Dim dialog As New Dialog
        dialog.Then(Sub(f)
                        Dialog.Ctl(Of RadioButton)(f, "RadioButton6").Checked = True
                        Dialog.Choose(f, "ComboBox3", "Light Variety (Set3)")
                        Dialog.Choose(f, "ComboBox5", "10")
                        ' Set3 accepts 10 classes, so all ten swatches Label1 to Label10 are
                        ' shown.
                        before = Enumerable.Range(1, 10).Count(Function(i) Dialog.Ctl(Of Mylabel)(f, "Label" & i).Visible)
                        ' Set2 has no 10-class ramp, so the count falls back to 8. The count box
                        ' turns pink, the note in Label14 is shown, and two swatches are hidden.
                        Dialog.Choose(f, "ComboBox3", "Medium Variety (Set2)")
                        count = Dialog.Ctl(Of ComboBox)(f, "ComboBox5").Text
                        countColour = Dialog.Ctl(Of ComboBox)(f, "ComboBox5").BackColor
                        noteShown = Dialog.Ctl(Of Label)(f, "Label14").Visible
                        after = Enumerable.Range(1, 10).Count(Function(i) Dialog.Ctl(Of Mylabel)(f, "Label" & i).Visible)
                        first = Dialog.Ctl(Of Mylabel)(f, "Label1").BackColor
                        ' Set2 puts an image in PictureBox1, while Pastel2 leaves PictureBox1 to
                        ' PictureBox6 all empty.
                        icon = Dialog.Ctl(Of PictureBox)(f, "PictureBox1").BackgroundImage
                        Dialog.Choose(f, "ComboBox3", "(Pastel2)")
                        unrated = Enumerable.Range(1, 6).All(Function(i) Dialog.Ctl(Of PictureBox)(f, "PictureBox" & i).BackgroundImage Is Nothing)
                        Dialog.Click(f, "Button4")
                    End Sub).Run(TestData.App(data.Shapefile("p", "polygon", Clusters)))
        Assert.Equal(10, before)
        Assert.Equal("8", count)
        Assert.Equal(Color.Pink, countColour)
        Assert.True(noteShown)
        Assert.Equal(8, after)
        Assert.Equal(Color.FromArgb(102, 194, 165), first)
        Assert.NotNull(icon)
        Assert.True(unrated)
    End Sub

    <Fact>
    Public Sub AFlippedLegendSortsDescendingWithItsLabelsReversed()
        Dim data As New TestData
        Dim app = TestData.App(data.Shapefile("p", "polygon", Clusters))
        Dim top As String = ""
        Dim dialog As New Dialog
        dialog.Then(Sub(f)
                        Classify(f, "Natural Breaks (Jenks)", "Light Blue-Dark Blue (Blues)", "5", "1")
                        ' Button5 flips the legend. Label11 then reads "High", the renderer sorts
                        ' descending, and the labels come in reverse order. The breaks stay
                        ' ascending, so Label(0) belongs to the highest class.
                        Dialog.Click(f, "Button5")
                        top = Dialog.Ctl(Of Label)(f, "Label11").Text
                        Dialog.Click(f, "Button10")
                    End Sub).Run(app)
        Dim r As ClassBreaksRenderer = CType(TestData.Layers(app)(0), IGeoFeatureLayer).Renderer
        Assert.Equal("High", top)
        Assert.False(r.SortClassesAscending)
        Assert.Equal({" 32.1 - 52.0", " 22.1 - 32.0", " 12.1 - 22.0", " 3.1 - 12.0", " 1.0 - 3.0"}, Enumerable.Range(0, 5).Select(Function(i) r.Label(i)))
        Assert.Equal({3.0, 12, 22, 32, 52}, Enumerable.Range(0, 5).Select(Function(i) r.Break(i)))
    End Sub

    <Fact>
    Public Sub OutlineChoicesAndWidthGoToTheSwatchBordersAndTheSymbols()
        Dim data As New TestData
        Dim app = TestData.App(data.Shapefile("p", "polygon", Clusters))
        Dim layer As IGeoFeatureLayer = TestData.Layers(app)(0)
        Dim greys As String() = Nothing, lightGrey As ClassBreaksRenderer = Nothing, custom As Integer = -1
        Dim borders As Color() = Nothing
        Dim dialog As New Dialog
        dialog.Then(Sub(f)
                        Classify(f, "Equal Interval", "Light Grey-Dark Grey (Greys)", "3", "0")
                        Dialog.Choose(f, "ComboBox9", "Contrasting Greys")
                        Dialog.Ctl(Of TextBox)(f, "TextBox1").Text = "2"
                        ' The borders are read before Apply, so the swatches must take the outline
                        ' choice as soon as ComboBox9 changes. Light classes get the dark grey
                        ' border and the darkest class gets the light one.
                        borders = Enumerable.Range(1, 3).Select(Function(i) Dialog.Ctl(Of Mylabel)(f, "Label" & i)(2)).ToArray()
                        Dialog.Click(f, "Button1")
                        Dim r As ClassBreaksRenderer = layer.Renderer
                        ' After Apply, each symbol carries the swatch border colour and the width
                        ' 2 typed into TextBox1.
                        greys = Enumerable.Range(0, 3).Select(Function(i) Symbols.Describe(r.Symbol(i))).ToArray()
                        Dialog.Choose(f, "ComboBox9", "Light Grey")
                        Dialog.Click(f, "Button1")
                        lightGrey = layer.Renderer
                        Dialog.Choose(f, "ComboBox9", "None")
                        ' Button10 applies "None" as it closes. The outline goes, but the width 2
                        ' stays on the symbol.
                        Dialog.Click(f, "Button10")
                    End Sub)
        dialog.Run(app)
        ' Greys' three classes run from light to dark: dark grey around the light one, light around the dark.
        Assert.Equal({Color.FromArgb(102, 102, 102), Color.FromArgb(102, 102, 102), Color.FromArgb(204, 204, 204)}, borders)
        Assert.Equal({"fill 240,240,240, outline 102,102,102 width 2", "fill 189,189,189, outline 102,102,102 width 2", "fill 99,99,99, outline 204,204,204 width 2"}, greys)
        Assert.Equal("fill 240,240,240, outline 211,211,211 width 2", Symbols.Describe(lightGrey.Symbol(0)))
        Assert.Equal("fill 240,240,240, outline none width 2", Symbols.Describe(CType(layer.Renderer, ClassBreaksRenderer).Symbol(0)))
    End Sub

    <Fact>
    Public Sub ASwatchDrawsItsBorderAtItsEdgesWhenOnlyPartOfItIsRepainted()
        Using swatch As New Mylabel With {.Size = New Size(20, 20)}, picture As New Bitmap(20, 20), g As Graphics = Graphics.FromImage(picture)
            swatch.borderColor = Color.Red
            ' OnPaint is protected, so it is called through reflection with a clip rectangle from
            ' (5,5) to (15,15), smaller than the 20 by 20 swatch.
            GetType(Mylabel).GetMethod("OnPaint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(swatch, {New PaintEventArgs(g, New Rectangle(5, 5, 10, 10))})
            ' Pixel (0,10) lies on the swatch's own left edge, outside the clip rectangle, and is
            ' red. Pixel (5,10) lies on the clip rectangle's left edge and is not red. Together
            ' they show that the border is drawn at the control's bounds and not at the repainted
            ' area's bounds.
            Assert.Equal(Color.Red.ToArgb(), picture.GetPixel(0, 10).ToArgb())
            Assert.NotEqual(Color.Red.ToArgb(), picture.GetPixel(5, 10).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ClickingTheOutlineColourOpensTheCustomColourDialog()
        Dim data As New TestData
        Dim choice As String = "", opened As Boolean = False
        Dim dialog As New Dialog
        ' The handler runs when the colour dialog opens. It clicks that dialog's OK button so the
        ' modal dialog returns and the test can go on.
        dialog.OnDialog(Sub(colours)
                            opened = True
                            Dialog.Controls(Of Button)(colours).First(Function(b) b.Text = "OK").PerformClick()
                        End Sub) _
              .Then(Sub(f)
                        Dim label = Dialog.Ctl(Of Label)(f, "Label16")
                        ' OnClick is protected, so the click on Label16 is raised through
                        ' reflection. ComboBox9 then reads "Custom...".
                        label.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(label, {EventArgs.Empty})
                        choice = Dialog.Ctl(Of ComboBox)(f, "ComboBox9").Text
                        Dialog.Click(f, "Button4")
                    End Sub).Run(TestData.App(data.Shapefile("p", "polygon", Clusters)))
        Assert.True(opened)
        Assert.Equal("Custom...", choice)
    End Sub

    <Fact>
    Public Sub LinesAndPointsGetTheirSymbolsAndAnotherGeometryTypeWarnsFirst()
        Dim data As New TestData
        Dim app = TestData.App(data.Shapefile("roads", "line", Clusters), data.Shapefile("wells", "point", Clusters), data.Shapefile("multi", "multipoint", Clusters))
        Dim dialog As New Dialog
        ' The Cancel answer goes to the warning raised for the multipoint layer. That layer
        ' therefore keeps no renderer, and the warning's text names its geometry type.
        dialog.Answer(DialogResult.Cancel).Then(Sub(f)
                                                   Classify(f, "Equal Interval", "Light Blue-Dark Blue (Blues)", "3", "0")
                                                   Dialog.Click(f, "Button1")
                                                   Dialog.Choose(f, "ComboBox4", "wells")
                                                   Classify(f, "Equal Interval", "Light Blue-Dark Blue (Blues)", "3", "0")
                                                   Dialog.Choose(f, "ComboBox9", "Black")
                                                   Dialog.Click(f, "Button1")
                                                   Dialog.Choose(f, "ComboBox4", "multi")
                                                   Dialog.Click(f, "Button1")
                                                   Dialog.Click(f, "Button4")
                                               End Sub).Run(app)
        Dim layers = TestData.Layers(app)
        ' A line symbol carries only its colour and the 0.4 width. The first class of the
        ' three-class Blues ramp gives its colour.
        Assert.Equal("line 222,235,247 width 0.4", Symbols.Describe(CType(CType(layers(0), IGeoFeatureLayer).Renderer, ClassBreaksRenderer).Symbol(0)))
        ' The marker's black outline comes from choosing "Black" in ComboBox9 before this layer
        ' was applied.
        Assert.Equal("marker 222,235,247, outline 0,0,0 width 0.4", Symbols.Describe(CType(CType(layers(1), IGeoFeatureLayer).Renderer, ClassBreaksRenderer).Symbol(0)))
        Assert.Null(CType(layers(2), IGeoFeatureLayer).Renderer)
        Assert.Contains(dialog.Messages, Function(m) m.Contains("esriGeometryMultipoint"))
    End Sub

    <Fact>
    Public Sub TooFewDistinctValuesOffersFewerClasses()
        Dim data As New TestData
        Dim app = TestData.App(data.Shapefile("p", "polygon", {1, 1, 2, 2, 3, 3}))
        Dim dialog As New Dialog
        ' The values 1,1,2,2,3,3 have only three distinct values. Two OK answers take the messages
        ' that suggest 4 groups and then 3 groups.
        dialog.Answer(DialogResult.OK).Answer(DialogResult.OK).Then(Sub(f)
                                                                        Classify(f, "Natural Breaks (Jenks)", "Light Blue-Dark Blue (Blues)", "5", "0")
                                                                        Dialog.Click(f, "Button10")
                                                                    End Sub).Run(app)
        Dim r As ClassBreaksRenderer = CType(TestData.Layers(app)(0), IGeoFeatureLayer).Renderer
        Assert.Contains(dialog.Messages, Function(m) m.Contains("try again with 4 groups"))
        Assert.Contains(dialog.Messages, Function(m) m.Contains("try again with 3 groups"))
        ' With three classes over 1, 2 and 3, the stub's natural breaks give 1, 1, 2 and 3. The
        ' minimum 1 is held apart, which leaves the breaks 1, 2 and 3.
        Assert.Equal({1.0, 2, 3}, Enumerable.Range(0, r.BreakCount).Select(Function(i) r.Break(i)))
    End Sub

    <Fact>
    Public Sub LabelsRoundHalfUpAndPadTheirDecimals()
        Dim form As New frmColorTool
        ' RoundAdv rounds a half up by magnitude, so negatives go away from zero: -0.96 at one
        ' decimal gives -1.0. With the decimals left out, it rounds to a whole number, so 2.7
        ' gives 3.
        Assert.Equal(2.34, form.RoundAdv(2.344, 2))
        Assert.Equal(1.0, form.RoundAdv(0.96, 1))
        Assert.Equal(3.0, form.RoundAdv(2.7))
        Assert.Equal(12.0, form.RoundAdv(12))
        Assert.Equal(-3.0, form.RoundAdv(-2.96, 1))
        Assert.Equal(-1.0, form.RoundAdv(-0.96, 1))
        ' addzeros pads the decimal part to the given count and adds the point when there is none.
        ' It keeps a leading space, and it never cuts digits: "2.345" asked for one decimal comes
        ' back unchanged.
        Assert.Equal("3.100", form.addzeros("3.1", 3))
        Assert.Equal(" 7.00", form.addzeros(" 7", 2))
        Assert.Equal("7", form.addzeros("7", 0))
        Assert.Equal("2.345", form.addzeros("2.345", 1))
    End Sub

End Class
