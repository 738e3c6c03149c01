Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Display
Imports NetTopologySuite.Features
Imports NetTopologySuite.Geometries

''' <summary>
''' Drives the symbology form through its unique-value path and checks the UniqueValueRenderer it
''' leaves on a layer. Each test builds shapefiles with TestData and queues handlers for the Add
''' Unique Values windows with OnDialog. It sets the main form's controls in the Then step and runs
''' everything against the app with Run. Pick fills in and closes a window, while Values flattens a
''' renderer into value=label=colour strings so they can be compared. The assertions read back the
''' renderer, the lists a window showed and the messages the Dialog helper captured.
''' </summary>
Public Class UniqueValueTests

    ''' <summary>In the Add Unique Values window: picks every listed value, labels them, and closes it.</summary>
    Private Shared Function Pick(ByVal ParamArray labels() As String) As Action(Of Form)
        Return Sub(window)
                   ' ListBox3 holds the candidate values. Selecting all of them before Button1
                   ' gives ListBox1 one entry per value, which the label loop below indexes.
                   Dim values = Dialog.Ctl(Of ListBox)(window, "ListBox3")
                   For i As Integer = 0 To values.Items.Count - 1
                       values.SetSelected(i, True)
                   Next
                   Dialog.Click(window, "Button1")
                   ' Labels are matched by position: labels(0) goes to the first picked entry, so
                   ' with values A to D and labels Alpha to Delta, A gets Alpha. A call with no
                   ' labels skips the loop.
                   For i As Integer = 0 To labels.Length - 1
                       Dialog.Ctl(Of ListBox)(window, "ListBox1").SelectedIndex = i
                       Dialog.Ctl(Of TextBox)(window, "TextBox1").Text = labels(i)
                       Dialog.Click(window, "Button3")
                   Next
                   Dialog.Click(window, "Button4")
               End Sub
    End Function

    Private Shared Function Values(ByVal r As UniqueValueRenderer) As String()
        ' Each symbol is cast to IFillSymbol, which throws for a non-fill symbol, so this is used
        ' only with polygon layers here. For example, value A labelled Alpha in colour 102,194,165
        ' becomes "A=Alpha=102,194,165".
        Return Enumerable.Range(0, r.ValueCount).Select(Function(i) r.Value(i) & "=" & r.Label(r.Value(i)) & "=" & RgbColor.Describe(CType(r.Symbol(r.Value(i)), IFillSymbol).Color)).ToArray()
    End Function

    <Fact>
    Public Sub PickedValuesAndLabelsBecomeAUniqueValueRendererAndComeBackInTheWindow()
        Dim data As New TestData
        ' Eight features carry four TYPE values twice each, so the window should list each
        ' distinct value once. The second layer is there to switch away from zones and back.
        Dim app = TestData.App(data.Shapefile("zones", "polygon", {1, 2, 3, 4, 5, 6, 7, 8}, {"A", "B", "C", "D", "A", "B", "C", "D"}),
                               data.Shapefile("other", "polygon", {1, 2, 3}))
        Dim listed As String() = Nothing, again As String() = Nothing
        Dim dialog As New Dialog
        dialog.OnDialog(Sub(window) Dialog.Click(window, "Button4")) _
              .OnDialog(Sub(window)
                            ' The candidate list is captured before Pick changes the selection.
                            listed = Dialog.Ctl(Of ListBox)(window, "ListBox3").Items.Cast(Of String)().ToArray()
                            Pick("Alpha", "Beta", "Gamma", "Delta")(window)
                        End Sub) _
              .OnDialog(Sub(window)
                            Dim picked = Dialog.Ctl(Of ListBox)(window, "ListBox1").Items.Cast(Of String)()
                            Dim labels = Dialog.Ctl(Of ListBox)(window, "ListBox2").Items.Cast(Of String)()
                            ' Zip pairs picked values with labels by position, recording what the
                            ' window shows when it opens again after the layer switch.
                            again = picked.Zip(labels, Function(v, l) v & "=" & l).ToArray()
                            Dialog.Click(window, "Button4")
                        End Sub) _
              .Then(Sub(f)
                        Dialog.Choose(f, "ComboBox2", "Unique Values")
                        Dialog.Choose(f, "ComboBox1", "TYPE")
                        Dialog.Ctl(Of RadioButton)(f, "RadioButton6").Checked = True
                        Dialog.Choose(f, "ComboBox3", "Medium Variety (Set2)")
                        Dialog.Choose(f, "ComboBox5", "4")
                        Dialog.Click(f, "Button6")
                        Dialog.Click(f, "Button1")
                        ' Switching to other and back to zones is what the again check relies on,
                        ' since the reopened window must still hold the earlier picks.
                        Dialog.Choose(f, "ComboBox4", "other")
                        Dialog.Choose(f, "ComboBox4", "zones")
                        Dialog.Click(f, "Button6")
                        Dialog.Click(f, "Button4")
                    End Sub).Run(app)
        ' Layer 0 is zones, the first shapefile passed to App.
        Dim r As UniqueValueRenderer = CType(TestData.Layers(app)(0), IGeoFeatureLayer).Renderer
        Assert.Equal({"A", "B", "C", "D"}, listed)
        Assert.Equal("TYPE", r.Field(0))
        ' The colours follow pick order through the first four classes of the chosen scheme.
        Assert.Equal({"A=Alpha=102,194,165", "B=Beta=252,141,98", "C=Gamma=141,160,203", "D=Delta=231,138,195"}, Values(r))
        Assert.Equal({"A=Alpha", "B=Beta", "C=Gamma", "D=Delta"}, again)
    End Sub

    <Fact>
    Public Sub SwitchingToALayerWithOtherFieldsWhileUniqueValuesIsChosenListsItsValuesWithoutAMessage()
        Dim data As New TestData
        Dim roads As String = IO.Path.Combine(data.Folder, "roads.shp")
        ' Five line features, each running from (i,0) to (i+1,1), carry SPEED values 30 to 110.
        ' This layer has SPEED as its only attribute.
        NetTopologySuite.IO.Esri.Shapefile.WriteAllFeatures({30, 50, 70, 90, 110}.Select(Function(speed, i) CType(New Feature(New GeometryFactory().CreateLineString({New Coordinate(i, 0), New Coordinate(i + 1, 1)}), New AttributesTable From {{"SPEED", speed}}), IFeature)), roads)
        Dim app = TestData.App(data.Shapefile("parcels", "polygon", {1, 2, 3, 4}), roads)
        Dim listed As String() = Nothing
        Dim dialog As New Dialog
        ' The first handler keeps every value unlabelled. The second records what the roads layer
        ' offers and keeps only the first three values.
        dialog.OnDialog(Pick()) _
              .OnDialog(Sub(window)
                            Dim values = Dialog.Ctl(Of ListBox)(window, "ListBox3")
                            listed = values.Items.Cast(Of String)().ToArray()
                            For i As Integer = 0 To 2
                                values.SetSelected(i, True)
                            Next
                            Dialog.Click(window, "Button1")
                            Dialog.Click(window, "Button4")
                        End Sub) _
              .Then(Sub(f)
                        ' CODE is chosen while parcels is current, and roads has no CODE field.
                        Dialog.Choose(f, "ComboBox1", "CODE")
                        Dialog.Choose(f, "ComboBox5", "3")
                        Dialog.Choose(f, "ComboBox2", "Unique Values")
                        Dialog.Click(f, "Button1")
                        Dialog.Choose(f, "ComboBox4", "roads")
                        Dialog.Click(f, "Button1")
                        Dialog.Click(f, "Button4")
                    End Sub).Run(app)
        ' No message starting with "Add Unique Values" may appear after the switch to a layer
        ' lacking the chosen field.
        Assert.DoesNotContain(dialog.Messages, Function(m) m.StartsWith("Add Unique Values"))
        ' The values come back in numeric order; a plain text sort would have put "110" before
        ' "30".
        Assert.Equal({"30", "50", "70", "90", "110"}, listed)
        Dim r As UniqueValueRenderer = CType(TestData.Layers(app)(1), IGeoFeatureLayer).Renderer
        ' Layer 1 is roads, and it keeps only the three selected speeds.
        Assert.Equal({"30", "50", "70"}, Enumerable.Range(0, r.ValueCount).Select(Function(i) r.Value(i)))
    End Sub

    <Fact>
    Public Sub MoreValuesThanClassesReuseTheClassColours()
        Dim data As New TestData
        Dim app = TestData.App(data.Shapefile("zones", "polygon", {1, 2, 3, 4, 5}, {"A", "B", "C", "D", "E"}))
        Dim dialog As New Dialog
        ' Both Pick calls pass no labels, so each label equals its value, as the A=A entries below
        ' show.
        dialog.OnDialog(Pick()).OnDialog(Pick()).Then(Sub(f)
                                         Dialog.Choose(f, "ComboBox3", "Light Blue-Dark Blue (Blues)")
                                         Dialog.Choose(f, "ComboBox5", "3")
                                         Dialog.Choose(f, "ComboBox2", "Unique Values")
                                         Dialog.Choose(f, "ComboBox1", "TYPE")
                                         Dialog.Click(f, "Button10")
                                     End Sub).Run(app)
        Dim r As UniqueValueRenderer = CType(TestData.Layers(app)(0), IGeoFeatureLayer).Renderer
        ' With three classes and five values, the colour is the value's position modulo 3. For
        ' example, E at position 4 gives 4 mod 3 = 1, which is B's colour.
        Assert.Equal({"A=A=222,235,247", "B=B=158,202,225", "C=C=49,130,189", "D=D=222,235,247", "E=E=158,202,225"}, Values(r))
    End Sub

    <Fact>
    Public Sub FewerValuesThanClassesOffersFewerClasses()
        Dim data As New TestData
        Dim app = TestData.App(data.Shapefile("zones", "polygon", {1, 2, 3}, {"A", "B", "C"}))
        Dim dialog As New Dialog
        ' The OK answer dismisses the message that the assertion below looks for.
        dialog.OnDialog(Pick()).OnDialog(Pick()).Answer(DialogResult.OK).Then(Sub(f)
                                                                 Dialog.Choose(f, "ComboBox5", "4")
                                                                 Dialog.Choose(f, "ComboBox2", "Unique Values")
                                                                 Dialog.Choose(f, "ComboBox1", "TYPE")
                                                                 Dialog.Click(f, "Button10")
                                                             End Sub).Run(app)
        Dim r As UniqueValueRenderer = CType(TestData.Layers(app)(0), IGeoFeatureLayer).Renderer
        ' Asking for 4 classes when there are only 3 distinct values raises a message naming 3
        ' groups. The renderer still ends with one entry per value.
        Assert.Contains(dialog.Messages, Function(m) m.Contains("try again with 3 groups"))
        Assert.Equal(3, r.ValueCount)
    End Sub

End Class
