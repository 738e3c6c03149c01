Imports System.IO
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Display
Imports ColorToolPro9

Public Class ClassifyTests

    ''' <summary>Five clusters of three values: Jenks puts each cluster in a class of its own.</summary>
    Private Shared ReadOnly Clusters As Double() = {1, 2, 3, 10, 11, 12, 20, 21, 22, 30, 31, 32, 50, 51, 52}
    Private Shared ReadOnly Blues5 As String() = {"239,243,255", "189,215,231", "107,174,214", "49,130,189", "8,81,156"}

    Private Shared Sub Classify(ByVal f As Form, ByVal method As String, ByVal scheme As String, ByVal classes As String, ByVal decimals As String)
        Dialog.Choose(f, "ComboBox2", method)
        Dialog.Ctl(Of RadioButton)(f, "RadioButton5").Checked = True
        Dialog.Choose(f, "ComboBox3", scheme)
        Dialog.Choose(f, "ComboBox5", classes)
        Dialog.Choose(f, "ComboBox6", decimals)
    End Sub

    Private Shared Function Fills(ByVal r As ClassBreaksRenderer) As String()
        Return Enumerable.Range(0, r.BreakCount).Select(Function(i) RgbColor.Describe(CType(r.Symbol(i), IFillSymbol).Color)).ToArray()
    End Function

    <Fact>
    Public Sub ApplyWithNaturalBreaksGivesJenksBreaksRoundedLabelsAndTheSchemeColoursThenOkSaves()
        TestData.ForgetSettings()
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
        Assert.Equal({3.0, 12, 22, 32, 52}, Enumerable.Range(0, 5).Select(Function(i) first.Break(i)))
        Assert.Equal({" 1.0 - 3.0", " 3.1 - 12.0", " 12.1 - 22.0", " 22.1 - 32.0", " 32.1 - 52.0"}, Enumerable.Range(0, 5).Select(Function(i) first.Label(i)))
        Assert.Equal(Blues5, Fills(first))
        Assert.Equal("VALUE", first.LegendGroup(0).Heading)
        Dim flipped As ClassBreaksRenderer = layer.Renderer
        Assert.Equal(Blues5.Reverse(), Fills(flipped))
        Dim saved = File.ReadAllLines(Path.Combine(Path.GetTempPath(), "prev.ctp"))
        Assert.Equal({"Light Blue-Dark Blue (Blues)", "Flipped", "1", "0.4", "Natural Breaks (Jenks)", "1", "5", "Seq", "VALUE", "Flip Legend", "false", "none", "none", "none"}, saved)
    End Sub

End Class
