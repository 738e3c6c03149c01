' Builds custom colour ramps for class-break and unique-value renderers, fills those renderers
' with per-class symbols, and keeps the style gallery in step with the ramps it creates. Both
' createRamp overloads read the same form state: Button3.Tag, RadioButton5/6, ComboBox3/5/6/9,
' TextBox1 and the BackColor of each label in labelArray. From that state they form a "CTP Custom
' Ramp-" name, replace any gallery ramp of that name and add the new one. removeOldRamps later
' deletes gallery ramps with that prefix that are not in a given list. The file also opens a
' raster dataset from a layer's path, runs a standard deviation classification, and pads numbers
' with zeros.
Imports System.Object
Imports System.Windows
Imports System.Math
Imports System.Drawing.Drawing2D
Imports ColorToolPro9.SystemVariables
Imports ColorToolPro9.mxdVariables
Imports ESRI.ArcGIS.ADF
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.CartoUI
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.DataSourcesRaster

Partial Public Class frmColorTool
    Inherits System.Windows.Forms.Form

#Region "fmrColorTool.vb - I placed this region here to control what MS wants to put inside each region they develop"
    ''' <summary>
    ''' Class colours come from these labels' BackColor: class n uses element n - 1, so the array
    ''' must hold at least as many labels as the classes passed to createRamp.
    ''' </summary>
    Private labelArray() As Mylabel

    Public Function OpenRasterDataset(ByVal rLayer As IRasterLayer) As IRasterDataset
        Dim sDatasetName As String
        ' The workspace is the path up to and including the last backslash, so "folder\dem.tif"
        ' gives workspace "folder\" and dataset "dem.tif"; with no backslash the workspace is
        ' empty and the dataset name is the whole path.
        Dim sTestWorkspace As String = Mid$(rLayer.FilePath, 1, InStrRev(rLayer.FilePath, "\"))
        ' The dataset is looked up by the file name part of FilePath, so a renamed layer still
        ' finds it.
        sDatasetName = Mid$(rLayer.FilePath, InStrRev(rLayer.FilePath, "\") + 1)

        Try

            Dim pRasterWorkspace As IRasterWorkspace
            Dim pWSFactoryTest As IWorkspaceFactory = New RasterWorkspaceFactory

            ' Only a folder the raster workspace factory accepts is opened; anything else returns
            ' Nothing without trying to open the dataset.
            If pWSFactoryTest.IsWorkspace(sTestWorkspace) = True Then
                pRasterWorkspace = pWSFactoryTest.OpenFromFile(sTestWorkspace, 0)
                Return pRasterWorkspace.OpenRasterDataset(sDatasetName)
            Else
                Return Nothing
            End If

        Catch ex As Exception
            ' Any failure, including a dataset name the workspace cannot open, also yields
            ' Nothing, so callers must test the result for Nothing.
            Return Nothing
        End Try

    End Function

    Private Sub StandardDeviation(ByVal classes As Integer, ByVal pGFLyr As IGeoFeatureLayer, ByVal HeadingName As String)
        Dim PValues As Object
        Dim pCounts As Object
        Dim pRenderer As ClassBreaksRenderer = New ClassBreaksRenderer
        pRenderer.Field = HeadingName

        Dim pUIProperties As IClassBreaksUIProperties
        ' The UI properties are reached through late binding on CObj because the call is made on
        ' the object rather than a declared interface.
        pUIProperties = CObj(pRenderer).classbreaksuiproperties
        Dim pClassify As IClassify

        pClassify = New StandardDeviation
        Dim pHistogram As IHistogram
        Dim pTableHistogram As ITableHistogram
        ' The histogram is built over the layer's table for the field HeadingName, the same field
        ' given to the renderer.
        pTableHistogram = New TableHistogram
        pHistogram = pTableHistogram
        pTableHistogram.Table = pGFLyr
        pTableHistogram.field = HeadingName

        pCounts = Nothing
        ' GetHistogram fills PValues and pCounts through its ByRef arguments; both are then handed
        ' to the classifier.
        pHistogram.GetHistogram(PValues, pCounts)

        Dim pStatRes As IStatisticsResults
        Dim pDevInt As IDeviationInterval

        ' The same histogram object is read through IStatisticsResults to give the mean and
        ' standard deviation that the deviation interval needs.
        pStatRes = pHistogram
        pDevInt = pClassify

        pClassify.SetHistogramData(PValues, pCounts)
        pDevInt.Mean = pStatRes.Mean
        pDevInt.StandardDev = pStatRes.StandardDeviation
        ' An interval of 1 places the breaks one standard deviation apart around the mean.
        pDevInt.DeviationInterval = 1


        ' The break count is fixed at 5 here, whatever value classes holds.
        pClassify.Classify(5)
    End Sub

    Private Function createRamp(ByVal classes As Integer, ByRef cbr As ClassBreaksRenderer, Optional ByVal pLayerType As String = "esriGeometryPolygon") As IMultiPartColorRamp
        Dim found As Boolean
        Dim pColorRampName As String
        Dim colorRampEnumerator As IEnumStyleGalleryItem
        Dim pStyleGalleryItem As IStyleGalleryItem
        Dim pMultiColorRamp As IMultiPartColorRamp
        Dim sLine As ILineSymbol
        Dim pStyleGallery As StyleGallery
        Dim flip As String = "f"
        Dim type As String
        ' flip becomes "t" only when the tag text is exactly "Un-Flip Ramp"; it is one of the
        ' letters in the ramp name.
        If Me.Button3.Tag = "Un-Flip Ramp" Then 'assume that anything not "Un-Flip" --> "Flip"
            flip = "t"
        End If
        If Me.RadioButton5.Checked = True Then
            type = "Seq"
        ElseIf Me.RadioButton6.Checked = True Then
            type = "Qua"
        Else
            type = "Div"
        End If
        ' SelectedIndex 2 sets the "Y" letter in the name; SelectedIndex 3 later gives every
        ' outline a null colour.
        Dim outlineOption As String = "N"
        If Me.ComboBox9.SelectedIndex = 2 Then
            outlineOption = "Y"
        End If
        'for each different number of classes create a ramp
        pMultiColorRamp = New MultiPartColorRamp


        With pMultiColorRamp
            ' The name encodes the form state. For example, ComboBox5 "5", ComboBox6 "A", flipped,
            ' sequential, outline option "N", and ComboBox3 "X" give "CTP Custom Ramp-5AtSeqN_X".
            ' removeOldRamps depends on the "CTP Custom Ramp-" prefix.
            .Name = "CTP Custom Ramp" & "-" & Me.ComboBox5.Text & Me.ComboBox6.Text & flip & type & outlineOption & "_" & Me.ComboBox3.Text
            ' One part per class, so the ramp's size equals classes.
            .Size = classes
            Dim pAlgoRamp As IAlgorithmicColorRamp
            sLine = New SimpleLineSymbol
            ' The text is converted implicitly to a width; non-numeric text throws, and this
            ' overload does not catch it, so the caller receives the exception.
            sLine.Width = Me.TextBox1.Text
            sLine.Color.RGB = RGB(Drawing.Color.Black.R, Drawing.Color.Black.G, Drawing.Color.Black.B)
            Dim pRGB As IRgbColor
            pRGB = New RgbColor
            Dim i As Integer
            For i = 1 To classes
                ' A new part for each class: from and to colours are set to the same value below,
                ' so each two-step part is a single flat colour band.
                pAlgoRamp = New AlgorithmicColorRamp
                pAlgoRamp.Size = 2
                pRGB.RGB = RGB(Me.labelArray(i - 1).BackColor.R, Me.labelArray(i - 1).BackColor.G, Me.labelArray(i - 1).BackColor.B)
                pAlgoRamp.FromColor = pRGB
                pAlgoRamp.ToColor = pRGB
                pAlgoRamp.CreateRamp(Created)
                pMultiColorRamp.AddRamp(pAlgoRamp)
                Dim pOutlineRGB As IRgbColor
                Try
                    pOutlineRGB = New RgbColor
                    ' With index 3 the outline colour is NullColor, so nothing is drawn; otherwise
                    ' it comes from labelArray(i - 1)(2). A failure here is swallowed, and sLine
                    ' keeps the colour it had from the previous class.
                    If Me.ComboBox9.SelectedIndex = 3 Then 'changes exist in the ND combos
                        pOutlineRGB.NullColor = True
                    Else 'changes exist in the ND combos
                        pOutlineRGB.RGB = RGB(Me.labelArray(i - 1)(2).R, Me.labelArray(i - 1)(2).G, Me.labelArray(i - 1)(2).B)
                    End If
                    sLine.Color = pOutlineRGB
                Catch ex As Exception

                End Try
                Dim pFillSymbol As ISimpleFillSymbol
                pFillSymbol = New SimpleFillSymbol
                Dim pLineSymbol As ISimpleLineSymbol
                pLineSymbol = New SimpleLineSymbol
                Dim pPointSymbol As ISimpleMarkerSymbol
                pPointSymbol = New SimpleMarkerSymbol
                Try
                    ' Symbols are chosen by geometry type name; "raster" or any other value sets
                    ' no symbol, and a Nothing cbr also skips symbol assignment while the ramp
                    ' parts are still built.
                    If pLayerType = "esriGeometryPolygon" Then
                        pFillSymbol.Color = pRGB
                        pFillSymbol.Outline = sLine
                        If cbr IsNot Nothing Then
                            cbr.Symbol(i - 1) = pFillSymbol
                        End If
                    ElseIf pLayerType = "esriGeometryPolyline" Then
                        pLineSymbol.Color = pRGB
                        pLineSymbol.Width = sLine.Width
                        If cbr IsNot Nothing Then
                            cbr.Symbol(i - 1) = pLineSymbol
                        End If
                    ElseIf pLayerType = "esriGeometryPoint" Then
                        pPointSymbol.Color = pRGB
                        pPointSymbol.Outline = True
                        pPointSymbol.OutlineColor = sLine.Color
                        pPointSymbol.OutlineSize = sLine.Width
                        If cbr IsNot Nothing Then
                            cbr.Symbol(i - 1) = pPointSymbol
                        End If
                    ElseIf pLayerType = "raster" Then
                    Else

                    End If

                Catch ex As Exception

                End Try
            Next i
            'Throw exception if the number of ramps is not correct

            If pMultiColorRamp.NumberOfRamps <> Me.ComboBox5.Text Then
                ' The part count is compared with ComboBox5.Text converted to a number, so classes
                ' 4 with ComboBox5 showing "5" gives 4 parts and throws here, before anything
                ' reaches the gallery.
                Throw New Exception
            End If
            ' The combined ramp is created only after every part has been added.
            pMultiColorRamp.CreateRamp(Created)

            pStyleGallery = New StyleGallery
            found = False
            colorRampEnumerator = pStyleGallery.Items("Color Ramps", "", "")
            colorRampEnumerator.Reset()
            pStyleGalleryItem = colorRampEnumerator.Next
            ' The loop stops at the first name match, so each call removes at most one earlier
            ' gallery item with this name before adding the new one.
            While Not found And Not pStyleGalleryItem Is Nothing
                pColorRampName = pStyleGalleryItem.Name
                found = (pColorRampName = "CTP Custom Ramp" & "-" & Me.ComboBox5.Text & Me.ComboBox6.Text & flip & type & outlineOption & "_" & Me.ComboBox3.Text)
                If found Then pStyleGallery.RemoveItem(pStyleGalleryItem)
                pStyleGalleryItem = colorRampEnumerator.Next
            End While
            'Add a new one
            pStyleGalleryItem = New StyleGalleryItem
            ' The gallery item takes the ramp's encoded name, which lets later calls and
            ' removeOldRamps find it.
            pStyleGalleryItem.Name = pMultiColorRamp.Name
            pStyleGalleryItem.Item = pMultiColorRamp
            pStyleGallery.AddItem(pStyleGalleryItem)
        End With
        Return pMultiColorRamp
    End Function

    ''' <summary>
    ''' The default "polygon" matches none of the Select Case branches below, so callers must pass
    ''' an esriGeometry type name for values to be added to uvr.
    ''' </summary>
    Private Function createRamp(ByVal classes As Integer, ByRef uvr As UniqueValueRenderer, ByVal value As Array, ByVal name As Array, Optional ByVal pLayertype As String = "polygon") As MultiPartColorRamp
        createRamp = Nothing
        Dim found As Boolean
        Dim pColorRampName As String
        Dim colorRampEnumerator As IEnumStyleGalleryItem
        Dim pStyleGalleryItem As IStyleGalleryItem
        Dim pMultiColorRamp As IMultiPartColorRamp
        Dim sLine As ILineSymbol
        Dim pStyleGallery As StyleGallery
        Try


            Dim flip As String = "f"
            Dim type As String
            If Me.Button3.Tag = "Un-Flip Ramp" Then 'assume that anything not "Un-Flip" --> "Flip"
                flip = "t"
            End If
            If Me.RadioButton5.Checked = True Then
                type = "Seq"
            ElseIf Me.RadioButton6.Checked = True Then
                type = "Qua"
            Else
                type = "Div"
            End If
            Dim outlineOption As String = "N"
            If Me.ComboBox9.SelectedIndex = 2 Then
                outlineOption = "Y"
            End If
            'create a colorramp that has the length of the number of classes and has the class colors
            pMultiColorRamp = New MultiPartColorRamp 'multicolorramps are like normal colorramps but also have the option of different colors all put together
            With pMultiColorRamp
                .Name = "CTP Custom Ramp" & "-" & Me.ComboBox5.Text & Me.ComboBox6.Text & flip & type & outlineOption & "_" & Me.ComboBox3.Text
                ' Size follows the number of values, but the loop adds a part only for the first
                ' classes values, so the ramp holds at most classes parts.
                .Size = value.Count
                Dim pAlgoRamp As IAlgorithmicColorRamp
                sLine = New SimpleLineSymbol
                sLine.Width = Me.TextBox1.Text
                sLine.Color.RGB = RGB(Drawing.Color.Black.R, Drawing.Color.Black.G, Drawing.Color.Black.B)
                Dim pRGB As IRgbColor
                Dim k As Integer
                For k = 1 To value.Count 'go through the different classes
                    pRGB = New RgbColor
                    ' Values beyond the class count wrap around the label colours: with classes 5,
                    ' k 7 gives j = 6 Mod 5 = 1, the second label's colour. classes 0 makes Mod
                    ' divide by zero, and the outer Catch then returns Nothing.
                    If k > classes Then 'more values than classes: reuse the class colors
                        Dim j As Integer = (k - 1) Mod classes
                        pRGB.RGB = RGB(Me.labelArray(j).BackColor.R, Me.labelArray(j).BackColor.G, Me.labelArray(j).BackColor.B)
                    Else
                        pRGB.RGB = RGB(Me.labelArray(k - 1).BackColor.R, Me.labelArray(k - 1).BackColor.G, Me.labelArray(k - 1).BackColor.B)
                        pAlgoRamp = New AlgorithmicColorRamp
                        pAlgoRamp.Size = 2
                        pAlgoRamp.FromColor = pRGB
                        pAlgoRamp.ToColor = pRGB
                        pAlgoRamp.CreateRamp(Created)
                        pMultiColorRamp.AddRamp(pAlgoRamp) 'adds a new ramp to the already existing ramp
                    End If
                    Dim pOutlineRGB As IRgbColor
                    pOutlineRGB = New RgbColor
                    Try

                        ' Outline colour follows the same wrap as the fill: NullColor for index 3,
                        ' otherwise index 2 of the wrapped or direct label, with any error leaving
                        ' the previous colour in sLine.
                        If Me.ComboBox9.SelectedIndex = 3 Then 'changes exist in the ND combos
                            pOutlineRGB.NullColor = True
                        ElseIf k > classes Then 'changes exist in the ND combos

                            Dim j As Integer = (k - 1) Mod classes
                            pOutlineRGB.RGB = RGB(Me.labelArray(j)(2).R, Me.labelArray(j)(2).G, Me.labelArray(j)(2).B)
                        Else 'changes exist in the ND combos
                            pOutlineRGB.RGB = RGB(Me.labelArray(k - 1)(2).R, Me.labelArray(k - 1)(2).G, Me.labelArray(k - 1)(2).B)
                        End If
                        sLine.Color = pOutlineRGB
                    Catch ex As Exception

                    End Try
                    Try
                        If uvr IsNot Nothing Then

                            Dim pFillSymbol As ISimpleFillSymbol
                            pFillSymbol = New SimpleFillSymbol
                            Dim pLineSymbol As ISimpleLineSymbol
                            pLineSymbol = New SimpleLineSymbol
                            Dim pPointSymbol As ISimpleMarkerSymbol
                            pPointSymbol = New SimpleMarkerSymbol
                            Select Case pLayertype
                                Case "esriGeometryPolygon"
                                    pFillSymbol.Color = pRGB
                                    pFillSymbol.Outline = sLine
                                    ' Each value is added as a string with its symbol, and its
                                    ' label is taken from name at the same index, so value and
                                    ' name must line up element by element.
                                    uvr.AddValue(CType(value.Element(k - 1), String), "", pFillSymbol)
                                    uvr.Label(value.Element(k - 1)) = CStr(name.Element(k - 1))
                                Case "esriGeometryPolyline"
                                    ' Unlike the class-break overload, polyline symbols here keep
                                    ' their default width rather than taking TextBox1's width.
                                    pLineSymbol.Color = pRGB
                                    uvr.AddValue(CType(value.Element(k - 1), String), "", pLineSymbol)
                                    uvr.Label(value.Element(k - 1)) = CStr(name.Element(k - 1))
                                Case "esriGeometryPoint"
                                    pPointSymbol.Color = pRGB
                                    pPointSymbol.Outline = True
                                    pPointSymbol.OutlineColor = sLine.Color
                                    pPointSymbol.OutlineSize = sLine.Width
                                    uvr.AddValue(CType(value.Element(k - 1), String), "", pPointSymbol)
                                    uvr.Label(value.Element(k - 1)) = CStr(name.Element(k - 1))
                            End Select
                        End If

                    Catch ex As Exception
                    End Try
                Next
                pMultiColorRamp.CreateRamp(Created)
                pStyleGallery = New StyleGallery
                found = False
                colorRampEnumerator = pStyleGallery.Items("Color Ramps", "", "")
                colorRampEnumerator.Reset()
                pStyleGalleryItem = colorRampEnumerator.Next
                While Not found And Not pStyleGalleryItem Is Nothing
                    pColorRampName = pStyleGalleryItem.Name
                    found = (pColorRampName = "CTP Custom Ramp" & "-" & Me.ComboBox5.Text & Me.ComboBox6.Text & flip & type & outlineOption & "_" & Me.ComboBox3.Text)
                    If found Then pStyleGallery.RemoveItem(pStyleGalleryItem)
                    pStyleGalleryItem = colorRampEnumerator.Next
                End While
                'Add a new one
                pStyleGalleryItem = New StyleGalleryItem
                pStyleGalleryItem.Name = pMultiColorRamp.Name
                pStyleGalleryItem.Item = pMultiColorRamp
                pStyleGallery.AddItem(pStyleGalleryItem)
                ' uvr must not be Nothing here; otherwise the Catch returns Nothing even though
                ' the gallery already holds the new ramp.
                uvr.ColorScheme = pMultiColorRamp.Name
                createRamp = CType(pMultiColorRamp, MultiPartColorRamp)
            End With
        Catch ex As Exception
            ' Any error in this overload, including a bad width text, yields Nothing instead of an
            ' exception.
            createRamp = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Right-pads a numeric string with zeros up to roundval decimals. It never shortens. For
    ''' example, "3.1" with 3 gives zerosToAdd = 3 - (3 - 2) = 2, so the result is "3.100".
    ''' </summary>
    Public Function addzeros(ByVal number As String, ByVal roundval As Integer) As String
        Try
            If InStr(number, ".") <> 0 Then 'add zeros at the end if there is a decimal

                ' InStr is 1-based, so number.Length minus the dot's position is the count of
                ' digits already after the dot.
                Dim zerosToAdd As Integer = roundval - (number.Length - InStr(number, "."))
                If zerosToAdd > 0 Then
                    Do Until zerosToAdd <= 0
                        number = number & "0"
                        zerosToAdd = zerosToAdd - 1
                    Loop
                End If
                Return number
            Else
                ' A whole number first gets a dot and then goes through the decimal branch: "7"
                ' with 2 becomes "7." and then "7.00". The recursive result is assigned to the
                ' function name and returned at End Function.
                If roundval > 0 Then 'add zeros at the end if this is an integer ie if there is no decimal
                    number = number & "."
                    addzeros = addzeros(number, roundval)
                Else
                    ' With no dot and roundval 0 or less, the text comes back unchanged.
                    Return number
                End If

            End If
        Catch ex As Exception
            ' On any error the result is Nothing, not the input text.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Deletes every gallery colour ramp whose name starts with "CTP Custom Ramp-" and is not among
    ''' the first ComboBox4.Items.Count entries of master; other ramps are left alone.
    ''' </summary>
    Public Sub removeOldRamps(ByVal master As String())
        Dim found As Boolean = False
        Dim i As Integer
        Dim colorRampEnumerator As IEnumStyleGalleryItem
        Dim pStyleGalleryItem As IStyleGalleryItem
        Dim pStyleGallery As StyleGallery
        Try
            pStyleGallery = New StyleGallery
            colorRampEnumerator = pStyleGallery.Items("Color Ramps", "", "")
            colorRampEnumerator.Reset()
            pStyleGalleryItem = colorRampEnumerator.Next
            While Not pStyleGalleryItem Is Nothing

                ' The text is compared up to and including the first hyphen, so a name with no
                ' hyphen compares as an empty string and is kept.
                If Mid(pStyleGalleryItem.Name, 1, InStr(1, pStyleGalleryItem.Name, "-")) = "CTP Custom Ramp-" Then
                    ' master must have at least ComboBox4.Items.Count entries; an index past its
                    ' end throws, and the empty Catch then ends the sweep early.
                    For i = 0 To Me.ComboBox4.Items.Count - 1
                        If pStyleGalleryItem.Name = master(i) Then
                            found = True
                        End If
                    Next
                    If found = False Then
                        pStyleGallery.RemoveItem(pStyleGalleryItem)
                    End If
                End If
                pStyleGalleryItem = colorRampEnumerator.Next
                ' found is cleared after each item so that one match does not protect the items
                ' that follow.
                found = False
            End While
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
