Imports ESRI.ArcGIS.Framework

Partial Public Class frmColorTool
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        '--- the 35 schemes that getColors lists
        ReDim colornames(34)
        ReDim colortypes(34)
        ReDim colornum(34)
        '--- colorN holds the N classes of the scheme getRamp loads
        ReDim color3(2)
        ReDim color4(3)
        ReDim color5(4)
        ReDim color6(5)
        ReDim color7(6)
        ReDim color8(7)
        ReDim color9(8)
        ReDim color10(9)
        '--- one flag for each of ComboBox1 to ComboBox6 (showpink)
        ReDim pinkList(5)
        labelArray = New Mylabel() {Label1, Label2, Label3, Label4, Label5, Label6, Label7, Label8, Label9, Label10}
        fieldtype = New ESRI.ArcGIS.esriSystem.Array
        setup = True ' until Load has read the last settings
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox

#End Region

    ''' <summary>ColorTool9.OnClick hands the application on here; the form works from m_app.</summary>
    Public WriteOnly Property mapplication() As IApplication
        Set(ByVal value As IApplication)
            ApplicationHook(value) = value
        End Set
    End Property

    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        If RadioButton5.Checked Then schemeTypeChanged("seq")
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        If RadioButton6.Checked Then schemeTypeChanged("qual")
    End Sub

    Private Sub RadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        If RadioButton7.Checked Then schemeTypeChanged("div")
    End Sub

    ''' <summary>Lists the schemes of one type; a user's choice also redraws the swatches' borders and icons.</summary>
    Private Sub schemeTypeChanged(ByVal type As String)
        Try
            If automatic = True Then
                addcolors(type)
                Exit Sub
            End If

            automatic = True
            addcolors(type)
            automatic = False
            updateBorders()
            rampchar(ComboBox3.Items(ComboBox3.SelectedIndex), ComboBox5.SelectedIndex + 3)
            showpink()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Gives every swatch the outline chosen in ComboBox9: Label16's colour, none, or for
    ''' "Contrasting Greys" a light grey around a dark swatch and a dark grey around a light one.
    ''' The border is TextBox1's width rounded up to whole pixels.
    ''' </summary>
    Private Sub updateBorders()
        Try
            Dim width As Double = Math.Ceiling(Val(TextBox1.Text))
            Dim swatch As Mylabel
            For Each swatch In labelArray
                Select Case ComboBox9.SelectedIndex
                    Case 2
                        If swatch.BackColor.GetBrightness() < 0.5 Then
                            swatch.bordertype(width) = 0
                        Else
                            swatch.bordertype(width) = 1
                        End If
                    Case 3
                        swatch.borderColor(0) = Color.Empty
                    Case Else
                        swatch.borderColor(width) = Label16.BackColor
                End Select
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>Add Unique Values: the values window, then its picks written to unique.ctp.</summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            myvalfrm.ShowDialog()
            myvalfrm.writeToFile()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>Use Exclusion shows the exclusion group and lets it be used.</summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        GroupBox13.Visible = CheckBox1.Checked
        GroupBox13.Enabled = CheckBox1.Checked
    End Sub

    ''' <summary>
    ''' Adds the condition "field" operator value to the exclusion statement. A second condition is
    ''' joined with OR, so a feature that matches either is excluded. A value that is not a number is
    ''' quoted as text.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If ComboBox7.Text = "" Or ComboBox8.Text = "" Or Exclusion.Text = "" Then Exit Sub
        Dim value As String = Exclusion.Text.Trim()
        If Not IsNumeric(value) Then value = "'" & value.Replace("'", "''") & "'"
        Dim condition As String = """" & ComboBox7.Text & """ " & ComboBox8.Text & " " & value
        If TextBox2.Text.Trim() = "" Then
            TextBox2.Text = condition
        Else
            TextBox2.Text = TextBox2.Text & " OR " & condition
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        TextBox2.Text = ""
    End Sub

    ''' <summary>The colour that excluded features are drawn in.</summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ColorDialog1.Color = Button7.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Button7.BackColor = ColorDialog1.Color
        End If
    End Sub

End Class
