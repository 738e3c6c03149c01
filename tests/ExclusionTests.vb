Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Display

Public Class ExclusionTests

    ''' <summary>
    ''' One value per feature, 1.0 to 20.0. TestData.Shapefile gives the feature at index i the TYPE
    ''' "T" &amp; i, so the last feature, VALUE 20, has TYPE "T19".
    ''' </summary>
    Private Shared ReadOnly OneToTwenty As Double() = Enumerable.Range(1, 20).Select(Function(i) CDbl(i)).ToArray()

    ''' <summary>
    ''' Builds one exclusion condition from a field (ComboBox7), an operator (ComboBox8) and the
    ''' value typed into the Exclusion box. Button8 then adds it to the statement that the tests
    ''' read from TextBox2.
    ''' </summary>
    Private Shared Sub AddCondition(ByVal f As Form, ByVal field As String, ByVal op As String, ByVal value As String)
        Dialog.Choose(f, "ComboBox7", field)
        Dialog.Choose(f, "ComboBox8", op)
        Dialog.Ctl(Of TextBox)(f, "Exclusion").Text = value
        Dialog.Click(f, "Button8")
    End Sub

    ''' <summary>
    ''' Equal interval, the Blues ramp and 3 classes, so the exclusion tests differ only in their
    ''' conditions.
    ''' </summary>
    Private Shared Sub EqualInterval(ByVal f As Form)
        Dialog.Choose(f, "ComboBox2", "Equal Interval")
        Dialog.Choose(f, "ComboBox3", "Light Blue-Dark Blue (Blues)")
        Dialog.Choose(f, "ComboBox5", "3")
    End Sub

    <Fact>
    Public Sub ExcludedFeaturesLeaveTheBreaksAndTheRendererDrawsThemInTheirColourAndReadsBack()
        Dim data As New TestData
        Dim app = TestData.App(data.Shapefile("parcels", "polygon", OneToTwenty), data.Shapefile("other", "polygon", {1, 2, 3}))
        Dim shownGroup As Boolean, colour As Color, statement As String = "", readBack As Object() = Nothing
        Dim dialog As New Dialog
        ' This OnDialog step answers the colour dialog that Button7 opens by clicking its OK
        ' button. The Then step runs once the dialog is the only window open again.
        dialog.OnDialog(Sub(colours) Dialog.Controls(Of Button)(colours).First(Function(b) b.Text = "OK").PerformClick()) _
              .Then(Sub(f)
                        EqualInterval(f)
                        Dialog.Ctl(Of CheckBox)(f, "CheckBox1").Checked = True
                        ' The group is checked for being both visible and enabled right after
                        ' CheckBox1 is ticked.
                        shownGroup = Dialog.Ctl(Of GroupBox)(f, "GroupBox13").Visible And Dialog.Ctl(Of GroupBox)(f, "GroupBox13").Enabled
                        ' VALUE < 5 drops features 1 to 4 and leaves 5 to 20. Equal interval then
                        ' splits the span of 15 into 3 classes of 5, which gives the minimum break
                        ' 5 and the breaks 10, 15 and 20 asserted below.
                        AddCondition(f, "VALUE", "<", "5")
                        statement = Dialog.Ctl(Of TextBox)(f, "TextBox2").Text
                        Dialog.Click(f, "Button7")
                        colour = Dialog.Ctl(Of Button)(f, "Button7").BackColor
                        Dialog.Click(f, "Button1")
                        Dialog.Choose(f, "ComboBox4", "other")
                        Dialog.Click(f, "Button9")
                        ' The box is unchecked while the other layer is selected, and parcels is
                        ' then chosen again. readBack therefore shows what is restored from
                        ' parcels' renderer, not what the controls last held.
                        Dialog.Ctl(Of CheckBox)(f, "CheckBox1").Checked = False
                        Dialog.Choose(f, "ComboBox4", "parcels")
                        readBack = {Dialog.Ctl(Of CheckBox)(f, "CheckBox1").Checked, Dialog.Ctl(Of TextBox)(f, "TextBox2").Text, Dialog.Ctl(Of Button)(f, "Button7").BackColor.ToArgb()}
                        Dialog.Click(f, "Button4")
                    End Sub).Run(app)
        Dim r As ClassBreaksRenderer = CType(TestData.Layers(app)(0), IGeoFeatureLayer).Renderer
        Assert.True(shownGroup)
        Assert.Equal("""VALUE"" < 5", statement)
        Assert.Equal(5.0, r.MinimumBreak)
        Assert.Equal({10.0, 15, 20}, Enumerable.Range(0, 3).Select(Function(i) r.Break(i)))
        Assert.Equal("""VALUE"" < 5", r.ExclusionClause)
        Assert.Equal("Exclusion", r.ExclusionLabel)
        ' The exclusion symbol's fill colour is compared as "R,G,B" with the colour picked through
        ' Button7.
        Assert.Equal(colour.R & "," & colour.G & "," & colour.B, RgbColor.Describe(CType(r.ExclusionSymbol, IFillSymbol).Color))
        Assert.Equal({True, """VALUE"" < 5", colour.ToArgb()}, readBack)
    End Sub

    <Fact>
    Public Sub TwoConditionsExcludeFeaturesMatchingEither()
        Dim data As New TestData
        Dim app = TestData.App(data.Shapefile("parcels", "polygon", OneToTwenty))
        Dim statement As String = ""
        Dim dialog As New Dialog
        dialog.Then(Sub(f)
                        EqualInterval(f)
                        Dialog.Ctl(Of CheckBox)(f, "CheckBox1").Checked = True
                        AddCondition(f, "VALUE", "<", "5")
                        ' TYPE is a text field, so its value is quoted ('T19') while the numeric 5
                        ' is not, and the two conditions are joined by OR. This excludes 1 to 4
                        ' and VALUE 20, which leaves 5 to 19: the minimum break is 5 and the top
                        ' break is 19.
                        AddCondition(f, "TYPE", "=", "T19")
                        statement = Dialog.Ctl(Of TextBox)(f, "TextBox2").Text
                        ' No Button1 is clicked here, yet a renderer is asserted below, so
                        ' Button10 applies the settings as well as closing the dialog.
                        Dialog.Click(f, "Button10")
                    End Sub).Run(app)
        Dim r As ClassBreaksRenderer = CType(TestData.Layers(app)(0), IGeoFeatureLayer).Renderer
        Assert.Equal("""VALUE"" < 5 OR ""TYPE"" = 'T19'", statement)
        Assert.Equal(5.0, r.MinimumBreak)
        Assert.Equal(19.0, r.Break(2))
    End Sub

    <Fact>
    Public Sub AStatementThatLeavesNothingOffersToClassifyWithoutIt()
        Dim data As New TestData
        Dim app = TestData.App(data.Shapefile("parcels", "polygon", OneToTwenty))
        Dim checkedAfter As Boolean = True
        Dim dialog As New Dialog
        ' The queued OK answers the message box that Button1 raises because the statement leaves
        ' no feature to classify.
        dialog.Answer(DialogResult.OK).Then(Sub(f)
                                                EqualInterval(f)
                                                Dialog.Ctl(Of CheckBox)(f, "CheckBox1").Checked = True
                                                ' The statement is typed directly rather than built
                                                ' with AddCondition. VALUE > 0 matches all twenty
                                                ' features.
                                                Dialog.Ctl(Of TextBox)(f, "TextBox2").Text = "VALUE > 0"
                                                Dialog.Click(f, "Button1")
                                                checkedAfter = Dialog.Ctl(Of CheckBox)(f, "CheckBox1").Checked
                                                Dialog.Click(f, "Button4")
                                            End Sub).Run(app)
        ' Button4 alone sets no renderer (see CancelRestoresLayerNamesAndSetsNoRenderer). This
        ' renderer therefore comes from answering OK, which unchecks the box and classifies all
        ' values: minimum break 1 and an empty exclusion clause.
        Dim r As ClassBreaksRenderer = CType(TestData.Layers(app)(0), IGeoFeatureLayer).Renderer
        Assert.Contains(dialog.Messages, Function(m) m.Contains("try again without the exclusion"))
        Assert.False(checkedAfter)
        Assert.Equal(1.0, r.MinimumBreak)
        Assert.Equal("", r.ExclusionClause)
    End Sub

End Class
