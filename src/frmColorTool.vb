Imports System.IO
Imports System.Drawing.Drawing2D
Imports ESRI.ArcGIS
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.ADF
Imports ESRI.ArcGIS.SystemUI
Partial Public Class frmColorTool
    Inherits System.Windows.Forms.Form

#Region "Class-Level Declarations"

    Private m_app As IApplication
    Private colornames() As String
    Private colortypes() As String
    Private colornum() As Integer
    Private numcolors As Integer    '--- length of color arrays
    Private fieldtype As ESRI.ArcGIS.esriSystem.Array
    Friend setup As Boolean
    Private myvalfrm As AddValuesfrm
    ''' <summary>
    ''' Index 0 flags that the field choice was reset to a default, index 2 that the color choice
    ''' was.
    ''' </summary>
    Private pinkList() As Boolean
    ''' <summary>
    ''' Load sets this True while it fills the controls and False once setup is done.
    ''' </summary>
    Private automatic As Boolean

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox

#End Region

#Region "Form-Level Methods"

    Private Sub frmColorTool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '--- Check that there is data on the map
            automatic = True
            ' Order matters: the layer list must exist before refreshFields reads its selected
            ' index, and the color arrays before rampchar.
            If CheckLayers() Then
                LayerBoxSetup()
                getColors()

                ' Errors here are ignored so that the rest of the form setup still runs.
                Try
                    refreshFields()

                    readLayerSettings()
                Catch ex As Exception

                End Try


                setup = False
                automatic = False
                showpink()
                updateBorders()
                ' The second argument is the list index plus 3: index 0 passes 3 and index 4
                ' passes 7.
                rampchar(ComboBox3.Items(ComboBox3.SelectedIndex), ComboBox5.SelectedIndex + 3)
            Else
                Me.Close()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Public Property ApplicationHook(ByVal pApp As IApplication) As IApplication
        Get
            Return m_app
        End Get
        Set(ByVal Value As IApplication)
            m_app = pApp
        End Set
    End Property

    ''' <summary>
    ''' With no layers on the first call, opens the Add Data dialog and checks once more with first
    ''' = False, so there is at most one retry. Returns False if the map is still empty or an error
    ''' occurs.
    ''' </summary>
    Private Function CheckLayers(Optional ByVal first As Boolean = True) As Boolean
        '--- Make sure there is data on the map

        Try

            Dim pMxDoc As IMxDocument = CType(m_app.Document, IMxDocument)

            Dim TotalLayerCount As Integer = 0

            Dim i As Integer

            For i = 0 To pMxDoc.Maps.Count - 1
                Dim pMap As IMap = pMxDoc.Maps.Item(i)

                TotalLayerCount += pMap.LayerCount

            Next

            If TotalLayerCount = 0 And first Then
                AddLayerChooseBox()
                Return CheckLayers(False)

            ElseIf TotalLayerCount = 0 Then
                Return False

            Else
                Return True

            End If

        Catch ex As Exception

        End Try

    End Function

    Private Function AddLayerChooseBox() As Boolean
        Try
            '--- Find and execute the Add Layer Dialog Button on the toolbar
            Dim addDataCommand As ICommandItem
            Dim tUID As New esriSystem.UIDClass

            ' The command is found by its UID; if it is not found, Execute fails inside the Try
            ' and nothing happens. This function never sets its result, so it returns False.
            tUID.Value = ("esriCore.AddDataCommand")
            addDataCommand = m_app.Document.CommandBars.Find(tUID, False, False)
            addDataCommand.Execute()

        Catch ex As Exception

        End Try
    End Function

    Public Sub LayerBoxSetup()
        '--- Put all of the layers in the MXD in the Layers dropdown box
        Try
            Dim pMxDoc As IMxDocument = CType(m_app.Document, IMxDocument)
            '--- Layer dropdown
            ComboBox4.Items.Clear()

            ' Names must be unique before the list is filled, because the selected layer is found
            ' with IndexOf by name and validateLayers compares names.
            CheckDuplicateNames(pMxDoc)

            Dim i, w As Integer
            For i = 0 To pMxDoc.Maps.Count - 1
                '--- Display layers in combo box
                For w = 0 To pMxDoc.Maps.Item(i).LayerCount - 1

                    Dim pLayer As ILayer = pMxDoc.Maps.Item(i).Layer(w)

                    ComboBox4.Items.Add(pLayer.Name)

                Next
            Next

            GetSelectedLayers(pMxDoc)

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Appends one space to the later of each pair of equal names, so every name becomes distinct
    ''' for lookups by name. Within one map only later layers are compared; in other maps every
    ''' layer is. Example: three layers named "Roads" in one map become "Roads", "Roads " and "Roads
    ''' ". RevertNames strips these spaces again.
    ''' </summary>
    Private Sub CheckDuplicateNames(ByVal pMxDoc As IMxDocument)
        '----
        'remove names that are identical and add a space after each duplicate
        'so that each name is entirely different, and so a query may be performed.

        Try
            Dim w As Integer = 1
            Dim i, z, j As Integer


            For i = 0 To pMxDoc.Maps.Count - 1
                For j = 0 To pMxDoc.Maps.Item(i).LayerCount - 1

                    For z = 0 To pMxDoc.Maps.Count - 1

                        If z = i Then
                            w = j + 1

                        Else
                            w = 0
                        End If

                        For w = w To pMxDoc.Maps.Item(z).LayerCount - 1

                            If pMxDoc.Maps.Item(i).Layer(j).Name = pMxDoc.Maps.Item(z).Layer(w).Name Then
                                pMxDoc.Maps.Item(z).Layer(w).Name = pMxDoc.Maps.Item(z).Layer(w).Name & " "

                            End If

                        Next

                    Next

                Next
            Next

        Catch ex As Exception

        End Try

    End Sub

    Private Sub GetSelectedLayers(ByVal pmxdoc As IMxDocument)
        Try
            '--- Return a list of all the currently selected layers in the ToC
            Dim pArray As esriSystem.IArray
            Dim pTOCSelectedItem As Object
            Dim pTOClayer As ILayer
            Dim pTOCSet As esriSystem.ISet
            Dim i As Integer

            Dim pCView As IContentsView

            pCView = pmxdoc.CurrentContentsView
            pTOCSelectedItem = pCView.SelectedItem

            pArray = New ESRI.ArcGIS.esriSystem.ArrayClass

            ' The contents view returns a set when several items are selected and a single layer
            ' when one is; anything else selects the first list entry.
            If TypeOf pTOCSelectedItem Is esriSystem.ISet Then
                pTOCSet = CType(pTOCSelectedItem, esriSystem.ISet)
                pTOCSet.Reset()
                For i = 0 To pTOCSet.Count
                    pTOClayer = CType(pTOCSet.Next, ILayer)
                    If pTOClayer Is Nothing = False Then
                        '--- add the selected layer to an array
                        pArray.Add(pTOClayer)
                    End If
                Next

            ElseIf TypeOf pTOCSelectedItem Is ILayer Then
                pTOClayer = CType(pTOCSelectedItem, ILayer)
                '--- add the selected layer to an array
                pArray.Add(pTOClayer)
            Else
                pArray = Nothing

                ComboBox4.SelectedIndex = 0
                Exit Sub
            End If

            If pArray Is Nothing = False Then
                '--- set the combobox to the select layer whose index the lowest in the TOC
                pTOClayer = CType(pArray.Element(0), ILayer)
                ' IndexOf returns -1 when the name is not in the list, which leaves no layer
                ' selected.
                ComboBox4.SelectedIndex = ComboBox4.Items.IndexOf(pTOClayer.Name)
            Else
                ComboBox4.SelectedIndex = 0
            End If


        Catch ex As Exception

        End Try
    End Sub

    Public Sub getColors()
        '--- This sub initializes the arrays containing the color values for the color values
        '--- colornames   - color family names
        '--- colortypes   - qual, div, or seq
        '--- colornum     - number of colors in the color family

        Dim colorCount, j As Integer

        Dim separator As String = ","
        ' Has slots 0 to 35 but only 0 to 34 are filled; adding a scheme means changing the loop
        ' bound too.
        Dim schemes(35) As String
        Dim s() As String

        Try
            ' Each entry is "display name,type,number of colors". The display name must contain no
            ' comma because of the Split below, and the type must be qual, div or seq for
            ' addcolors to list it. Example: "Brown-Green (BrBG),div,10" gives the name
            ' "Brown-Green (BrBG)", the type div and 10.
            schemes(0) = "(Accent),qual,8"
            schemes(1) = "Light Blue-Dark Blue (Blues),seq,9"
            schemes(2) = "Brown-Green (BrBG),div,10"
            schemes(3) = "Blue-Green (BuGn),seq,9"
            schemes(4) = "Blue-Purple (BuPu),seq,9"
            schemes(5) = "Various Dark (Dark2),qual,8"
            schemes(6) = "Green-Blue (GnBu),seq,9"
            schemes(7) = "Light Green-Dark Green (Greens),seq,9"
            schemes(8) = "Light Grey-Dark Grey (Greys),seq,9"
            schemes(9) = "Light Orange-Dark Orange (Oranges),seq,9"
            schemes(10) = "Orange-Red (OrRd),seq,9"
            schemes(11) = "Blues-Greens-Reds-Oranges (Paired),qual,10"
            schemes(12) = "(Pastel1),qual,9"
            schemes(13) = "(Pastel2),qual,8"
            schemes(14) = "Pink-Yellow-Green (PiYG),div,10"
            schemes(15) = "Purple-Green (PRGn),div,10"
            schemes(16) = "Purple-Blue (PuBu),seq,9"
            schemes(17) = "Purple-Blue-Green (PuBuGn),seq,9"
            schemes(18) = "Purple-Orange (PuOr),div,10"
            schemes(19) = "Purple-Red (PuRd),seq,9"
            schemes(20) = "Light Purple-Dark Purple (Purples),seq,9"
            schemes(21) = "Red-Blue (RdBu),div,10"
            schemes(22) = "Red-Grey (RdGy),div,10"
            schemes(23) = "Red-Purple (RdPu),seq,9"
            schemes(24) = "Light Red-Dark Red (Reds),seq,9"
            schemes(25) = "Red-Yellow-Blue (RdYlBu),div,10"
            schemes(26) = "Red-Yellow-Green (RdYlGn),div,10"
            schemes(27) = "Dark Variety (Set1),qual,9"
            schemes(28) = "Medium Variety (Set2),qual,8"
            schemes(29) = "Light Variety (Set3),qual,10"
            schemes(30) = "Red-Yellow-Blue (Spectral),div,10"
            schemes(31) = "Yellow-Green (YlGn),seq,9"
            schemes(32) = "Yellow-Green-Blue (YlGnBu),seq,9"
            schemes(33) = "Yellow-Orange-Brown (YlOrBr),seq,9"
            schemes(34) = "Yellow-Orange-Red (YlOrRd),seq,9"

            '--- Add the color name, color type, and number of colors into the respective arrays
            For j = 0 To 34
                s = Split(schemes(j), separator)
                colornames(colorCount) = s(0)
                colortypes(colorCount) = s(1)
                colornum(colorCount) = CInt(s(2))
                colorCount += 1
            Next


        Catch ex As Exception
            ' On failure the form closes; numcolors still records how many entries were loaded.
            Me.Close()
        End Try

        '--- total number of colors for all the different lengths
        numcolors = colorCount

    End Sub

    ''' <summary>
    ''' Lines in prev.ctp are read by position, so their order is the file format. The count varies:
    ''' the direction line is written only for the two known Button3 captions, and three RGB lines
    ''' follow only when the legend code is "3".
    ''' </summary>
    Private Sub saveCurrent()
        '--- This occurs when the user selects "Run From Map," so that it reloads the current settings when the form is called next

        Dim red0, grn0, blu0 As Integer

        ' If ComboBox9 has no selection this initial text is written as the legend code.
        Dim outlineCode As String = "saving.hi"


        Try
            '--- Use the prev.ctp file to rerun the same colors from the previous execution

            Dim sw As New StreamWriter(installLocation() & "\prev.ctp")
            sw.WriteLine(ComboBox3.Text)
            If (Button3.Tag = "Un-Flip Ramp") Then
                sw.WriteLine("Flipped")
            ElseIf (Button3.Tag = "Flip Ramp") Then
                sw.WriteLine("Not")
            End If



            '--- Save the values associated with the legend colors
            Select Case ComboBox9.SelectedIndex
                Case 0
                    outlineCode = "1"
                Case 1
                    outlineCode = "2"
                Case 2
                    outlineCode = "8"
                Case 3
                    outlineCode = "4"
                Case 4
                    outlineCode = "3"
                    red0 = Label16.BackColor.R
                    grn0 = Label16.BackColor.G
                    blu0 = Label16.BackColor.B
            End Select


            sw.WriteLine(outlineCode)
            If outlineCode = "3" Then
                sw.WriteLine(red0)
                sw.WriteLine(grn0)
                sw.WriteLine(blu0)
            End If

            '--- label, values type, interval, color range, and direction type
            sw.WriteLine(TextBox1.Text)
            sw.WriteLine(ComboBox2.Text)
            sw.WriteLine(ComboBox6.Text)
            sw.WriteLine(ComboBox5.Text)
            If RadioButton5.Checked Then
                sw.WriteLine("Seq")
            ElseIf RadioButton6.Checked Then
                sw.WriteLine("Qual")
            Else
                sw.WriteLine("Div")
            End If
            sw.WriteLine(ComboBox1.Text)
            sw.WriteLine(Button5.Tag)

            If CheckBox1.Checked Then
                sw.WriteLine(TextBox2.Text)
                sw.WriteLine(Button7.BackColor.R)
                sw.WriteLine(Button7.BackColor.G)
                sw.WriteLine(Button7.BackColor.B)
            Else
                sw.WriteLine("false")
                sw.WriteLine("none")
                sw.WriteLine("none")
                sw.WriteLine("none")
            End If

            sw.Close()
        Catch ex As Exception
            ' A failure to save is not shown to the user.
        End Try

    End Sub

    Private Sub frmColorTool_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        Try
            '--- A form shown with ShowDialog is only hidden when it closes, so the user can re-start it;
            '--- finalizing it here destroyed its window while it closed and hung the host
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Strips every trailing space, so a name that already ended in spaces before
    ''' CheckDuplicateNames ran loses those spaces too.
    ''' </summary>
    Private Sub RevertNames()
        '--- if names were changed to make all of the layer names different, this sub changes them back

        Dim pMxDoc As IMxDocument = CType(m_app.Document, IMxDocument)

        Dim w, i As Integer
        Dim lyrName As String

        Try
            For i = 0 To pMxDoc.Maps.Count - 1
                For w = 0 To pMxDoc.Maps.Item(i).LayerCount - 1
                    lyrName = pMxDoc.Maps.Item(i).Layer(w).Name

                    '--- remove the spaces at the end of the string
                    Do While Mid(lyrName, lyrName.Length, 1) = " "
                        lyrName = Mid(lyrName, 1, lyrName.Length - 1)
                    Loop

                    pMxDoc.Maps.Item(i).Layer(w).Name = lyrName

                Next

            Next

        Catch ex As Exception
            MsgBox("Name Revert Unsuccessful, your layer names may be different." & vbCrLf & ex.Message)
        End Try

        ' Runs even when reverting failed, so the table of contents shows whatever names the
        ' layers now have.
        pMxDoc.UpdateContents()
        Me.Activate()
    End Sub

    Public Function validateLayers() As Boolean
        '--- this function verifies that the layers in the ToC are the same as the ones in the Layer Combo Box
        Dim pMxDoc As IMxDocument = CType(m_app.Document, IMxDocument)

        '--- reset the function result to true
        validateLayers = True

        Dim j, w, i As Integer
        j = 0

        Dim pmap As IMap

        Try
            ' Uses one running index across all maps, so the list must be in the same
            ' map-then-layer order that LayerBoxSetup uses.
            For i = 0 To pMxDoc.Maps.Count - 1
                pmap = pMxDoc.Maps.Item(i)

                For w = 0 To pmap.LayerCount - 1
                    If (j >= ComboBox4.Items.Count OrElse pmap.Layer(w).Name <> CStr(ComboBox4.Items(j))) Then
                        validateLayers = False
                        Exit For
                    Else
                        j += 1
                    End If
                Next

            Next
            ' A list longer than the table of contents holds a layer that was removed.
            If j < ComboBox4.Items.Count Then validateLayers = False

            If validateLayers = False Then

                Me.Hide()

                If CheckLayers() Then
                    ' setup is True while the list is rebuilt and the form is shown again.
                    setup = True
                    Call LayerBoxSetup()
                    Me.Show()
                    MsgBox("The Table of Contents has changed." & vbCrLf & "Please verify that your choices are still valid.", MsgBoxStyle.Information, "TOC Changed")
                    setup = False
                Else
                    Me.Close()
                End If


            End If

        Catch ex As Exception
            validateLayers = False
        End Try


    End Function
    ''' <summary>
    ''' Turns the flat ComboBox4 index into a map index and a layer index, relying on the list
    ''' holding the maps' layers in order. Example: maps with 3, 0 and 4 layers and index 5 give
    ''' frame 2, item 2; index 3 with maps of 3 and 4 layers gives frame 1, item 0.
    ''' </summary>
    Friend Sub GetMyFrame(ByRef frame As Integer, ByRef item As Integer)
        '--- obtain the index of the layer group as well as the layer name
        ' send the number of layers in each group to reel it in and obtain the group and name from the index of comboBox4
        Dim pMxDoc As IMxDocument = CType(m_app.Document, IMxDocument)
        Dim currentLayerCount, mapIndex, layerIndex As Integer

        layerIndex = ComboBox4.SelectedIndex
        mapIndex = 0

        Try
            ' Empty maps hold no list entry, so they are passed over, also at the start.
            While (layerIndex > 0 OrElse pMxDoc.Maps.Item(mapIndex).LayerCount = 0)
                currentLayerCount = pMxDoc.Maps.Item(mapIndex).LayerCount
                If (currentLayerCount = 0) Then
                    mapIndex = mapIndex + 1
                ElseIf (layerIndex > currentLayerCount) Then
                    layerIndex = layerIndex - currentLayerCount
                    mapIndex = mapIndex + 1
                ElseIf (layerIndex = currentLayerCount) Then
                    layerIndex = 0
                    mapIndex = mapIndex + 1
                Else
                    ' I am done
                    Exit While
                End If


            End While

            frame = mapIndex
            item = layerIndex
        Catch ex As Exception

        End Try


    End Sub

    Public Function installLocation() As String

        '--- Set the install location (place of ctp and cld files)

        Try
            ' The per-user temp folder holds prev.ctp.
            Return System.IO.Path.GetTempPath()
        Catch ex As Exception
            Throw ex
        End Try

    End Function


    Private Function refreshFields() As String
        Dim strName As String = "DEFAULT_text"
        Try
            '--- Add fields to field list
            Dim pframe, clyr As Integer
            Dim pMap As IMap

            Dim pmxdoc As IMxDocument = CType(m_app.Document, IMxDocument)

            GetMyFrame(pframe, clyr)

            pMap = pmxdoc.Maps(pframe)

            ' Keeps the previous field name so that it can be reselected if the new layer has a
            ' field with that name.
            If (ComboBox1.Text.Length > 0) Then strName = ComboBox1.Text

            ComboBox1.Items.Clear()
            ComboBox7.Items.Clear()

            '--- add layer fields
            Call addLayerFields(pMap.Layer(clyr))

            Button1.Enabled = True
            Button10.Enabled = True

            Try
                If ComboBox1.Items.Count > 0 Then
                    ComboBox1.Text = strName

                    ' When the old field name is not in the new list, the first field is selected
                    ' and flagged in pinkList(0). The returned string is the old name, not the
                    ' final selection.
                    If (ComboBox1.Text <> strName) Then
                        ComboBox1.SelectedIndex = 0
                        pinkList(0) = True
                    Else
                        pinkList(0) = False

                    End If
                Else
                    ' With no usable fields both run buttons stay disabled.
                    Button1.Enabled = False
                    Button10.Enabled = False
                    pinkList(0) = True

                End If

            Catch ex As Exception

            End Try


            ' For index 3 the value form's field list is rebuilt as a copy of ComboBox1.
            If ComboBox2.SelectedIndex = 3 Then
                myvalfrm.ComboBox1.Items.Clear()
                myvalfrm.ListBox1.Items.Clear()
                myvalfrm.ListBox2.Items.Clear()

                Dim i As Integer
                For i = 0 To ComboBox1.Items.Count - 1
                    myvalfrm.ComboBox1.Items.Add(ComboBox1.Items.Item(i))

                Next

                myvalfrm.ComboBox1.SelectedIndex = ComboBox1.SelectedIndex
            End If


            Return strName
        Catch ex As Exception

            Return strName
        End Try

    End Function

    Public Sub addLayerFields(ByVal pLayer As ILayer)
        ''--- adds the fields from a layer to the combobox
        Try
            Dim cnt As Integer
            '--- feature layer

            If TypeOf pLayer Is FeatureLayer Then
                Dim pTable As ITableFields = CType(pLayer, ITableFields)

                ' Above index 2 text fields are offered in both lists. Otherwise ComboBox1 gets no
                ' text fields but ComboBox7 still does.
                If ComboBox2.SelectedIndex > 2 Then

                    For cnt = 0 To pTable.FieldCount - 1
                        If pTable.Field(cnt).Type <> esriFieldType.esriFieldTypeGeometry And pTable.Field(cnt).Type <> esriFieldType.esriFieldTypeOID Then
                            ComboBox1.Items.Add(pTable.Field(cnt).Name)
                            ComboBox7.Items.Add(pTable.Field(cnt).Name)

                        End If
                    Next cnt

                Else

                    For cnt = 0 To pTable.FieldCount - 1
                        '--- add fields to ComboBox1  (excluding text fields)
                        If pTable.Field(cnt).Type <> esriFieldType.esriFieldTypeGeometry And pTable.Field(cnt).Type <> esriFieldType.esriFieldTypeOID And pTable.Field(cnt).Type <> esriFieldType.esriFieldTypeString Then

                            ComboBox1.Items.Add(pTable.Field(cnt).Name)
                            ComboBox7.Items.Add(pTable.Field(cnt).Name)
                            fieldtype.Add(Str$(pTable.Field(cnt).Type))


                        ElseIf pTable.Field(cnt).Type <> esriFieldType.esriFieldTypeGeometry Then

                            ComboBox7.Items.Add(pTable.Field(cnt).Name)
                            fieldtype.Add(Str$(pTable.Field(cnt).Type))

                        End If


                    Next cnt

                End If

                '--- raster layer
            ElseIf TypeOf pLayer Is RasterLayer Then
                ' Raster layers offer only the "Value" field.
                ComboBox1.Items.Add("Value")
                ComboBox7.Items.Add("Value")

            End If

        Catch ex As Exception
            ' Rethrows so that refreshFields' handler ends the refresh.
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' type must be "all", "qual", "div" or "seq"; any other value leaves the list empty.
    ''' </summary>
    Public Sub addcolors(ByVal type As String)
        '--- Add the available color ramp names to the colors combobox
        ' type indicates which colors to add

        Dim i As Integer = 0
        '---- After the list of colors is updated to only include those of 1 type
        ' will attempt to search the list for the previous selection.
        Dim rememberedtext As String = ComboBox3.Text

        '---- Clear combox box
        ComboBox3.Items.Clear()

        Try
            Select Case type

                Case "all"
                    For i = 0 To numcolors - 1
                        ComboBox3.Items.Add(colornames(i))
                    Next i

                Case "qual"
                    For i = 0 To numcolors - 1
                        If colortypes(i) = "qual" Then
                            ComboBox3.Items.Add(colornames(i))
                        End If
                    Next i

                Case "div"
                    For i = 0 To numcolors - 1
                        If colortypes(i) = "div" Then
                            ComboBox3.Items.Add(colornames(i))
                        End If
                    Next i

                Case "seq"
                    For i = 0 To numcolors - 1
                        If colortypes(i) = "seq" Then
                            ComboBox3.Items.Add(colornames(i))
                        End If
                    Next i

            End Select

            ' With an empty list nothing is selected and pinkList is left unchanged.
            If ComboBox3.Items.Count = 0 Then
                '--- prevent errors
            Else
                ComboBox3.Text = rememberedtext
                ' The previous scheme is kept if it is still listed; otherwise the first is
                ' selected and flagged in pinkList(2).
                If (ComboBox3.Text <> rememberedtext) Then
                    ComboBox3.SelectedIndex = 0

                    pinkList(2) = True
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
