' Applies a chosen color ramp, class count and options to an ArcMap layer, and keeps the form's
' controls in step with one another. The combo box handlers share the automatic flag as a
' re-entrancy guard. A change made by the user sets the flag and updates dependent controls, whose
' own handlers then take a short path; it then clears the flag, clears that control's pinkList
' entry and calls showpink. The apply buttons go through initiate, which checks the layer type,
' calls RendererPicker, saves the settings and then calls LegendRefresh to fit the layout's legend
' frame to the new legend. Index 3 of ComboBox2 brings in the separate myvalfrm form, which must
' hold values before rendering.
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.DataSourcesRaster
Imports ESRI.ArcGIS.Display

Partial Public Class frmColorTool
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True once ComboBox3 loads a ramp; until then ComboBox5 changes skip splitcolors. Nothing
    ''' in this file resets it.
    ''' </summary>
    Private hascolors As Boolean

    ''' <summary>
    ''' Used with GWL_HWNDPARENT to make the application's main window the owner of a form, so the
    ''' form stays tied to that window.
    ''' </summary>
    Public Declare Ansi Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer

    ''' <summary>
    ''' GroupBox6 is disabled and Button6 shown while ComboBox2 is at index 3; ColorDialog1 serves
    ''' the custom color choice in ComboBox9.
    ''' </summary>
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Button6 As System.Windows.Forms.Button

    ''' <summary>
    ''' Writes a fresh prev.ctp with fixed default settings, one value per line, creating the
    ''' install folder first if needed. Any error is swallowed, so the caller gets no sign that the
    ''' file was not written.
    ''' </summary>
    Private Sub makeDefault()
        Dim file As IO.StreamWriter
        Try
            ' Uses the late-bound Scripting.FileSystemObject only to check for and create the
            ' folder, because the StreamWriter below cannot create a missing directory.
            Dim fso As Object = CreateObject("Scripting.FileSystemObject")
            Dim myfolder As String = installLocation()
            If Not fso.FolderExists(myfolder) Then fso.CreateFolder(myfolder)
            fso = Nothing

            ' Overwrites any existing prev.ctp. The line order is the file format, so readers of
            ' this file depend on it.
            file = New IO.StreamWriter(installLocation() & "\prev.ctp")
            file.WriteLine("Accent")
            file.WriteLine("Not")
            file.WriteLine("1")
            file.WriteLine("0.4")
            file.WriteLine("Quantiles")
            file.WriteLine("2")
            file.WriteLine("5") 'number of colors
            file.WriteLine("Seq") 'sequence/divergent
            file.WriteLine(" ")
            file.WriteLine("Flip Legend")
            file.WriteLine("false") 'no exclusion
            file.Close()
        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rounds half away from zero by working on the number's text instead of its binary value.
    ''' Example: 2.346 with iPrecision 2 gives sInt "2" and sDecimal ".346"; the dropped digit 6
    ''' rounds up, and the result is 2.35. On any exception it returns 0, the function's default
    ''' value.
    ''' </summary>
    Public Function RoundAdv(ByVal dVal As Double, Optional ByVal iPrecision As Integer = 0) As Double
        Dim sDecimal As String
        Dim index As Integer
        Dim increment As Double
        ' Implicit conversion to text; the method only recognizes "." as the decimal point, and
        ' text without one is returned unchanged.
        Dim sVal As String = dVal
        Dim sInt As String
        Try
            If InStr(1, sVal, ".") < 1 Then
                RoundAdv = dVal
                Exit Function
            End If
            sInt = Mid(sVal, 1, InStr(1, sVal, ".") - 1)
            sDecimal = Mid(sVal, InStr(1, sVal, "."))
            ' sDecimal includes the dot, so ".34" with iPrecision 2 has length 3 and passes. Mid
            ' then finds no fourth character, matches no Case, and the value is kept as is.
            If Len(sDecimal) > iPrecision Then
                ' Looks at the first digit that will be dropped: position iPrecision + 2 counts
                ' the dot plus the kept digits.
                Select Case Mid(sDecimal, iPrecision + 2, 1)
                    Case "0", "1", "2", "3", "4"
                        ' Truncates to the dot plus iPrecision digits; with iPrecision 0 only "."
                        ' remains, so 2.4 becomes Val("2.") = 2.
                        sDecimal = Mid$(sDecimal, 1, iPrecision + 1)
                    Case "5", "6", "7", "8", "9"
                        increment = 1
                        ' Builds increment as 10 to the power of minus iPrecision, for example
                        ' 0.01 for iPrecision 2; for iPrecision 0 the loop does not run and
                        ' increment stays 1.
                        For index = 0 To iPrecision - 1
                            increment = increment * 0.1
                        Next
                        ' Assigning the Double back to a String gives text such as "0.35" for .34
                        ' + .01. For 2.96 with iPrecision 1 it gives .9 + .1 = 1, which is "1".
                        sDecimal = Val(Mid$(sDecimal, 1, iPrecision + 1)) + increment
                        ' A leading "1" means the sum reached 1, so the carry moves into the
                        ' integer part, away from zero, and no decimals remain.
                        If Mid(sDecimal, 1, 1) = "1" Then
                            sInt = Val(sInt) + If(Mid(sVal, 1, 1) = "-", -1, 1)
                            sDecimal = ""
                        Else
                            ' Drops the leading "0" so ".35" can be appended to the integer text.
                            sDecimal = Mid$(sDecimal, 2)
                        End If
                End Select
            End If
            ' Joins the integer and decimal text and parses it; for -2.5 with iPrecision 0 this
            ' gives Val("-3") = -3.
            RoundAdv = Val(sInt & sDecimal)
        Catch exc As Exception

        End Try
    End Function

    ''' <summary>
    ''' Redraws the first legend in the page layout and resizes its frame to the legend's new extent
    ''' after the renderer changed. It does nothing when the layout has no legend.
    ''' </summary>
    Private Sub LegendRefresh()
        Try
            Dim pMxDoc As IMxDocument
            pMxDoc = m_app.Document
            Dim mapIndex As Integer
            Dim layerIndex As Integer
            GetMyFrame(mapIndex, layerIndex)
            Dim pmap As IMap
            pmap = pMxDoc.Maps.Item(mapIndex)
            Dim v As IActiveView
            v = pMxDoc.PageLayout
            Dim pGc As IGraphicsContainer
            pGc = v.GraphicsContainer
            ' Reset then Next positions the enumeration at the first element; FindLegend goes on
            ' from there and, through ByRef, leaves pelem on the legend's frame element.
            pGc.Reset()
            Dim pelem As IElement
            pelem = pGc.Next
            Dim pLegend As ILegend
            pLegend = FindLegend(pGc, pelem)
            If pLegend IsNot Nothing Then
                Dim pDis As IDisplay
                pLegend.Refresh()
                Dim pEnv As IEnvelope = New EnvelopeClass
                pDis = v.ScreenDisplay
                ' Asks the legend for the bounds it needs given the frame's current envelope, then
                ' assigns them to the element so the frame fits the refreshed content.
                pLegend.QueryBounds(pDis, pelem.Geometry.Envelope, pEnv)
                pelem.Geometry = pEnv
                pMxDoc.ActiveView.PartialRefresh(esriViewDrawPhase.esriViewGraphics, Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Walks the graphics container from pelem and returns the legend of the first map surround
    ''' frame holding one, or Nothing at the end. Because pelem is ByRef, the caller ends up with
    ''' the matching frame element.
    ''' </summary>
    Private Function FindLegend(ByRef pGc As IGraphicsContainer, ByRef pelem As IElement) As ILegend
        Try
            While pelem IsNot Nothing
                If TypeOf pelem Is IMapSurroundFrame Then
                    Dim pmapsurframe As IMapSurroundFrame = pelem
                    If TypeOf pmapsurframe.MapSurround Is ILegend Then
                        Dim mapsurround As IMapSurround = pmapsurframe.MapSurround
                        Return mapsurround
                    End If
                End If
                pelem = pGc.Next()
            End While
            Return Nothing
        Catch ex As Exception
            ' An element that throws while being inspected is skipped by advancing and searching
            ' again from the next one.
            pelem = pGc.Next()
            Return FindLegend(pGc, pelem)
        End Try
    End Function

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            ' Opens the web page in the default browser; any failure is ignored.
            System.Diagnostics.Process.Start("http://www.colorbrewer.org")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            Dim folder As String = System.Reflection.Assembly.GetExecutingAssembly().Location
            folder = System.IO.Path.GetDirectoryName(folder)
            ' The help file is expected in the same folder as this assembly.
            System.Diagnostics.Process.Start(folder & "\ColorTool_2.chm")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.gis.cancer.gov")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Closes without applying: hides the form, calls RevertNames, closes myvalfrm if its window
    ''' was created, then closes this form.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Me.Hide()
            RevertNames()

            Try
                ' Created guards against closing a form whose window was never made; any other
                ' failure here is ignored so this form still closes.
                If myvalfrm.Created = True Then
                    myvalfrm.Close()
                End If
            Catch ex As Exception

            End Try

            Me.Close()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Applies the settings and closes the form. At ComboBox2 index 3 the values form is shown
    ''' first when it has no values, and its values are written out before initiate runs.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Try
            If ComboBox2.SelectedIndex = 3 Then
                Try
                    ' An empty ListBox1 means no values have been chosen yet, so the user is asked
                    ' for them before rendering.
                    If myvalfrm.ListBox1.Items.Count < 1 Then
                        myvalfrm.ShowDialog()
                    End If
                    myvalfrm.writeToFile()
                Catch ex As Exception

                End Try

            End If
            Try
                initiate()
                RevertNames()
            Catch ex As Exception

            End Try
            Me.Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same as Button10 but leaves the form open and does not call RevertNames.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox2.SelectedIndex = 3 Then
            Try
                If myvalfrm.ListBox1.Items.Count < 1 Then
                    myvalfrm.ShowDialog()
                End If
                myvalfrm.writeToFile()
            Catch ex As Exception

            End Try

        End If
        Try

            initiate()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Checks the selected layer's type, then renders it and saves the settings. Feature layers
    ''' with polygon, polyline or point shapes and raster layers go ahead silently; other shapes or
    ''' unknown layer types need the user to press OK, and Cancel ends the method.
    ''' </summary>
    Private Sub initiate()
        Try
            Dim pMxDoc As IMxDocument
            pMxDoc = m_app.Document
            Dim mapIndex As Integer
            Dim layerIndex As Integer
            GetMyFrame(mapIndex, layerIndex)
            Dim pmap As IMap
            pmap = pMxDoc.Maps.Item(mapIndex)
            ' GetMyFrame fills mapIndex and layerIndex through ByRef arguments; they pick the map
            ' and layer to render.
            If TypeOf pmap.Layer(layerIndex) Is ESRI.ArcGIS.Carto.FeatureLayer Then
                Dim pfeaturelayer As IGeoFeatureLayer
                pfeaturelayer = pmap.Layer(layerIndex)
                Select Case pfeaturelayer.DisplayFeatureClass.ShapeType.ToString
                    Case "esriGeometryPolygon", "esriGeometryPolyline", "esriGeometryPoint"

                    Case Else
                        ' Exit Sub here leaves the whole method, so nothing is rendered or saved.
                        If MsgBox("ColorTool is not currently designed to support " & pfeaturelayer.DisplayFeatureClass.ShapeType.ToString & " types." & vbCrLf & "The results may be unexpected if you proceed.", MsgBoxStyle.OkCancel, "Warning") = vbCancel Then Exit Sub

                End Select

            Else
                If TypeOf pmap.Layer(layerIndex) Is ESRI.ArcGIS.Carto.RasterLayer Then

                Else
                    If MsgBox("ColorTool was unable to determine the selected layer's type." & vbCrLf & "The results may be unexpected if you proceed.", MsgBoxStyle.OkCancel, "Warning") = vbCancel Then Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        ' If the type checks threw, the error is swallowed and rendering is still attempted here.
        Try

            If CheckBox1.Checked = True Then
                Dim pRGB As IRgbColor = New RgbColorClass
                ' RGB packs red, green and blue into one integer, red in the low byte, which is
                ' the form IRgbColor.RGB takes.
                pRGB.RGB = RGB(Button7.BackColor.R, Button7.BackColor.G, Button7.BackColor.B)
                ' The exclusion branch passes TextBox2's text, the "Exclusion" label and the color
                ' from Button7; the other branch passes empty strings and Nothing.
                If validateLayers() = True Then
                    RendererPicker(ComboBox5.Text, ComboBox1.Text, TextBox2.Text, "Exclusion", pRGB)
                End If
            Else
                If validateLayers() = True Then RendererPicker(ComboBox5.Text, ComboBox1.Text, "", "", Nothing)
            End If
            ' saveCurrent and LegendRefresh run even when validateLayers returned False and
            ' nothing was rendered.
            saveCurrent()
            LegendRefresh()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click    'copy from
        Try
            Dim dlg As CopyFrom = New CopyFrom(Me)
            dlg.ShowDialog()
            ' Sets the owner only after the dialog has closed, then disposes it.
            Call SetWindowLong(dlg.Handle.ToInt32, GWL_HWNDPARENT, m_app.hWnd)
            dlg.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reverses the ramp order and then calls updateBorders to match it.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            flipRamp()
            updateBorders()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The Tag holds the button's next action, so "Flip Legend" means the legend is unflipped with
    ''' Low then High. makeDefault writes the same text as the default.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Try
            If Button5.Tag = "Flip Legend" Then
                Button5.Tag = "Un-Flip Legend"
                Label11.Text = "High"
                Label12.Text = "Low"
                Me.Button5.ImageIndex = 0
            Else
                Button5.Tag = "Flip Legend"
                Label11.Text = "Low"
                Label12.Text = "High"
                Me.Button5.ImageIndex = 1
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' At ComboBox2 index 3 it mirrors this selection into myvalfrm and clears the values already
    ''' chosen there, because they belong to the old selection.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            ' The short path for changes made by code: it only syncs myvalfrm and leaves the flag
            ' and pinkList alone.
            If automatic = True Then
                If myvalfrm IsNot Nothing Then
                    Try
                        ' Setting myvalfrm's index can raise that form's own change handler before
                        ' getlist and the clears run.
                        If myvalfrm.ComboBox1.SelectedIndex <> ComboBox1.SelectedIndex And ComboBox2.SelectedIndex = 3 Then
                            myvalfrm.ComboBox1.SelectedIndex = ComboBox1.SelectedIndex
                            myvalfrm.getlist()
                            myvalfrm.ListBox1.Items.Clear()
                            myvalfrm.ListBox2.Items.Clear()
                            myvalfrm.UpdateRichTextBox()
                        End If
                    Catch ex As Exception

                    End Try

                End If
                Exit Sub
            End If

            ' The flag stays set while myvalfrm is updated, so handlers triggered from here take
            ' their short paths.
            automatic = True
            If myvalfrm IsNot Nothing Then
                Try
                    If myvalfrm.ComboBox1.SelectedIndex <> ComboBox1.SelectedIndex And ComboBox2.SelectedIndex = 3 Then
                        myvalfrm.ComboBox1.SelectedIndex = ComboBox1.SelectedIndex
                        myvalfrm.getlist()
                        myvalfrm.ListBox1.Items.Clear()
                        myvalfrm.ListBox2.Items.Clear()
                        myvalfrm.UpdateRichTextBox()
                    End If
                Catch ex As Exception

                End Try

            End If

            automatic = False
            pinkList(0) = False
            showpink()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Index 3 switches the form to the mode that uses myvalfrm: the exclusion option, GroupBox6,
    ''' legend flipping and the Low/High labels are turned off and Button6 is shown. Any other index
    ''' turns them back on.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        Try
            If automatic = True Then
                If ComboBox2.SelectedIndex = 3 Then
                    ' myvalfrm is created on first need and reused afterwards, owned by the
                    ' application's main window.
                    If myvalfrm Is Nothing Then
                        myvalfrm = New AddValuesfrm(Me, m_app)
                        Call SetWindowLong(myvalfrm.Handle.ToInt32, GWL_HWNDPARENT, m_app.hWnd)
                    End If
                    CheckBox1.Checked = False
                    CheckBox1.Enabled = False
                    Button6.Visible = True
                    GroupBox6.Enabled = False
                    pinkList(5) = False
                    Button5.Enabled = False
                    Label11.Visible = False
                    Label12.Visible = False
                    refreshFields()
                    ' Shows the values form modally and writes its values when displayUVRform is
                    ' set; otherwise it stays hidden.
                    If displayUVRform = True Then
                        myvalfrm.ShowDialog()
                        myvalfrm.writeToFile()
                    Else
                        myvalfrm.Hide()
                    End If
                Else
                    CheckBox1.Enabled = True
                    Button6.Visible = False
                    GroupBox6.Enabled = True
                    Button5.Enabled = True
                    Label11.Visible = True
                    Label12.Visible = True
                End If
                Exit Sub
            End If

            automatic = True
            ' Unlike the short path, the user path calls refreshFields before changing the
            ' controls, and also calls it when leaving index 3.
            If ComboBox2.SelectedIndex = 3 Then
                If myvalfrm Is Nothing Then
                    myvalfrm = New AddValuesfrm(Me, m_app)
                    Call SetWindowLong(myvalfrm.Handle.ToInt32, GWL_HWNDPARENT, m_app.hWnd)
                End If
                refreshFields()
                CheckBox1.Checked = False
                CheckBox1.Enabled = False
                Button6.Visible = True
                GroupBox6.Enabled = False
                pinkList(5) = False
                Button5.Enabled = False
                Label11.Visible = False
                Label12.Visible = False
                If myvalfrm Is Nothing Then
                    myvalfrm = New AddValuesfrm(Me, m_app)
                    Call SetWindowLong(myvalfrm.Handle.ToInt32, GWL_HWNDPARENT, m_app.hWnd)
                End If
                If displayUVRform = True Then
                    myvalfrm.ShowDialog()
                    myvalfrm.writeToFile()
                Else
                    myvalfrm.Hide()
                End If
            Else
                refreshFields()
                CheckBox1.Enabled = True
                Button6.Visible = False
                GroupBox6.Enabled = True
                Button5.Enabled = True
                Label11.Visible = True
                Label12.Visible = True
            End If

            automatic = False
            pinkList(1) = False
            showpink()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the ramp named in ComboBox3, then tries to keep the class count chosen in ComboBox5.
    ''' If the new ramp offers fewer entries, the last one is selected and pinkList(4) is set True.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        Try
            If automatic = True Then
                If ComboBox3.Items.Count > 0 Then
                    Dim countIndex As Integer = ComboBox5.SelectedIndex
                    hascolors = True
                    ' Takes the text between the first "(" and the last character. For "Abc
                    ' (Xyz)", InStr gives 5 and the length is 9, so Mid(text, 6, 3) = "Xyz".
                    ' Without "(", InStr is 0 and only the last character is dropped.
                    getRamp(Mid(ComboBox3.Text, InStr(ComboBox3.Text, "(") + 1, ComboBox3.Text.Length - InStr(ComboBox3.Text, "(") - 1))

                    ' countIndex 4 needs at least 5 items; setting SelectedIndex may raise
                    ' ComboBox5's handler, which sees automatic True and takes its short path.
                    If ComboBox5.Items.Count >= countIndex + 1 Then
                        ComboBox5.SelectedIndex = countIndex
                        pinkList(4) = False
                    Else
                        ComboBox5.SelectedIndex = ComboBox5.Items.Count - 1
                        pinkList(4) = True
                    End If

                    splitcolors(ComboBox5.Text)
                    ' A Tag of "Un-Flip Ramp" means the ramp was flipped, so the freshly split
                    ' colors are flipped again and the Tag is set back to keep that state.
                    If Button3.Tag = "Un-Flip Ramp" Then
                        flipRamp()
                        Button3.Tag = "Un-Flip Ramp"
                        Me.Button3.ImageIndex = 0
                    End If

                End If
                Exit Sub
            End If

            automatic = True
            If ComboBox3.Items.Count > 0 Then
                Dim countIndex As Integer = ComboBox5.SelectedIndex
                hascolors = True
                getRamp(Mid(ComboBox3.Text, InStr(ComboBox3.Text, "(") + 1, ComboBox3.Text.Length - InStr(ComboBox3.Text, "(") - 1))

                If ComboBox5.Items.Count >= countIndex + 1 Then
                    ComboBox5.SelectedIndex = countIndex
                    pinkList(4) = False
                Else
                    ComboBox5.SelectedIndex = ComboBox5.Items.Count - 1
                    pinkList(4) = True
                End If

                splitcolors(ComboBox5.Text)
                If Button3.Tag = "Un-Flip Ramp" Then
                    flipRamp()
                    Button3.Tag = "Un-Flip Ramp"
                    Me.Button3.ImageIndex = 0
                End If
            End If
            automatic = False
            pinkList(2) = False
            updateBorders()
            ' The count passed is the index plus 3, so the first entry maps to 3 and the third to
            ' 5.
            rampchar(ComboBox3.Items(ComboBox3.SelectedIndex), ComboBox5.SelectedIndex + 3)
            showpink()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only user changes are handled. Outside setup the current settings are saved before
    ''' refreshFields and readLayerSettings run; during setup only refreshFields runs. Unlike the
    ''' other handlers, it clears no pinkList entry.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        Try
            If automatic = False Then
                automatic = True
                If setup = False Then
                    saveCurrent()
                    refreshFields()
                    readLayerSettings()
                Else
                    refreshFields()
                End If


                automatic = False
                showpink()

            End If

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Re-splits the ramp for the new count if a ramp is loaded, hides the unused colors and
    ''' reapplies a flip that was in effect. For a user change it also updates borders and calls
    ''' rampchar with index plus 3.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
        Try
            If automatic = True Then
                ' hascolors stays False until ComboBox3 has loaded a ramp, so splitcolors is
                ' skipped before then.
                If hascolors = True Then
                    splitcolors(ComboBox5.Text)
                End If
                hideColors(ComboBox5.Text)

                If Button3.Tag = "Un-Flip Ramp" Then
                    flipRamp()
                    Button3.Tag = "Un-Flip Ramp"
                End If
                Exit Sub
            End If
            automatic = True
            If hascolors = True Then
                splitcolors(ComboBox5.Text)
            End If
            hideColors(ComboBox5.Text)
            If Button3.Tag = "Un-Flip Ramp" Then
                flipRamp()
                Button3.Tag = "Un-Flip Ramp"
            End If
            automatic = False
            pinkList(4) = False
            updateBorders()
            rampchar(ComboBox3.Items(ComboBox3.SelectedIndex), ComboBox5.SelectedIndex + 3)
            showpink()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' For a user change the only effect is clearing pinkList(5); setting and clearing the flag
    ''' back to back has no effect on other handlers.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        Try
            If automatic = True Then

                Exit Sub
            End If

            automatic = True
            automatic = False
            pinkList(5) = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBox9_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox9.SelectedIndexChanged
        ' Resets TextBox1 to "0.4", the value makeDefault also writes, when the label has no color
        ' and a choice other than 3 is made. VB compares Nothing here as Color.Empty.
        If Label16.BackColor = Nothing And ComboBox9.SelectedIndex <> 3 Then
            TextBox1.Text = "0.4"
        End If
        Select Case ComboBox9.SelectedIndex
            Case 0
                Label16.BackColor = Color.Black
            Case 1
                Label16.BackColor = Color.LightGray
            Case 2
                Label16.BackColor = Color.FromArgb(102, 102, 102)
            Case 3
                Label16.BackColor = Nothing
            Case 4
                ' The color dialog only opens outside setup; if it is cancelled, the label keeps
                ' its previous color.
                If setup = False Then
                    If ColorDialog1.ShowDialog() = DialogResult.OK Then
                        Label16.BackColor = ColorDialog1.Color
                    End If
                End If
        End Select
    End Sub

End Class
