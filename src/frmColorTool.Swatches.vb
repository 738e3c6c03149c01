' Drives a row of ten colour swatch labels on the colour tool form. groupBoxSetup fills ComboBox5
' with the class counts to offer, splitcolors paints the first few swatches from the stored colour
' strings for a count, and hideColors shows exactly that many. flipRamp reverses the painted
' colours for the count currently shown in ComboBox5. showpink marks ComboBox1 to ComboBox6 by the
' flags in pinkList. The Label16 and TextBox1 handlers refresh the swatch borders when the outline
' colour or width changes. Every method and handler except Label16_Click, TextBox1_TextChanged and
' Label16_BackColorChanged ends in an empty Catch, so errors leave the form partly updated rather
' than raising.
Imports System.Resources
Imports System.Drawing.Drawing2D
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.CartoUI
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.DataSourcesRaster
Imports ESRI.ArcGIS.esriSystem

Partial Public Class frmColorTool
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Label1 to Label10 are the swatches in ramp order, and every method below addresses them by
    ''' position 1 to 10.
    ''' </summary>
    Friend WithEvents Label1 As Mylabel
    Friend WithEvents Label2 As Mylabel
    Friend WithEvents Label3 As Mylabel
    Friend WithEvents Label4 As Mylabel
    Friend WithEvents Label5 As Mylabel
    Friend WithEvents Label6 As Mylabel
    Friend WithEvents Label7 As Mylabel
    Friend WithEvents Label8 As Mylabel
    Friend WithEvents Label9 As Mylabel
    Friend WithEvents Label10 As Mylabel
    ''' <summary>
    ''' showpink shows this label while any entry of pinkList is True and hides it otherwise.
    ''' </summary>
    Friend WithEvents Label14 As System.Windows.Forms.Label
#End Region
    ''' <summary>
    ''' Each array holds one comma-separated string per swatch for a ramp of that many classes, so
    ''' color3 needs at least three entries. splitcolors reads fields 1 to 3 of each string as red,
    ''' green and blue and ignores field 0. For example, an entry whose fields 1 to 3 are 255, 128
    ''' and 0 gives an orange swatch.
    ''' </summary>
    Private color3() As String
    Private color4() As String
    Private color5() As String
    Private color6() As String
    Private color7() As String
    Private color8() As String
    Private color9() As String
    Private color10() As String

    ''' <summary>
    ''' Rebuilds ComboBox5 as the text choices "3" up to num, so num = 5 gives "3", "4" and "5". A
    ''' num below 3 leaves the list empty after the Clear.
    ''' </summary>
    Public Sub groupBoxSetup(ByVal num As Integer)
        Dim i As Integer = 0
        Try
            ComboBox5.Items.Clear()
            For i = 3 To num
                ComboBox5.Items.Add(i.ToString())
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The string num is compared numerically with the Case values, so "5" selects Case 5. Text
    ''' that is not a number raises an error, which the empty Catch swallows. A count outside 3 to
    ''' 10 matches no case and changes nothing.
    ''' </summary>
    Public Sub splitcolors(ByVal num As String)
        Dim delim As String = ","
        ' This array has eleven slots, indexes 0 to 10, and only indexes 0 to num - 1 are filled.
        Dim colors(10) As System.Drawing.Color
        Dim idx As Integer
        Dim parts3(), parts4(), parts5(), parts6(), parts7(), parts8(), parts9(), parts10() As String
        Try
            Select Case num
                Case 3
                    For idx = 0 To 2
                        ' An entry with fewer than four fields raises an error here, and so does a
                        ' number outside 0 to 255, which FromArgb rejects.
                        parts3 = Split(color3(idx), delim)
                        colors(idx) = System.Drawing.Color.FromArgb(CInt(parts3(1)), CInt(parts3(2)), CInt(parts3(3)))
                    Next
                    ' Labels are painted only after the loop has parsed every entry, so one bad
                    ' entry leaves all swatches unchanged. Labels beyond the count keep their old
                    ' colours, which is why hideColors is needed alongside this method.
                    Label1.BackColor = colors(0)
                    Label2.BackColor = colors(1)
                    Label3.BackColor = colors(2)
                Case 4
                    For idx = 0 To 3
                        parts4 = Split(color4(idx), delim)
                        colors(idx) = System.Drawing.Color.FromArgb(CInt(parts4(1)), CInt(parts4(2)), CInt(parts4(3)))
                    Next
                    Label1.BackColor = colors(0)
                    Label2.BackColor = colors(1)
                    Label3.BackColor = colors(2)
                    Label4.BackColor = colors(3)
                Case 5
                    For idx = 0 To 4
                        parts5 = Split(color5(idx), delim)
                        colors(idx) = System.Drawing.Color.FromArgb(CInt(parts5(1)), CInt(parts5(2)), CInt(parts5(3)))
                    Next
                    Label1.BackColor = colors(0)
                    Label2.BackColor = colors(1)
                    Label3.BackColor = colors(2)
                    Label4.BackColor = colors(3)
                    Label5.BackColor = colors(4)
                Case 6
                    For idx = 0 To 5
                        parts6 = Split(color6(idx), delim)
                        colors(idx) = System.Drawing.Color.FromArgb(CInt(parts6(1)), CInt(parts6(2)), CInt(parts6(3)))
                    Next
                    Label1.BackColor = colors(0)
                    Label2.BackColor = colors(1)
                    Label3.BackColor = colors(2)
                    Label4.BackColor = colors(3)
                    Label5.BackColor = colors(4)
                    Label6.BackColor = colors(5)
                Case 7
                    For idx = 0 To 6
                        parts7 = Split(color7(idx), delim)
                        colors(idx) = System.Drawing.Color.FromArgb(CInt(parts7(1)), CInt(parts7(2)), CInt(parts7(3)))
                    Next
                    Label1.BackColor = colors(0)
                    Label2.BackColor = colors(1)
                    Label3.BackColor = colors(2)
                    Label4.BackColor = colors(3)
                    Label5.BackColor = colors(4)
                    Label6.BackColor = colors(5)
                    Label7.BackColor = colors(6)
                Case 8
                    For idx = 0 To 7
                        parts8 = Split(color8(idx), delim)
                        colors(idx) = System.Drawing.Color.FromArgb(CInt(parts8(1)), CInt(parts8(2)), CInt(parts8(3)))
                    Next
                    Label1.BackColor = colors(0)
                    Label2.BackColor = colors(1)
                    Label3.BackColor = colors(2)
                    Label4.BackColor = colors(3)
                    Label5.BackColor = colors(4)
                    Label6.BackColor = colors(5)
                    Label7.BackColor = colors(6)
                    Label8.BackColor = colors(7)
                Case 9
                    For idx = 0 To 8
                        parts9 = Split(color9(idx), delim)
                        colors(idx) = System.Drawing.Color.FromArgb(CInt(parts9(1)), CInt(parts9(2)), CInt(parts9(3)))
                    Next
                    Label1.BackColor = colors(0)
                    Label2.BackColor = colors(1)
                    Label3.BackColor = colors(2)
                    Label4.BackColor = colors(3)
                    Label5.BackColor = colors(4)
                    Label6.BackColor = colors(5)
                    Label7.BackColor = colors(6)
                    Label8.BackColor = colors(7)
                    Label9.BackColor = colors(8)
                Case 10
                    For idx = 0 To 9
                        parts10 = Split(color10(idx), delim)
                        colors(idx) = System.Drawing.Color.FromArgb(CInt(parts10(1)), CInt(parts10(2)), CInt(parts10(3)))
                    Next
                    Label1.BackColor = colors(0)
                    Label2.BackColor = colors(1)
                    Label3.BackColor = colors(2)
                    Label4.BackColor = colors(3)
                    Label5.BackColor = colors(4)
                    Label6.BackColor = colors(5)
                    Label7.BackColor = colors(6)
                    Label8.BackColor = colors(7)
                    Label9.BackColor = colors(8)
                    Label10.BackColor = colors(9)
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' isShown starts True and turns False once i passes num, and it is never set back. Labels 1 to
    ''' num are therefore shown and the rest hidden; num = 4 shows Label1 to Label4 and hides Label5
    ''' to Label10. A num of 0 or less hides all ten, and 10 or more shows all ten.
    ''' </summary>
    Public Sub hideColors(ByVal num As Integer)
        Dim i As Integer
        Dim isShown As Boolean = True
        Try
            For i = 1 To 10
                If i > num Then
                    isShown = False
                End If
                Select Case i
                    Case 1
                        Label1.Visible = isShown
                    Case 2
                        Label2.Visible = isShown
                    Case 3
                        Label3.Visible = isShown
                    Case 4
                        Label4.Visible = isShown
                    Case 5
                        Label5.Visible = isShown
                    Case 6
                        Label6.Visible = isShown
                    Case 7
                        Label7.Visible = isShown
                    Case 8
                        Label8.Visible = isShown
                    Case 9
                        Label9.Visible = isShown
                    Case 10
                        Label10.Visible = isShown
                End Select
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Button3's Tag holds the flip state, and any Tag other than "Un-Flip Ramp" counts as
    ''' unflipped. The state and ImageIndex toggle before the colours are swapped, so the button
    ''' changes even when no case below matches.
    ''' </summary>
    Public Sub flipRamp()
        Dim temp As System.Drawing.Color
        Try
            If Button3.Tag = "Un-Flip Ramp" Then
                Button3.Tag = "Flip Ramp"
                Button3.ImageIndex = 1
            Else
                Button3.Tag = "Un-Flip Ramp"
                Button3.ImageIndex = 0
            End If
            ' The colours are mirrored by swapping pairs from both ends inward, and an odd count
            ' leaves the middle swatch in place. For 7 the method swaps 1 with 7, 2 with 6 and 3
            ' with 5, leaving Label4. Running it twice restores the order.
            Select Case ComboBox5.Text
                ' The text of ComboBox5 is compared numerically, as in splitcolors. Empty or
                ' non-numeric text raises an error that the Catch swallows after the button state
                ' has already toggled.
                Case 3
                    temp = Label1.BackColor
                    Label1.BackColor = Label3.BackColor
                    Label3.BackColor = temp
                Case 4
                    temp = Label1.BackColor
                    Label1.BackColor = Label4.BackColor
                    Label4.BackColor = temp
                    temp = Label2.BackColor
                    Label2.BackColor = Label3.BackColor
                    Label3.BackColor = temp
                ' With 5 swatches only two swaps are needed, and Label3 stays as the middle
                ' colour.
                Case 5
                    temp = Label1.BackColor
                    Label1.BackColor = Label5.BackColor
                    Label5.BackColor = temp
                    temp = Label2.BackColor
                    Label2.BackColor = Label4.BackColor
                    Label4.BackColor = temp
                Case 6
                    temp = Label1.BackColor
                    Label1.BackColor = Label6.BackColor
                    Label6.BackColor = temp
                    temp = Label2.BackColor
                    Label2.BackColor = Label5.BackColor
                    Label5.BackColor = temp
                    temp = Label3.BackColor
                    Label3.BackColor = Label4.BackColor
                    Label4.BackColor = temp
                Case 7
                    temp = Label1.BackColor
                    Label1.BackColor = Label7.BackColor
                    Label7.BackColor = temp
                    temp = Label2.BackColor
                    Label2.BackColor = Label6.BackColor
                    Label6.BackColor = temp
                    temp = Label3.BackColor
                    Label3.BackColor = Label5.BackColor
                    Label5.BackColor = temp
                Case 8
                    temp = Label1.BackColor
                    Label1.BackColor = Label8.BackColor
                    Label8.BackColor = temp
                    temp = Label2.BackColor
                    Label2.BackColor = Label7.BackColor
                    Label7.BackColor = temp
                    temp = Label3.BackColor
                    Label3.BackColor = Label6.BackColor
                    Label6.BackColor = temp
                    temp = Label4.BackColor
                    Label4.BackColor = Label5.BackColor
                    Label5.BackColor = temp
                ' With 9 swatches there are four swaps, and Label5 stays as the middle colour.
                Case 9
                    temp = Label1.BackColor
                    Label1.BackColor = Label9.BackColor
                    Label9.BackColor = temp
                    temp = Label2.BackColor
                    Label2.BackColor = Label8.BackColor
                    Label8.BackColor = temp
                    temp = Label3.BackColor
                    Label3.BackColor = Label7.BackColor
                    Label7.BackColor = temp
                    temp = Label4.BackColor
                    Label4.BackColor = Label6.BackColor
                    Label6.BackColor = temp
                Case 10
                    temp = Label1.BackColor
                    Label1.BackColor = Label10.BackColor
                    Label10.BackColor = temp
                    temp = Label2.BackColor
                    Label2.BackColor = Label9.BackColor
                    Label9.BackColor = temp
                    temp = Label3.BackColor
                    Label3.BackColor = Label8.BackColor
                    Label8.BackColor = temp
                    temp = Label4.BackColor
                    Label4.BackColor = Label7.BackColor
                    Label7.BackColor = temp
                    temp = Label5.BackColor
                    Label5.BackColor = Label6.BackColor
                    Label6.BackColor = temp
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does nothing while setup is True. Otherwise ComboBox1 to ComboBox6 follow pinkList(0) to
    ''' pinkList(5), pink where True and white where False. If pinkList has fewer than six entries,
    ''' the combos before the missing index are updated and the rest are skipped by the Catch.
    ''' </summary>
    Private Sub showpink()
        Try
            If Not setup Then
                If pinkList(0) = True Then
                    ComboBox1.BackColor = System.Drawing.Color.Pink
                Else : ComboBox1.BackColor = System.Drawing.Color.White
                End If
                If pinkList(1) = True Then
                    ComboBox2.BackColor = System.Drawing.Color.Pink
                Else : ComboBox2.BackColor = System.Drawing.Color.White
                End If
                If pinkList(2) = True Then
                    ComboBox3.BackColor = System.Drawing.Color.Pink
                Else : ComboBox3.BackColor = System.Drawing.Color.White
                End If
                If pinkList(3) = True Then
                    ComboBox4.BackColor = System.Drawing.Color.Pink
                Else : ComboBox4.BackColor = System.Drawing.Color.White
                End If
                If pinkList(4) = True Then
                    ComboBox5.BackColor = System.Drawing.Color.Pink
                Else : ComboBox5.BackColor = System.Drawing.Color.White
                End If
                If pinkList(5) = True Then
                    ComboBox6.BackColor = System.Drawing.Color.Pink
                Else : ComboBox6.BackColor = System.Drawing.Color.White
                End If
                ' IndexOf returns -1 only when no entry is True. It scans the whole of pinkList,
                ' so a True entry past index 5 still shows Label14 even though no combo is shown
                ' pink for it.
                If System.Array.IndexOf(pinkList, True) <> -1 Then
                    Label14.Show()
                Else : Label14.Hide()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

  ''' <summary>
  ''' A click on the outline colour opens the custom colour dialog: ComboBox9's "Custom..." choice,
  ''' or the dialog itself when that choice is already made.
  ''' </summary>
  Private Sub Label16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label16.Click
    ' When index 4 is not yet selected, this click only selects it. ColorDialog1 opens here only
    ' on a click made while index 4 is already selected.
    If ComboBox9.SelectedIndex <> 4 Then
      ComboBox9.SelectedIndex = 4
    ElseIf ColorDialog1.ShowDialog() = DialogResult.OK Then
      ' Cancelling leaves the colour as it was. A changed colour raises Label16.BackColorChanged,
      ' whose handler below refreshes the borders unless setup is True.
      Label16.BackColor = ColorDialog1.Color
    End If
  End Sub

  ''' <summary>
  ''' Fires on every change to TextBox1's text, so the borders refresh on each keystroke. This
  ''' includes moments when the text is empty or partly typed.
  ''' </summary>
  Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
    ' The swatch borders take the outline width, as they take its colour.
    If Not setup Then
      updateBorders()
    End If
  End Sub

  ''' <summary>
  ''' Both this handler and TextBox1_TextChanged skip the refresh while setup is True, so values
  ''' assigned during setup cause no border updates.
  ''' </summary>
  Private Sub Label16_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label16.BackColorChanged
    If Not setup Then
      updateBorders()
    End If
  End Sub

End Class
