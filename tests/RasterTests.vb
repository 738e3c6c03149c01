Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Display

Public Class RasterTests

    ''' <summary>
    ''' Eleven cells in one row. The two Nothing entries are written as the NODATA value -9999, so
    ''' the classified values run from 0 to 8.
    ''' </summary>
    Private Shared ReadOnly Cells As Double?() = {0, 1, 2, Nothing, 3, 4, 5, 6, 7, 8, Nothing}

    ''' <summary>
    ''' Reads the renderer of the layer at the given index, taken as a raster layer.
    ''' </summary>
    Private Shared Function Renderer(ByVal app As ESRI.ArcGIS.ArcMapUI.MxApplication, ByVal index As Integer) As RasterClassifyColorRampRenderer
        Return CType(TestData.Layers(app)(index), IRasterLayer).Renderer
    End Function

    ''' <summary>
    ''' Collects one entry per class, for indices 0 to ClassCount - 1.
    ''' </summary>
    Private Shared Function Column(Of T)(ByVal r As RasterClassifyColorRampRenderer, ByVal f As Func(Of Integer, T)) As T()
        Return Enumerable.Range(0, r.ClassCount).Select(f).ToArray()
    End Function

    <Fact>
    Public Sub AGridIsClassifiedIntoARasterRendererThatReadsBackWithItsLegendFlipped()
        Dim data As New TestData
        Dim app = TestData.App(data.Grid("grid", Cells), data.Shapefile("parcels", "polygon", {1, 2, 3}))
        Dim fields As List(Of String) = Nothing, methods As List(Of String) = Nothing
        Dim ascending As RasterClassifyColorRampRenderer = Nothing
        Dim readBack As Object() = Nothing
        Dim dialog As New Dialog
        dialog.Then(Sub(f)
                        fields = Dialog.Items(Dialog.Ctl(Of ComboBox)(f, "ComboBox1"))
                        methods = Dialog.Items(Dialog.Ctl(Of ComboBox)(f, "ComboBox2"))
                        Dialog.Choose(f, "ComboBox2", "Equal Interval")
                        Dialog.Choose(f, "ComboBox3", "Light Blue-Dark Blue (Blues)")
                        ' Equal interval over 0 to 8 in 4 classes gives a width of 2, hence the
                        ' breaks 2, 4, 6 and 8 and the labels "0 - 2" to "6 - 8".
                        Dialog.Choose(f, "ComboBox5", "4")
                        Dialog.Click(f, "Button1")
                        ' The renderer is captured before Button5 so that its ascending order can
                        ' be compared with the flipped one.
                        ascending = Renderer(app, 0)
                        ' Button5 flips the legend, and the next Button1 applies it again. That
                        ' replaces the layer's renderer with one whose classes sort descending.
                        Dialog.Click(f, "Button5")
                        Dialog.Click(f, "Button1")
                        ' The controls are changed while parcels is selected. Coming back to
                        ' grid.asc must show the grid's own renderer: equal interval, Blues, 4
                        ' classes and the legend button's Tag reading "Un-Flip Legend".
                        Dialog.Choose(f, "ComboBox4", "parcels")
                        Dialog.Choose(f, "ComboBox2", "Quantiles")
                        Dialog.Choose(f, "ComboBox5", "3")
                        Dialog.Choose(f, "ComboBox4", "grid.asc")
                        readBack = {Dialog.Ctl(Of ComboBox)(f, "ComboBox2").Text, Dialog.Ctl(Of ComboBox)(f, "ComboBox3").Text,
                                    Dialog.Ctl(Of ComboBox)(f, "ComboBox5").Text, Dialog.Ctl(Of Button)(f, "Button5").Tag}
                        Dialog.Click(f, "Button4")
                    End Sub).Run(app)
        ' A grid offers only its Value field and no Unique Values method.
        Assert.Equal({"Value"}, fields)
        Assert.DoesNotContain("Unique Values", methods)
        Assert.Equal({2.0, 4, 6, 8}, Column(ascending, Function(i) ascending.Break(i)))
        Assert.Equal({"0 - 2", "2 - 4", "4 - 6", "6 - 8"}, Column(ascending, Function(i) ascending.Label(i)))
        Assert.Equal({"239,243,255", "189,215,231", "107,174,214", "33,113,181"}, Column(ascending, Function(i) RgbColor.Describe(CType(ascending.Symbol(i), IFillSymbol).Color)))
        Dim flipped = Renderer(app, 0)
        Assert.False(flipped.SortClassesAscending)
        Assert.Equal({"6 - 8", "4 - 6", "2 - 4", "0 - 2"}, Column(flipped, Function(i) flipped.Label(i)))
        Assert.Equal({"Equal Interval", "Light Blue-Dark Blue (Blues)", "4", "Un-Flip Legend"}, readBack)
    End Sub

    <Fact>
    Public Sub QuantilesAndNaturalBreaksClassifyTheGridsCells()
        Dim data As New TestData
        ' Grid q holds 1 to 6 plus one NODATA cell. Grid n holds three clusters: 1–3, 20–22 and
        ' 40–42.
        Dim app = TestData.App(data.Grid("q", {1, 2, 3, 4, 5, 6, Nothing}), data.Grid("n", {1, 2, 3, 20, 21, 22, 40, 41, 42}))
        ' A layer renamed in the table of contents still finds its grid.
        TestData.Layers(app)(1).Name = "Elevation"
        Dim dialog As New Dialog
        dialog.Then(Sub(f)
                        ' Quantiles on six values in 3 classes puts two values in each class, so
                        ' the breaks are 2, 4 and 6.
                        Dialog.Choose(f, "ComboBox2", "Quantiles")
                        Dialog.Choose(f, "ComboBox5", "3")
                        Dialog.Click(f, "Button1")
                        Dialog.Choose(f, "ComboBox4", "Elevation")
                        ' Natural breaks splits n at the gaps between its clusters, so each break
                        ' is the top of a cluster: 3, 22 and 42. Button10 applies this second
                        ' layer and closes the dialog.
                        Dialog.Choose(f, "ComboBox2", "Natural Breaks (Jenks)")
                        Dialog.Choose(f, "ComboBox5", "3")
                        Dialog.Click(f, "Button10")
                    End Sub).Run(app)
        Dim q = Renderer(app, 0), n = Renderer(app, 1)
        ' MethodName turns the renderer's classification method into the name compared here.
        Assert.Equal("Quantile", Histograms.MethodName(q.ClassificationMethod))
        Assert.Equal({2.0, 4, 6}, Column(q, Function(i) q.Break(i)))
        Assert.Equal("NaturalBreaks", Histograms.MethodName(n.ClassificationMethod))
        Assert.Equal({3.0, 22, 42}, Column(n, Function(i) n.Break(i)))
    End Sub

End Class
