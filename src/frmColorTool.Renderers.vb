Imports System.Configuration
Imports System.Xml.XPath
Imports System.IO
Imports System.Configuration.Install ' this will allow us to acess variables for installation

Imports ESRI.ArcGIS
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.CatalogUI
Imports ESRI.ArcGIS.ArcCatalogUI
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.DataSourcesFile
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.DataSourcesGDB
Imports ESRI.ArcGIS.Catalog
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.CartoUI
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.DataSourcesRaster

Partial Public Class frmColorTool
    Inherits System.Windows.Forms.Form

    '***************  Global Variables  ***********************

    Friend WithEvents Exclusion As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Applies the chosen classification to the selected layer. It then scans every layer of every
    ''' map for the ramp name its renderer uses and passes that list on.
    ''' </summary>
    Public Sub RendererPicker(ByVal classes As Integer, ByVal HeaderName As String, ByVal ExclusionValue As String, ByVal ExclusionText As String, ByVal pcolor As IRgbColor)
        'this sub cycles through every open map and adds the current color ramp to the ramp arrays
        Dim lyr As Integer
        Dim mapIdx As Integer
        Dim pMxDoc As IMxDocument
        pMxDoc = m_app.Document
        Dim selectedMap As Integer
        Dim selectedLayer As Integer
        GetMyFrame(selectedMap, selectedLayer)
        Dim pMap As IMap
        pMap = pMxDoc.Maps.Item(selectedMap)
        Dim pLayer As ILayer

        ' VB sizes the array by its upper bound, so it holds ComboBox4.Items.Count + 1 slots.
        ' Slots run on across the maps in ComboBox4's order: a map's layers start at first.
        Dim ramps(ComboBox4.Items.Count) As String
        Dim first As Integer = 0
        Try
            pLayer = pMap.Layer(selectedLayer)
            'this part determines which kind of layer the user selects and which kind of renderer
            'the user wants and accordingly classifies the data
            If TypeOf pLayer Is FeatureLayer Then
                ' Cache the layer.
                Dim pFeatLayer As IGeoFeatureLayer
                pFeatLayer = pMap.Layer(selectedLayer)
                FeatureCBR(classes, pFeatLayer, HeaderName, ExclusionValue, ExclusionText, pcolor)
            ElseIf TypeOf pLayer Is RasterLayer Then
                Dim pRasLyr As IRasterLayer
                pRasLyr = pMap.Layer(selectedLayer)
                ' rasterClassify sets its class count to ComboBox5.SelectedIndex + 3. This ramp
                ' has enough colours only if item i of ComboBox5 reads i + 3, e.g. index 2 must
                ' read "5".
                pRasLyr.Renderer = rasterClassify(pRasLyr, createRamp(CInt(ComboBox5.Text), New ClassBreaksRenderer, "raster"))
            End If
        Catch ex As Exception
            ' If applying the renderer fails, no ramps are collected and the view isn't refreshed.
            Exit Sub
        End Try

        Try
            For mapIdx = 0 To pMxDoc.Maps.Count - 1
                pMap = pMxDoc.Maps.Item(mapIdx)
                For lyr = 0 To pMap.LayerCount - 1
                    Try
                        'this part finds the correct ramp in the toolbox for each kind of layer and renderer
                        If TypeOf pMap.Layer(lyr) Is FeatureLayer Then
                            Dim pGFLayer As IGeoFeatureLayer
                            Dim pClassBreaks As IClassBreaksUIProperties
                            Dim pUVR As IUniqueValueRenderer
                            Try
                                pGFLayer = pMap.Layer(lyr)
                                If Not pGFLayer.Renderer Is Nothing Then
                                    If TypeOf pGFLayer.Renderer Is ClassBreaksRenderer Then
                                        pClassBreaks = pGFLayer.Renderer
                                        ramps(first + lyr) = pClassBreaks.ColorRamp
                                    ElseIf TypeOf pGFLayer.Renderer Is UniqueValueRenderer Then
                                        pUVR = pGFLayer.Renderer
                                        ramps(first + lyr) = pUVR.ColorScheme
                                    End If
                                Else
                                    ' This throw is caught just below, so a layer without a
                                    ' renderer leaves its slot Nothing rather than "none".
                                    Throw New SystemException("The layer has no renderer")
                                End If
                            Catch ex As Exception
                            End Try
                        ElseIf TypeOf pMap.Layer(lyr) Is RasterLayer Then
                            Try
                                Dim pRasLayer As IRasterLayer
                                Dim pRasRenderer As IRasterRenderer
                                Dim pRasClassRen As IRasterClassifyColorRampRenderer
                                Dim pRasClassUIProps As IRasterClassifyUIProperties
                                Dim pRasStretchRen As IRasterStretchColorRampRenderer
                                Dim pRasColorRampProps As IRasterRendererColorRamp
                                pRasLayer = pMap.Layer(lyr)
                                If Not pRasLayer.Renderer Is Nothing Then
                                    pRasRenderer = pRasLayer.Renderer
                                    If TypeOf pRasRenderer Is IRasterClassifyColorRampRenderer Then
                                        pRasClassRen = pRasRenderer
                                        pRasClassUIProps = pRasClassRen
                                        ramps(first + lyr) = pRasClassUIProps.ColorRamp
                                    ElseIf TypeOf pRasRenderer Is IRasterStretchColorRampRenderer Then
                                        pRasStretchRen = pRasRenderer
                                        pRasColorRampProps = pRasStretchRen
                                        ramps(first + lyr) = pRasColorRampProps.ColorRamp.Name
                                    ElseIf TypeOf pRasRenderer Is IRasterUniqueValueRenderer Then
                                    End If
                                Else
                                    Throw New SystemException("The Layer has no renderer")
                                End If
                            Catch ex As Exception
                            End Try
                        Else
                            ' Layers that are neither feature nor raster layers are marked "none".
                            ramps(first + lyr) = "none"
                        End If
                    Catch ex As Exception
                        ramps(first + lyr) = "none"
                    End Try
                Next
                first += pMap.LayerCount
            Next
            ' This runs only after every map has been scanned, so it receives every ramp name
            ' gathered.
            removeOldRamps(ramps)
            pMxDoc.UpdateContents()
            pMxDoc.ActiveView.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub FeatureCBR(ByVal classes As Integer, ByVal pGFLyr As IGeoFeatureLayer, ByVal HeadingName As String, ByVal ExclusionValue As String, ByVal ExclusionText As String, ByVal pcolor As IRgbColor)
        Dim shpType As String = pGFLyr.DisplayFeatureClass.ShapeType.ToString
        Dim classify As IClassifyGEN = Nothing
        Try
            ' SelectedIndex maps 0 to quantile, 1 to equal interval, 2 to natural breaks, 3 to
            ' unique values and 5 to defined interval. Index 4 returns without changing the layer.
            Select Case ComboBox2.SelectedIndex
                Case 0
                    classify = New QuantileClass 'new quantile class
                Case 1
                    classify = New EqualIntervalClass 'new equal interval class
                Case 2
                    classify = New NaturalBreaksClass 'new natural breaks class
                Case 5
                    classify = New DefinedIntervalClass 'new defined interval class
                Case 4
                    Return
                Case 3
                    UniqueValuesRender(classes, pGFLyr, HeadingName)
                    Return
            End Select
            Dim boundryClassBreaksRenderer As IClassBreaksRenderer = New ClassBreaksRenderer
            boundryClassBreaksRenderer.BreakCount = classes

            Dim ramp As IMultiPartColorRamp

            Dim ExRen As IDataExclusion = Nothing
            Try
                ' An empty exclusion value means no exclusion: ExRen stays Nothing and the
                ' histogram is unfiltered.
                If Not ExclusionValue = "" Then
                    ExRen = boundryClassBreaksRenderer
                    ' Shape types are compared by enum name, e.g. "esriGeometryPolygon". Other
                    ' types, such as multipoint, still get ExRen set, but with no clause or
                    ' symbol.
                    If shpType = "esriGeometryPolygon" Then
                        Dim fillSymbol As ISimpleFillSymbol = New SimpleFillSymbol
                        fillSymbol.Color = pcolor
                        fillSymbol.Style = esriSimpleFillStyle.esriSFSSolid
                        ' The outline and its colour are built first and then assigned: the
                        ' symbol keeps copies of what it is given.
                        Dim outline As ILineSymbol = New SimpleLineSymbol
                        Dim outlineColor As IRgbColor = New RgbColor
                        outlineColor.RGB = RGB(Label16.BackColor.R, Label16.BackColor.G, Label16.BackColor.B)
                        outline.Color = outlineColor
                        ' The text converts implicitly. A non-numeric width throws into the
                        ' exclusion message below, and classification carries on.
                        outline.Width = TextBox1.Text
                        fillSymbol.Outline = outline
                        ExRen.ExclusionClause = ExclusionValue
                        ExRen.ExclusionLabel = ExclusionText
                        ExRen.ExclusionSymbol = fillSymbol
                        ExRen.ShowExclusionClass = True
                    ElseIf shpType = "esriGeometryPolyline" Then
                        Dim polylineSymbol As SimpleLineSymbol = New SimpleLineSymbol
                        polylineSymbol.Color = pcolor
                        polylineSymbol.Style = esriSimpleLineStyle.esriSLSSolid
                        ExRen.ExclusionClause = ExclusionValue
                        ExRen.ExclusionLabel = ExclusionText
                        ExRen.ExclusionSymbol = polylineSymbol
                        ExRen.ShowExclusionClass = True
                    ElseIf shpType = "esriGeometryPoint" Then
                        Dim pointMarker As ISimpleMarkerSymbol = New SimpleMarkerSymbol
                        pointMarker.Color = pcolor
                        pointMarker.Style = esriSimpleMarkerStyle.esriSMSCircle
                        pointMarker.Outline = True
                        Dim outlineColor As IRgbColor = New RgbColor
                        outlineColor.RGB = RGB(Label16.BackColor.R, Label16.BackColor.G, Label16.BackColor.B)
                        pointMarker.OutlineColor = outlineColor
                        pointMarker.OutlineSize = TextBox1.Text
                        ExRen.ExclusionClause = ExclusionValue
                        ExRen.ExclusionLabel = ExclusionText
                        ExRen.ExclusionSymbol = pointMarker
                        ExRen.ShowExclusionClass = True
                    End If
                End If
            Catch ex As Exception
                MsgBox("Data exclusion unsuccessful!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Exclusion Error")
            End Try

            'Construct the histogram from the feature layer table.
            Dim pTable As ITable = pGFLyr
            Dim pTableHist As ITableHistogram = New TableHistogram
            pTableHist.Table = pTable
            pTableHist.Field = ComboBox1.Text
            Try
                If Not ExclusionValue = "" And Not ExRen Is Nothing Then
                    ' The exclusion filters the histogram so excluded rows don't shape the breaks.
                    pTableHist.Exclusion = ExRen
                End If
            Catch ex As Exception
            End Try
            Dim pHist As IHistogram = pTableHist


            Dim frequencies As Object = Nothing
            Dim values As Object = Nothing
            Try
                ' Create and set the histogram and the data values for the feature's shape field.
                pHist.GetHistogram(values, frequencies)
                'the classify command is performed here
                classify.Classify(values, frequencies, classes)

                'Assign the breaks to the renderer
                boundryClassBreaksRenderer.MinimumBreak = classify.ClassBreaks(0)
            Catch
                ' CheckBox1 is the exclusion switch. Clearing it and calling RendererPicker again
                ' redoes the whole layer without an exclusion.
                If CheckBox1.Checked Then
                    ' this happens when an exclusion occurs, which can make the data unable to be 
                    'classified with the given methods
                    Dim retval As Integer
                    retval = MsgBox("Unable to classify layer with selected settings," & vbCrLf & _
                    "this can result from an invalid exclusion selection." & vbCrLf & _
                    "Would you like to try again without the exclusion selection?", MsgBoxStyle.OkCancel, "Class Breaks (CB) - Unable to classify")
                    If retval = MsgBoxResult.Ok Then
                        CheckBox1.Checked = False 'turns off exclusion
                        If validateLayers() Then
                            RendererPicker(ComboBox5.Text, ComboBox1.Text, "", "", Nothing)
                        End If
                    End If
                Else ' meaning the checkbox was already turned off
                    ' ------------- class breaks classification not working --------
                    ' ---------- a little trouble shooting ------------
                    MsgBox("The field '" & ComboBox1.Text & "' created an exception with the layer '" & pGFLyr.Name & "'." & vbCrLf & "Please check the data values and join fields.", MsgBoxStyle.OkOnly, "Class Breaks (CB) - Unable to classify")
                    LayerBoxSetup()
                End If
                Exit Sub
            End Try

            ' Assign other properties to the renderer's break info array property used in the TOC
            Dim boundryBreakInfos As IClassBreaksUIProperties
            boundryBreakInfos = boundryClassBreaksRenderer
            boundryBreakInfos.ShowClassGaps = True
            boundryBreakInfos.Method = classify.ClassID
            boundryBreakInfos.Lowbreak(0) = boundryClassBreaksRenderer.MinimumBreak

            Dim boundryBreakInfosLegend As ILegendInfo
            boundryBreakInfosLegend = boundryClassBreaksRenderer
            boundryBreakInfosLegend.SymbolsAreGraduated = True

            Dim decimalPlace As Integer = Convert.ToInt32(ComboBox6.Text)
            Dim m As Integer = 0
            'this portion recalculates labels for each class so the labels are accurate
            'first label is the "upper" bound of the first class and is not included in the loop that follows
            For m = 0 To classes - 1
                ' ClassBreaks holds classes + 1 values with the minimum at index 0. So 5 classes
                ' give 6 breaks, and Break(m) takes ClassBreaks(m + 1).
                boundryClassBreaksRenderer.Break(m) = classify.ClassBreaks(m + 1)
            Next
            boundryClassBreaksRenderer.Field = ComboBox1.Text
            Dim nextClassLowerValue As String
            Dim thisClassUpperValue As String
            Dim lowerBound As Double = RoundAdv(boundryClassBreaksRenderer.MinimumBreak, decimalPlace)
            Dim upperBound As Double = RoundAdv(boundryClassBreaksRenderer.break(0), decimalPlace)
            Dim factor As Double = 1.0#
            ' Str gives a non-negative number a leading space and no leading zero, e.g. Str(0.5)
            ' is " .5". Inserting at index 1 turns that into " 0.5". Negative fractions such as
            ' "-.5" don't match and keep their form.
            If InStr(Str(lowerBound), " .") > 0 Then
                nextClassLowerValue = addzeros(Str(lowerBound).Insert(1, "0"), decimalPlace)
            Else
                nextClassLowerValue = addzeros(Str(lowerBound), decimalPlace)
            End If
            If InStr(Str(upperBound), " .") > 0 Then
                thisClassUpperValue = addzeros(Str(upperBound).Insert(1, "0"), decimalPlace)
            Else
                thisClassUpperValue = addzeros(Str(upperBound), decimalPlace)
            End If


            boundryClassBreaksRenderer.Label(0) = nextClassLowerValue & " -" & thisClassUpperValue
            boundryBreakInfos.Lowbreak(0) = classify.ClassBreaks(0)
            For m = 0 To classes - 2
                lowerBound = RoundAdv(boundryClassBreaksRenderer.break(m), decimalPlace) 'adds tiny difference to next label to make it uniform.
                upperBound = RoundAdv(boundryClassBreaksRenderer.break(m + 1), decimalPlace)
                'this part finds the number of decimal places to shift for the rounding
                Dim i As Integer
                ' This builds factor = 10 ^ -decimalPlace. With 2 places the step is 0.01, so a
                ' class ending at 1.25 is followed by one labelled from 1.26. With 0 places the
                ' step is 1.
                For i = 0 To decimalPlace - 1
                    factor *= 0.1
                Next
                lowerBound += factor
                'based on the user's selection in the second combobox of how many decimal places to display,
                'addzeros adds a zero if the value has too few decimal places
                If InStr(Str(lowerBound), " .") > 0 Then
                    nextClassLowerValue = addzeros(Str(lowerBound).Insert(1, "0"), decimalPlace)
                Else
                    nextClassLowerValue = addzeros(Str(lowerBound), decimalPlace)
                End If
                If InStr(Str(upperBound), " .") > 0 Then
                    thisClassUpperValue = addzeros(Str(upperBound).Insert(1, "0"), decimalPlace)
                Else
                    thisClassUpperValue = addzeros(Str(upperBound), decimalPlace)
                End If

                boundryClassBreaksRenderer.Label(m + 1) = nextClassLowerValue & " -" & thisClassUpperValue

                ' The low break stays the unrounded upper break of the previous class. The added
                ' step changes only the label text.
                boundryBreakInfos.LowBreak(m + 1) = boundryClassBreaksRenderer.break(m)
                ' factor must go back to 1 here because the loop above multiplies it in place.
                ' Without the reset, each later class would get a smaller step.
                factor = 1.0#
            Next

            If Button5.Tag = "Un-Flip Legend" Then
                'Unflip legend is true if the colorramp was flipped
                'it also means the box needs to be Sorted
                'The above resetting of the labels works correctly if NOT flipped

                boundryClassBreaksRenderer.SortClassesAscending = False

                ' Create an arraay of label and break values.
                Dim lowBreaks As IArray = New ESRI.ArcGIS.esriSystem.ArrayClass
                Dim labels As IArray = New ESRI.ArcGIS.esriSystem.ArrayClass
                Dim i As Integer

                ' The low breaks and the labels are both written back end to end, so labels A, B, C
                ' become C, B, A. The Break values keep their order.
                For i = 0 To classes - 1
                    lowBreaks.Add(boundryBreakInfos.LowBreak(i))
                    labels.Add(boundryClassBreaksRenderer.Label(i))
                Next

                ' Refill renderer's values using array order
                For m = 0 To classes - 1
                    boundryBreakInfos.LowBreak(m) = lowBreaks.Element(lowBreaks.Count - m - 1)

                    boundryClassBreaksRenderer.Label(m) = labels.Element(labels.Count - m - 1)
                Next

            End If

            ' try creating the ramp, if it fails, you can't make the classes you desire
            Try
                ramp = createRamp(classes, boundryClassBreaksRenderer, shpType)
            Catch ex As Exception
                ' Each retry lowers the class-count selection by one and recurses until a ramp can
                ' be built or the user cancels. The lowered choice stays selected afterwards.
                ComboBox5.SelectedIndex -= 1
                Dim returnval As Integer
                returnval = MsgBox("ColorTool was unable to create the number of classes you desired." & vbCrLf & _
                "This normally stems from few distinct values and small precision." & vbCrLf & _
                "Would you like to try again with " & ComboBox5.Text & " groups?", MsgBoxStyle.OkCancel)
                If returnval = MsgBoxResult.Ok Then
                    FeatureCBR(CInt(ComboBox5.Text), pGFLyr, HeadingName, ExclusionValue, ExclusionText, pcolor)
                End If
                Exit Sub
            End Try

            ' Set the color ramp.
            boundryBreakInfos.ColorRamp = ramp.Name
            ' Set the renderer for the active geo layer.
            pGFLyr.Renderer = boundryClassBreaksRenderer
            ' Set the legend heading name.
            boundryBreakInfosLegend.LegendGroup(0).Heading = HeadingName
        Catch ex As Exception
        End Try
    End Sub

    ' Only called when the unique values method is selected
    Private Sub UniqueValuesRender(ByVal classes As Integer, ByVal pGFLyr As IGeoFeatureLayer, ByVal HeadingName As String)
        Try
            Dim unique As New ESRI.ArcGIS.esriSystem.ArrayClass
            Dim uniqueValues As New ESRI.ArcGIS.esriSystem.ArrayClass
            Dim textLine As String = "nothing"
            Dim ramp As IMultiPartColorRamp
            Try
                'import values and renderer's from last session
                Dim sr As New StreamReader(installLocation() + "\unique.ctp")
                Do
                    textLine = sr.ReadLine()
                    ' ReadLine returns Nothing at end of file, and VB compares Nothing equal to
                    ' "". So reading stops at the first blank line or at the end. Lines come in
                    ' pairs: the first goes to unique, the second to uniqueValues.
                    If textLine = "" Then
                        Exit Do
                    End If
                    unique.Add(textLine)
                    textLine = sr.ReadLine()
                    uniqueValues.Add(textLine)
                Loop
                sr.Close()
            Catch ex As Exception
                'For the first instance when user selects this or other renderers the unique values will need to be decided
                myvalfrm.ShowDialog()
                myvalfrm.writeToFile()
                Exit Sub
            End Try

            ' Each stored unique value becomes one class, so there must be at least as many line
            ' pairs as classes.
            If unique.Count < classes Then
                ' As in FeatureCBR, the class count drops by one per retry and the lowered
                ' selection remains.
                ComboBox5.SelectedIndex -= 1
                Dim retval As Integer
                retval = MsgBox("ColorTool was unable to create the number of classes you desired." & vbCrLf & _
                "This normally stems from few distinct values and small precision." & vbCrLf & _
                "Would you like to try again with " & ComboBox5.Text & " groups?", MsgBoxStyle.OkCancel)
                If retval = MsgBoxResult.Ok Then
                    UniqueValuesRender(ComboBox5.Text, pGFLyr, HeadingName)
                End If
                Exit Sub
            End If

            Dim pUVR As IUniqueValueRenderer
            pUVR = New UniqueValueRenderer
            pUVR.FieldCount = 1
            pUVR.Field(0) = ComboBox1.Text
            ' Features whose value isn't among the listed ones get no default class.
            pUVR.UseDefaultSymbol = False
            ramp = createRamp(classes, pUVR, unique, uniqueValues, pGFLyr.DisplayFeatureClass.ShapeType.ToString)
            pUVR.ColorScheme = ramp.Name
            ' Set the renderer for the active geo layer.
            pGFLyr.Renderer = pUVR
        Catch
        End Try
    End Sub

    Public Function rasterClassify(ByVal pRLyr As IRasterLayer, ByVal ramp As IMultiPartColorRamp) As IRasterRenderer
        Try
            Dim pRDataset As IRasterDataset
            pRDataset = OpenRasterDataset(pRLyr)

            Dim brkRenderer As IRasterClassifyColorRampRenderer = New RasterClassifyColorRampRenderer
            ' E.g. selected index 2 gives 5 classes. The ramp must supply at least that many
            ' colours for the loop below.
            brkRenderer.ClassCount = ComboBox5.SelectedIndex + 3

            ' Classes sort descending unless the tag is exactly "Flip Legend". FeatureCBR instead
            ' reverses only when the tag is "Un-Flip Legend".
            If Button5.Tag <> "Flip Legend" Then
                brkRenderer.SortClassesAscending = False
            Else
                brkRenderer.SortClassesAscending = True
            End If

            Dim SFS As IFillSymbol = New SimpleFillSymbol

            Dim i As Integer
            For i = 0 To brkRenderer.ClassCount - 1
                SFS.Color = ramp.Color(i)
                brkRenderer.Symbol(i) = SFS
            Next

            Dim brkRenderInfo As IRasterClassifyUIProperties
            brkRenderInfo = brkRenderer
            brkRenderInfo.ShowClassGaps = False

            ' Every index above 2 falls back to quantile after the message.
            Select Case ComboBox2.SelectedIndex
                Case 0
                    Dim pClass As IClassifyGEN = New Quantile
                    brkRenderInfo.ClassificationMethod = pClass.ClassID
                Case 1
                    Dim pClass As IClassifyGEN = New EqualInterval
                    brkRenderInfo.ClassificationMethod = pClass.ClassID
                Case 2
                    Dim pClass As IClassifyGEN = New NaturalBreaks
                    brkRenderInfo.ClassificationMethod = pClass.ClassID
                Case Else
                    MsgBox("sorry, no UVR for rasters yet!", MsgBoxStyle.Exclamation, "whoops")
                    Dim pClass As IClassifyGEN = New Quantile
                    brkRenderInfo.ClassificationMethod = pClass.ClassID
            End Select
            Dim brkRenderLayer As IRasterRenderer
            brkRenderLayer = brkRenderer
            Dim pRaster As IRaster
            pRaster = pRDataset.CreateDefaultRaster

            brkRenderLayer.Raster = pRaster
            ' Update computes the breaks and labels from the raster, so the label swap below must
            ' come after it.
            brkRenderLayer.Update()

            If brkRenderer.SortClassesAscending = False Then
                'if not then must take labels and swap
                'then if reversed true, the break values and breaks should just work
                brkRenderer = brkRenderLayer
                Dim k As Integer
                ' CInt rounds half to even, so the bound is ClassCount / 2 - 1 rounded that way. 3
                ' classes give 0 (swap 0 and 2), 5 give 2 (k = 2 swaps the middle label with
                ' itself), and 6 give 2 (0↔5, 1↔4, 2↔3).
                For k = 0 To CInt(brkRenderer.ClassCount / 2 - 1)
                    Dim tempLab As String
                    tempLab = brkRenderer.Label(k)
                    brkRenderer.Label(k) = brkRenderer.Label(brkRenderer.ClassCount - k - 1)
                    brkRenderer.Label(brkRenderer.ClassCount - k - 1) = tempLab
                Next
            End If

            brkRenderInfo.ColorRamp = ramp.Name
            Return brkRenderLayer
        Catch ex As Exception
            ' Any failure returns Nothing rather than throwing.
            Return Nothing
        End Try
    End Function


End Class
