' Fills the classification dialog's controls from the selected layer's current renderer, and falls
' back to the settings saved by the last classification on several paths. readLayerSettings finds
' the layer through GetMyFrame and branches on raster versus feature layer and on the renderer
' type. It collects the classification method, color ramp name, class count and outline color,
' then hands the ramp name, count and color to processFormSettings, which parses fields packed
' into the ramp name. recallLastClassify instead reads prev.ctp in the install folder line by
' line, calling makeDefault to recreate it when it cannot be opened or read. Across these methods,
' a pinkList entry is set True when a saved value could not be applied and its control fell back
' to a default, and False when the value was accepted.
Imports System.Math
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.Framework


Partial Public Class frmColorTool
    Inherits System.Windows.Forms.Form

#Region "variables"
    ''' <summary>
    ''' False only while this file sets ComboBox2 from code, and set back to True right after, so
    ''' code that reads it during that change can tell it was not a user choice.
    ''' </summary>
    Private displayUVRform As Boolean ' 6/27/07
#End Region

    ''' <summary>
    ''' GroupBox7 holds the outline or line settings; its caption switches between outline and line
    ''' wording by geometry, and it is disabled for raster layers. Label11 and Label12 show the
    ''' legend's two ends, and are swapped when the legend is sorted descending.
    ''' </summary>
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Reads the renderer of the layer chosen by GetMyFrame into the form. The raster and
    ''' class-breaks or unique-values feature paths end in processFormSettings. Layers with no
    ''' usable renderer use recallLastClassify instead.
    ''' </summary>
    Sub readLayerSettings()
        Dim pMap As IMap
        Dim pMxDoc As IMxDocument
        Dim pRasterLayer As IRasterLayer
        Dim pRasterClassRen As IRasterClassifyColorRampRenderer
        Dim pRasterRenderer As IRasterRenderer
        Dim pRasterClassUIProps As IRasterClassifyUIProperties

        pMxDoc = m_app.Document

        Dim rampName As String
        Dim outlineColor As IRgbColor = Nothing
        Dim outlineSymbol As ILineSymbol = Nothing
        Dim savedQuantity As Integer
        Dim layerIndex, mapIndex As Integer
        ' GetMyFrame fills both values: mapIndex indexes the map in the document, and layerIndex
        ' the layer within that map.
        GetMyFrame(mapIndex, layerIndex)
        pMap = pMxDoc.Maps.Item(mapIndex)

        ' Starts as Nothing so that a path which never finds a ramp name sends processFormSettings
        ' into its default branch.
        rampName = Nothing


        ' 4/9/08 else statement crashed for layer files
        If TypeOf pMap.Layer(layerIndex) Is RasterLayer Then

            pRasterLayer = pMap.Layer(layerIndex)

            ' Raster layers cannot be classified by unique values, so that method is removed from
            ' the list; the feature branch adds it back.
            If ComboBox2.Items.Contains("Unique Values") = True Then
                ComboBox2.Items.Remove("Unique Values")
            End If

            ' Rasters have no key field, outline or data exclusion, so those controls are disabled
            ' and the outline option is forced to none.
            ComboBox1.Enabled = False 'keyfield
            GroupBox7.Enabled = False ' outline groupbox
            ComboBox9.SelectedIndex = 3 ' none
            CheckBox1.Visible = False
            CheckBox1.Checked = False
            ComboBox6.Enabled = False ' renderField

            ' 7/22/07  added coloramp template
            Try

                ' These interface casts throw if the raster renderer is not a classify color ramp
                ' renderer, which lands in the catch below.
                pRasterRenderer = pRasterLayer.Renderer
                pRasterClassRen = pRasterRenderer
                pRasterClassUIProps = pRasterClassRen

                ' Value is the UID's GUID string; three known values are mapped to method names,
                ' and any other selects item 0 and marks pinkList(1).
                Dim thismethod As String = pRasterClassUIProps.ClassificationMethod.Value

                If thismethod = "{62144BE9-E05E-11D1-AAAE-00C04FA334B3}" Then
                    ComboBox2.Text = "Quantiles"
                    pinkList(1) = False
                ElseIf thismethod = "{62144BE1-E05E-11D1-AAAE-00C04FA334B3}" Then
                    ComboBox2.Text = "Equal Interval"
                    pinkList(1) = False
                ElseIf thismethod = "{62144BEA-E05E-11D1-AAAE-00C04FA334B3}" Then
                    ComboBox2.Text = "Natural Breaks (Jenks)"
                    pinkList(1) = False
                Else
                    ComboBox2.SelectedIndex = 0
                    pinkList(1) = True
                End If

                rampName = pRasterClassUIProps.ColorRamp

                ' Passed ByRef to processFormSettings, which replaces it with the count packed
                ' into a custom ramp name when one is found.
                savedQuantity = pRasterClassRen.ClassCount

                ' Button5's Tag records the legend direction; recallLastClassify and the
                ' unique-values path read this tag back.
                If pRasterClassRen.SortClassesAscending = True Then
                    Button5.Tag = "Flip Legend"
                    Label11.Text = "Low"
                    Label12.Text = "High"
                    Button5.ImageIndex = 1
                Else
                    Button5.Tag = "Un-Flip Legend"
                    Label11.Text = "High"
                    Label12.Text = "Low"
                    Button5.ImageIndex = 0
                End If

            Catch ex As Exception
                ' Returns so that processFormSettings is not run on partly read raster data.
                recallLastClassify()
                Return
            End Try

        ElseIf TypeOf pMap.Layer(layerIndex) Is FeatureLayer Then
            ' if string comes back empty no renderer populates UI from last use

            Dim pGFLyr As IGeoFeatureLayer
            pGFLyr = pMap.Layer(layerIndex)

            ' Checked first so that reading several feature layers in turn never adds the method
            ' twice.
            If ComboBox2.Items.Contains("Unique Values") = False Then
                ComboBox2.Items.Add("Unique Values")
            End If

            ComboBox1.Enabled = True 'keyfield
            GroupBox7.Enabled = True ' outline groupbox
            CheckBox1.Visible = True
            ComboBox6.Enabled = True ' renderField

            Try

                If pGFLyr Is Nothing = False And TypeOf pGFLyr.Renderer Is IClassBreaksRenderer Then

                    Dim mycbr As IClassBreaksRenderer
                    mycbr = pGFLyr.Renderer
                    savedQuantity = mycbr.BreakCount

                    ' ToString on the shape-type enum yields the member name, which is matched as
                    ' text here.
                    Select Case pGFLyr.DisplayFeatureClass.ShapeType.ToString
                        Case "esriGeometryPolygon"
                            Dim symbolfill As ISimpleFillSymbol
                            ' The first class's symbol stands for all classes. If it is not a
                            ' simple fill symbol the cast throws, the empty catch below swallows
                            ' it, and processFormSettings still runs.
                            symbolfill = mycbr.Symbol(0)
                            outlineSymbol = symbolfill.Outline
                            outlineColor = outlineSymbol.Color
                            TextBox1.Text = outlineSymbol.Width

                            ComboBox9.Enabled = True
                            GroupBox7.Text = "Outline Properties"

                        ' Lines have no outline, so outlineColor stays Nothing and processFormSettings
                        ' selects "none" for the outline option.
                        Case "esriGeometryPolyline"
                            Dim symbolline As ISimpleLineSymbol
                            symbolline = mycbr.Symbol(0)
                            TextBox1.Text = symbolline.Width

                            ComboBox9.SelectedIndex = 3 ' none
                            ComboBox9.Enabled = False

                            GroupBox7.Text = "Line Properties"
                        Case "esriGeometryPoint"
                            Dim symbolmarker As ISimpleMarkerSymbol
                            symbolmarker = mycbr.Symbol(0)

                            ' Markers carry an outline color and size but no line symbol, so one
                            ' is built to fill outlineColor and TextBox1 the same way as for
                            ' polygons.
                            outlineSymbol = New SimpleLineSymbol

                            outlineSymbol.Color = symbolmarker.OutlineColor
                            outlineSymbol.Width = symbolmarker.OutlineSize
                            outlineColor = outlineSymbol.Color
                            TextBox1.Text = outlineSymbol.Width

                            ComboBox9.Enabled = True 'enable for Markers
                            GroupBox7.Text = "Outline Properties"

                        Case Else
                            ' can't really do anything until someone draws something
                    End Select ' end select

                    ' 1.0.1.10
                    rampName = detectCBDetails(pGFLyr)
                    ' detectCBDetails has no catch of its own, so if it throws, these two calls
                    ' are skipped and the empty catch below takes over.
                    Call detectDataExclusion(pGFLyr)
                    Call detectLegendInfo(pGFLyr)

                ElseIf TypeOf pGFLyr.Renderer Is IUniqueValueRenderer Then

                    Dim pUVR As IUniqueValueRenderer
                    pUVR = pGFLyr.Renderer

                    ' The color scheme holds the same packed ramp name that processFormSettings
                    ' parses.
                    rampName = pUVR.ColorScheme

                    Select Case pGFLyr.DisplayFeatureClass.ShapeType.ToString

                        Case "esriGeometryPolygon"
                            Dim symbolfill2 As ISimpleFillSymbol
                            ' Uses the symbol of the first value; a renderer with no values makes
                            ' Value(0) throw into the empty catch.
                            symbolfill2 = pUVR.Symbol(pUVR.Value(0))
                            outlineSymbol = symbolfill2.Outline
                            outlineColor = outlineSymbol.Color
                            TextBox1.Text = outlineSymbol.Width

                            ComboBox9.Enabled = True
                            GroupBox7.Text = "Outline Properties"

                        Case "esriGeometryPolyline"

                            Dim symbolline2 As ISimpleLineSymbol
                            symbolline2 = pUVR.Symbol(pUVR.Value(0))

                            TextBox1.Text = symbolline2.Width

                            ComboBox9.SelectedIndex = 3 ' none
                            ComboBox9.Enabled = False

                            GroupBox7.Text = "Line Properties"
                        Case "esriGeometryPoint"

                            Dim symbolmarker2 As ISimpleMarkerSymbol
                            symbolmarker2 = pUVR.Symbol(pUVR.Value(0))
                            outlineSymbol = New SimpleLineSymbol

                            outlineSymbol.Color = symbolmarker2.OutlineColor
                            outlineSymbol.Width = symbolmarker2.OutlineSize
                            outlineColor = outlineSymbol.Color
                            TextBox1.Text = outlineSymbol.Width

                            ComboBox9.Enabled = True 'enable for Markers
                            GroupBox7.Text = "Outline Properties"

                        Case Else
                            ' can't really do anything until someone draws something
                    End Select ' end select

                    Dim valueIndex As Integer
                    Dim labels As ESRI.ArcGIS.esriSystem.Array

                    ' 10.0.1.5
                    displayUVRform = False
                    ' Selects the unique-values method while displayUVRform is False.
                    ComboBox2.SelectedIndex = 3
                    displayUVRform = True

                    ' Shows the renderer's first field; if the combo does not accept that text,
                    ' item 0 is chosen and pinkList(0) marks the fallback.
                    ComboBox1.Text = pUVR.Field(0)
                    If ComboBox1.Text <> pUVR.Field(0) Then
                        ComboBox1.SelectedIndex = 0
                        pinkList(0) = True
                    Else
                        pinkList(0) = False
                    End If

                    ' flip legend if lyerfile saves an ascending legend
                    If Button5.Tag <> "Flip Legend" Then
                        flipRamp()
                    End If

                    labels = New ESRI.ArcGIS.esriSystem.Array

                    ' Each renderer value is selected in myvalfrm, and its label is collected in
                    ' the same order; all labels are passed to myvalfrm together after the loop.
                    For valueIndex = 0 To (pUVR.ValueCount - 1)

                        myvalfrm.selectThisValue(pUVR.Value(valueIndex))

                        'add value
                        labels.Add(pUVR.Label(pUVR.Value(valueIndex)))

                    Next valueIndex

                    myvalfrm.addValues(labels)

                Else

                    ' With no class-breaks or unique-values renderer, only the geometry-dependent
                    ' controls are set before the last run's settings fill the rest.
                    Select Case pGFLyr.DisplayFeatureClass.ShapeType.ToString

                        Case "esriGeometryPolygon"
                            ComboBox9.Enabled = True
                            GroupBox7.Text = "Outline Properties"

                        Case "esriGeometryPolyline"

                            ComboBox9.SelectedIndex = 3 ' none
                            ComboBox9.Enabled = False

                            GroupBox7.Text = "Line Properties"

                        Case "esriGeometryPoint"

                            ComboBox9.Enabled = True 'enable for Markers
                            GroupBox7.Text = "Outline Properties"

                        Case Else
                            ' can't really do anything until someone draws something
                    End Select ' end select
                    recallLastClassify()

                    Exit Sub
                End If

            Catch ex As Exception
                'this could happen a lot for layers not yet classified...no problem

            End Try
        Else
            ' Layers that are neither raster nor feature layers take every setting from the last
            ' run.
            recallLastClassify()

            Exit Sub
        End If

        ' 6/27/07 : moved down
        Try
            ' Reached only after the raster branch succeeded or a feature layer had a class-breaks
            ' or unique-values renderer. rampName can still be Nothing here if the feature
            ' branch failed early.
            processFormSettings(rampName, savedQuantity, outlineColor)

        Catch ex As Exception
            recallLastClassify()
        End Try

    End Sub

#Region " detectDataExclusion "
    ''' <summary>
    ''' Shows the class-breaks renderer's data exclusion: clause into TextBox2, exclusion symbol
    ''' color onto Button7, and CheckBox1 ticked. Any failure, including a renderer that is not
    ''' class breaks, leaves CheckBox1 unticked.
    ''' </summary>
    Sub detectDataExclusion(ByVal pGFLyr As IGeoFeatureLayer)

        Try
            'Get the class breaks renderer
            Dim pCBRen As IClassBreaksRenderer
            pCBRen = pGFLyr.Renderer

            'Get the data exclusion
            Dim pDataExcl As IDataExclusion
            pDataExcl = pCBRen

            ' A non-Nothing exclusion symbol is taken as the sign that an exclusion is defined.
            If Not pDataExcl.ExclusionSymbol Is Nothing Then

                'Getting the data exclusion definition (uses a SQL-Type where clause)
                TextBox2.Text = pDataExcl.ExclusionClause

                Dim fcolor As IRgbColor = Nothing

                ' A geometry other than these three leaves fcolor Nothing, so the FromArgb line
                ' throws and the catch unticks CheckBox1.
                Select Case pGFLyr.DisplayFeatureClass.ShapeType.ToString

                    Case "esriGeometryPolygon"
                        Dim symbolDx As ISimpleFillSymbol
                        symbolDx = pDataExcl.ExclusionSymbol
                        fcolor = symbolDx.Color

                    Case "esriGeometryPolyline"
                        Dim symbolLinedx As ISimpleLineSymbol
                        symbolLinedx = pDataExcl.ExclusionSymbol
                        fcolor = symbolLinedx.Color

                    Case "esriGeometryPoint"

                        Dim symboldxMarker As ISimpleMarkerSymbol
                        symboldxMarker = pDataExcl.ExclusionSymbol
                        fcolor = symboldxMarker.Color
                End Select

                Button7.BackColor = Color.FromArgb(fcolor.Red, fcolor.Green, fcolor.Blue)

                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
                ' *No Data exclusion defined)
            End If
        Catch ex As Exception
            CheckBox1.Checked = False
            'No renderer defined in layer

        End Try

    End Sub
#End Region

#Region "detectLegendInfo"
    ''' <summary>
    ''' Sets the legend direction controls and key field from a class-breaks renderer; its empty
    ''' catch leaves any control not yet reached unchanged.
    ''' </summary>
    Sub detectLegendInfo(ByVal pGFLyr As IGeoFeatureLayer)

        Try

            Dim pCBRen As IClassBreaksRenderer
            pCBRen = pGFLyr.Renderer

            Dim pLegInfo As ILegendInfo
            pLegInfo = pGFLyr.Renderer


            If pCBRen.SortClassesAscending = True Then
                Button5.Tag = "Flip Legend"
                Label11.Text = "Low"
                Label12.Text = "High"
                Button5.ImageIndex = 1
            Else
                Button5.Tag = "Un-Flip Legend"
                Label11.Text = "High"
                Label12.Text = "Low"
                Button5.ImageIndex = 0
            End If

            ' The first legend group's heading is read as the key field name; if the combo rejects
            ' it, item 0 is chosen and pinkList(0) is marked.
            ComboBox1.Text = pLegInfo.LegendGroup(0).Heading ' shape file gets labeled with key field 
            If ComboBox1.Text <> pLegInfo.LegendGroup(0).Heading Then
                ComboBox1.SelectedIndex = 0
                pinkList(0) = True
            Else
                pinkList(0) = False
            End If

        Catch ex As Exception
        End Try


    End Sub
#End Region

    ''' <summary>
    ''' Shows the classification method stored in the renderer's UI properties and returns its color
    ''' ramp name. The cast throws for a renderer without those properties.
    ''' </summary>
    Function detectCBDetails(ByVal pGFLyr As IGeoFeatureLayer) As String

        '' Even though classification details are part of the classify dialog, the renderer has a classbreaksUIproperties
        '' interface that acts as memory of these parameters, and does keep track of which classification method was taken.

        Dim pCBUIProps As IClassBreaksUIProperties
        pCBUIProps = pGFLyr.Renderer

        Dim thismethod As String = pCBUIProps.Method.Value

        If thismethod = "{62144BE9-E05E-11D1-AAAE-00C04FA334B3}" Then
            ComboBox2.Text = "Quantiles"
            pinkList(1) = False
        ElseIf thismethod = "{62144BE1-E05E-11D1-AAAE-00C04FA334B3}" Then
            ComboBox2.Text = "Equal Interval"
            pinkList(1) = False
        ElseIf thismethod = "{62144BEA-E05E-11D1-AAAE-00C04FA334B3}" Then
            ComboBox2.Text = "Natural Breaks (Jenks)"
            pinkList(1) = False
        Else
            ComboBox2.SelectedIndex = 0
            pinkList(1) = True
        End If

        Return pCBUIProps.ColorRamp

    End Function

    ''' <summary>
    ''' Splits the packed ramp name and applies its parts to the form, then sets class count and
    ''' outline option. An unusable name, including Nothing, gives fixed defaults, and groupnumber
    ''' is then shown as passed in.
    ''' </summary>
    Sub processFormSettings(ByVal fullname As String, ByRef groupnumber As Integer, ByVal pOutColor As IRgbColor)
        Dim shortname As String
        Dim outlineoption As String = Nothing
        Dim sortmethod As String
        Dim rampname As String
        Dim varsequence As String
        Dim schname As String
        Dim revdirection As String

        Try

            ' Splits at the first hyphen. A name with no hyphen, or Nothing, gives InStr 0 and a
            ' Mid length of -1, which throws into the default catch.
            shortname = Mid(fullname, 1, InStr(1, fullname, "-") - 1)
            schname = Mid(fullname, InStr(1, fullname, "-") + 1)

            ' Only names with this prefix carry packed settings; any other name takes the defaults
            ' in the Else branch.
            If shortname = "CTP Custom Ramp" Then
                If Mid(schname, 1, 1) = "1" Then
                    ' Extended format
                    sortmethod = Mid(schname, 3, 1)
                    revdirection = Mid(schname, 4, 1)
                    varsequence = Mid(schname, 5, 3)
                    ' Outline Option
                    outlineoption = Mid(schname, 8, 1)
                    ' Extended format, traced for schname "1x2tSeqYxBlues": sort "2", direction
                    ' "t", sequence "Seq", outline "Y", ramp "Blues"; characters 2 and 9 are
                    ' skipped and the class count is fixed at 10.
                    rampname = Mid(schname, 10)

                    groupnumber = 10
                Else

                    sortmethod = Mid(schname, 2, 1)
                    revdirection = Mid(schname, 3, 1)
                    varsequence = Mid(schname, 4, 3)
                    outlineoption = Mid(schname, 7, 1)
                    rampname = Mid(schname, 9)

                    ' Short format, traced for schname "52tDivNxReds": count 5, sort "2",
                    ' direction "t", sequence "Div", outline "N", ramp "Reds". A non-digit first
                    ' character makes CInt throw into the defaults, leaving groupnumber unchanged.
                    groupnumber = CInt(Mid(schname, 1, 1))
                End If
                ' Any sequence code other than "Seq" or "Qua", including "Div", selects
                ' RadioButton7.
                If varsequence = "Seq" Then
                    RadioButton5.Checked = True
                ElseIf varsequence = "Qua" Then
                    RadioButton6.Checked = True
                Else
                    RadioButton7.Checked = True
                End If
                ComboBox3.Text = rampname
                If ComboBox3.Text <> rampname Then
                    ComboBox3.SelectedIndex = 0
                    pinkList(2) = True
                Else
                    pinkList(2) = False
                End If

                ComboBox6.Text = sortmethod
                pinkList(5) = False  'keeps the next if..else..endif cases away from the recall catch block

                'flip col ramp if lyerfile had an unflipped color ramp

                Dim flipme As Boolean = False
                ' Only "t" asks for a flipped ramp. flipRamp is called only when Button3's Tag
                ' shows the other direction, so a ramp already in the right direction is left
                ' alone.
                If revdirection = "t" Then ' yes label might say un-flip but ramp get flipped
                    flipme = True
                End If

                If flipme = True Then
                    If Button3.Tag = "Flip Ramp" Then 'yes button label will say invers
                        flipRamp()
                    End If
                ElseIf flipme = False Then
                    If Button3.Tag = "Un-Flip Ramp" Then 'button label will say flip ramp
                        flipRamp()
                    End If
                End If ' end revdirection
            Else
                ' Defaults for a name without packed settings; pinkList(2) and pinkList(5) mark
                ' both fallbacks.
                ComboBox6.SelectedIndex = 2
                pinkList(5) = True
                RadioButton5.Checked = True
                ComboBox3.SelectedIndex = 0
                pinkList(2) = True
            End If
        Catch ex As Exception
            ComboBox6.SelectedIndex = 2
            pinkList(5) = True
            RadioButton5.Checked = True
            ComboBox3.SelectedIndex = 0
            pinkList(2) = True
        End Try
        Try
            ' If the combo rejects the count, for example when groupnumber is 0 from
            ' recallLastClassify's error path, 5 is shown and pinkList(4) is marked.
            ComboBox5.Text = groupnumber
            If ComboBox5.Text <> CStr(groupnumber) Then
                ComboBox5.Text = "5"
                pinkList(4) = True
            Else
                pinkList(4) = False
            End If
            ' The order matters: the fixed RGB values are checked before the outline flag, so a
            ' color with RGB 0 selects index 0 even when the flag is "Y".
            If pOutColor Is Nothing Then
                ComboBox9.SelectedIndex = 3 '3 = none  2009
            ElseIf pOutColor.RGB = 0 Then
                ComboBox9.SelectedIndex = 0  'black
            ElseIf pOutColor.RGB = 13882323 Then
                ComboBox9.SelectedIndex = 1  'white
            ElseIf pOutColor.RGB = 33554432 Then
                ComboBox9.SelectedIndex = 3 ' 2009 none
            ElseIf pOutColor.RGB = 13160660 Then
                ComboBox9.SelectedIndex = 3 ' 2009 none
            ElseIf outlineoption = "Y" Then
                ComboBox9.SelectedIndex = 2 ' Same color as single symbol
                Label16.BackColor = Color.FromArgb(pOutColor.Red, pOutColor.Green, pOutColor.Blue)
            Else
                ComboBox9.SelectedIndex = 4 'Custom
                Label16.BackColor = Color.FromArgb(pOutColor.Red, pOutColor.Green, pOutColor.Blue)
            End If
        Catch ex As Exception
        End Try

    End Sub

#Region " recallLastClassify "
    ''' <summary>
    ''' Restores the form from prev.ctp. The lines are read in a fixed order: ramp name, flip flag,
    ''' outline code, three color lines when the code is "3", width, method, ComboBox6 index, class
    ''' count, ramp family, key field, legend tag, exclusion clause, and three color lines when the
    ''' clause is not "false".
    ''' </summary>
    Private Sub recallLastClassify()
        Dim schname As String 'This variable stores the name of the color ramp associated with the last classification
        Dim classmethod As String
        Dim rampFlipped As Boolean ' whether color ramp got reversed in last classification
        Dim textLine As String ' a line read for its direction or ramp family
        Dim mykeyfield As String 'the last key field
        Dim sr As System.IO.StreamReader = Nothing
        Dim decimalsIndex, classCount As Integer
        Dim outlineCode As String = "empty" ' initialize
        ' These values only matter when reading fails before the lines that set them are reached.
        Dim exclusionClause As String = ","

        rampFlipped = False
        textLine = ""
        Try
            Try
                ' A missing or unopenable file is recreated by makeDefault and opened once more; a
                ' second failure leaves sr as Nothing for the outer catch.
                sr = New System.IO.StreamReader(installLocation() + "\prev.ctp")

            Catch oops As Exception
                makeDefault()
                sr = New System.IO.StreamReader(installLocation() + "\prev.ctp")

            End Try
            ' End try same as else statement after in 9.1 if statement was replaced by this

            schname = sr.ReadLine()

            ' Any text other than "Flipped", including Nothing at end of file, means the ramp was
            ' not flipped.
            textLine = sr.ReadLine()
            If textLine = "Flipped" Then
                rampFlipped = True
            End If

            outlineCode = sr.ReadLine()

            ' A code outside the listed ones leaves the outline option unchanged.
            If ComboBox9.Enabled = True Then
                Select Case outlineCode
                    Case "1"
                        ComboBox9.SelectedIndex = 0  'black
                    Case "2"
                        ComboBox9.SelectedIndex = 1  'white
                    Case "4"
                        ComboBox9.SelectedIndex = 3 ' 2009 none
                    Case "8"
                        ComboBox9.SelectedIndex = 2 ' Same color as single symbol
                    Case "3"
                        ComboBox9.SelectedIndex = 4 'custom

                        Dim r, g, b As Integer
                        r = sr.ReadLine
                        g = sr.ReadLine
                        b = sr.ReadLine

                        Label16.BackColor = Color.FromArgb(r, g, b)
                End Select
            ElseIf outlineCode = "3" Then ' a custom colour's lines are in the file whatever the combo's state
                sr.ReadLine() : sr.ReadLine() : sr.ReadLine()
            End If

            ' Implicit String-to-Integer conversions below throw on non-numeric lines, which sends
            ' control to the catch.
            TextBox1.Text = sr.ReadLine
            classmethod = sr.ReadLine
            decimalsIndex = sr.ReadLine
            classCount = sr.ReadLine
            ' Reuses textLine: the second line only set rampFlipped, and this line holds the ramp
            ' family. Here the family is "Qual", while ramp names use "Qua".
            textLine = sr.ReadLine
            mykeyfield = sr.ReadLine
            Button5.Tag = sr.ReadLine
            exclusionClause = sr.ReadLine


            ' The word "false" marks that no exclusion was saved; otherwise the next three lines
            ' are the exclusion color's red, green and blue.
            If exclusionClause <> "false" Then ' dxruled is there
                CheckBox1.Checked = True
                TextBox2.Text = exclusionClause
                Button7.BackColor = Color.FromArgb(sr.ReadLine, sr.ReadLine, sr.ReadLine)
            End If
            sr.Close()
        Catch ex As Exception
            ' Any read or conversion failure calls makeDefault and reruns this method from the
            ' start. A file that could not be opened even after makeDefault gives the defaults
            ' that processFormSettings applies for a missing ramp name.
            If sr Is Nothing Then processFormSettings(Nothing, 0, Nothing) : Exit Sub
            sr.Close()
            makeDefault()
            recallLastClassify()
            Exit Sub

        End Try

        Try

            ' A family other than these three calls addcolors("all") and selects no radio button.
            Select Case textLine
                Case "Seq" ' Sequential
                    RadioButton5.Checked = True
                Case "Qual"
                    RadioButton6.Checked = True
                Case "Div"
                    RadioButton7.Checked = True
                Case Else
                    addcolors("all")

            End Select

            ComboBox3.Text = schname
            If ComboBox3.Text <> schname Then
                ComboBox3.SelectedIndex = 0
                pinkList(2) = True
            End If

            ' Index 0 stands for three classes, so a saved count of 5 selects index 2. An
            ' out-of-range value throws, and the empty catch then skips every later step in this
            ' block.
            ComboBox5.SelectedIndex = classCount - 3

            ' 10.0.1.5
            displayUVRform = False
            ComboBox2.Text = classmethod
            If ComboBox2.Text <> classmethod Then
                ComboBox2.SelectedIndex = 0
                pinkList(1) = True
            End If
            displayUVRform = True

            ' With no fields to choose, Button1 and Button10 are disabled.
            If ComboBox1.Items.Count > 0 Then
                ComboBox1.Text = mykeyfield
                If ComboBox1.Text <> mykeyfield Then
                    ComboBox1.SelectedIndex = 0
                    pinkList(0) = True
                Else
                    pinkList(0) = False
                End If
            Else
                Button1.Enabled = False
                Button10.Enabled = False
            End If

            ' If the combo does not keep the saved index, item 0 is chosen and pinkList(5) marks
            ' it.
            ComboBox6.SelectedIndex = decimalsIndex
            If ComboBox6.SelectedIndex <> decimalsIndex Then
                ComboBox6.SelectedIndex = 0
                pinkList(5) = True
            End If

            ' flipRamp is called only when Button3's Tag shows a direction other than the saved
            ' one.
            If rampFlipped = True Then
                If Button3.Tag = "Flip Ramp" Then 'yes button label will say reverse invert
                    flipRamp()
                End If
            ElseIf rampFlipped = False Then
                If Button3.Tag = "Un-Flip Ramp" Then ' moved again
                    flipRamp()
                End If 'end rampFlipped
            End If

            ' The legend labels and image follow the tag just read from the file.
            If Button5.Tag = "Flip Legend" Then
                Label11.Text = "Low"
                Label12.Text = "High"
                Button5.ImageIndex = 1
            Else
                Label11.Text = "High"
                Label12.Text = "Low"
                Button5.ImageIndex = 0
            End If

        Catch ex As Exception
        End Try

    End Sub
#End Region

End Class
