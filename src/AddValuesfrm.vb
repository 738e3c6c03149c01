Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Geodatabase

''' <summary>
''' The Add Unique Values window: the values of a field of the layer chosen in ColorTool, the
''' values picked for the unique-value renderer (ListBox1) and their labels (ListBox2, in the same
''' order; a value is its own label until changed).
''' </summary>
Public Class AddValuesfrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The owning frmColorTool, which gives the chosen map and layer indexes, the folder for
    ''' unique.ctp and the ComboBox1 this form's field is kept in step with.
    ''' </summary>
    Private MyTool As frmColorTool
    Private m_app As IApplication
    Private scrollSync As clsRTFScrollSync

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button

    Public Sub New(ByVal colortool As frmColorTool, ByVal app As IApplication)
        MyBase.New()
        MyTool = colortool
        m_app = app
        InitializeComponent()
        ' Created after InitializeComponent, since the two RichTextBoxes exist only from then on;
        ' the field keeps the sync object for the form's lifetime.
        scrollSync = New clsRTFScrollSync(RichTextBox1, RichTextBox2)
    End Sub

    Private Sub InitializeComponent()
        Label1 = New Label With {.Name = "Label1", .Text = "Field:", .Location = New Point(8, 11), .Size = New Size(40, 16)}
        ComboBox1 = New ComboBox With {.Name = "ComboBox1", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(48, 8), .Size = New Size(352, 21)}
        Label2 = New Label With {.Name = "Label2", .Text = "Values in the field:", .Location = New Point(8, 36), .Size = New Size(150, 16)}
        ListBox3 = New ListBox With {.Name = "ListBox3", .SelectionMode = SelectionMode.MultiExtended, .Location = New Point(8, 54), .Size = New Size(150, 160)}
        Button1 = New Button With {.Name = "Button1", .Text = "Add >", .Location = New Point(166, 90), .Size = New Size(72, 24)}
        Button2 = New Button With {.Name = "Button2", .Text = "< Remove", .Location = New Point(166, 122), .Size = New Size(72, 24)}
        Label3 = New Label With {.Name = "Label3", .Text = "Picked values and their labels:", .Location = New Point(246, 36), .Size = New Size(200, 16)}
        ListBox1 = New ListBox With {.Name = "ListBox1", .Location = New Point(246, 54), .Size = New Size(76, 134)}
        ListBox2 = New ListBox With {.Name = "ListBox2", .Location = New Point(324, 54), .Size = New Size(76, 134)}
        TextBox1 = New TextBox With {.Name = "TextBox1", .Location = New Point(246, 194), .Size = New Size(100, 20)}
        Button3 = New Button With {.Name = "Button3", .Text = "Label", .Location = New Point(350, 192), .Size = New Size(50, 24)}
        RichTextBox1 = New RichTextBox With {.Name = "RichTextBox1", .ReadOnly = True, .WordWrap = False, .Location = New Point(8, 224), .Size = New Size(194, 90)}
        RichTextBox2 = New RichTextBox With {.Name = "RichTextBox2", .ReadOnly = True, .WordWrap = False, .Location = New Point(206, 224), .Size = New Size(194, 90)}
        Button4 = New Button With {.Name = "Button4", .Text = "Done", .Location = New Point(164, 322), .Size = New Size(80, 24), .DialogResult = DialogResult.OK}
        Controls.AddRange(New Control() {Label1, ComboBox1, Label2, ListBox3, Button1, Button2, Label3, ListBox1, ListBox2, TextBox1, Button3, RichTextBox1, RichTextBox2, Button4})
        AcceptButton = Button4
        ClientSize = New Size(408, 354)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Add Unique Values"
    End Sub

    ''' <summary>Lists the distinct values of the chosen field of the layer chosen in ColorTool.</summary>
    Public Sub getlist()
        ' Cleared first, so an empty field name, a layer without a table or any failure leaves an
        ' empty list and never values of the previous field.
        ListBox3.Items.Clear()
        Try
            If ComboBox1.Text = "" Then Exit Sub
            Dim pframe, clyr As Integer
            MyTool.GetMyFrame(pframe, clyr)
            ' A layer that does not implement ITable gives Nothing here and ends the listing.
            Dim pTable As ITable = TryCast(CType(m_app.Document, IMxDocument).Maps.Item(pframe).Layer(clyr), ITable)
            If pTable Is Nothing Then Exit Sub
            Dim pTableHist As ITableHistogram = New TableHistogram
            pTableHist.Table = pTable
            pTableHist.Field = ComboBox1.Text
            Dim pHist As IHistogram = pTableHist
            Dim values As Object = Nothing
            Dim counts As Object = Nothing
            ' values receives the field's distinct values; counts is not used.
            pHist.GetHistogram(values, counts)
            For Each v As Object In values
                ' A value CStr cannot convert throws, and the empty Catch keeps only the values
                ' added before it.
                ListBox3.Items.Add(CStr(v))
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>Picks a value, with itself as its label; a value already picked stays as it is.</summary>
    Public Sub selectThisValue(ByVal value As String)
        ' ListBox1 and ListBox2 must stay the same length, row i of one pairing with row i of the
        ' other; picking an existing value again adds no row and keeps its label.
        If Not ListBox1.Items.Contains(value) Then
            ListBox1.Items.Add(value)
            ListBox2.Items.Add(value)
        End If
        UpdateRichTextBox()
    End Sub

    ''' <summary>Gives the picked values, in order, the labels in the array.</summary>
    Public Sub addValues(ByVal labels As ESRI.ArcGIS.esriSystem.Array)
        Dim i As Integer
        ' Math.Min bounds the loop: with 3 labels and 5 picked values, rows 0 to 2 are relabelled
        ' and rows 3 and 4 keep theirs; surplus labels are ignored.
        For i = 0 To Math.Min(labels.Count, ListBox2.Items.Count) - 1
            ListBox2.Items(i) = CStr(labels.Element(i))
        Next
        UpdateRichTextBox()
    End Sub

    ''' <summary>Shows the picked values and their labels side by side.</summary>
    Public Sub UpdateRichTextBox()
        Dim values As New List(Of String)
        Dim labels As New List(Of String)
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            values.Add(CStr(ListBox1.Items(i)))
            labels.Add(CStr(ListBox2.Items(i)))
        Next
        ' One row per line in each box, so line n of both boxes is a value and its label, which
        ' the scroll sync keeps side by side.
        RichTextBox1.Text = String.Join(vbLf, values)
        RichTextBox2.Text = String.Join(vbLf, labels)
    End Sub

    ''' <summary>Writes unique.ctp beside prev.ctp: each picked value, then its label, on lines of their own.</summary>
    Public Sub writeToFile()
        ' The file is overwritten on each call; with 2 picks it holds 4 lines, value then label,
        ' and with none it is empty.
        Using sw As New IO.StreamWriter(MyTool.installLocation() & "\unique.ctp")
            Dim i As Integer
            For i = 0 To ListBox1.Items.Count - 1
                sw.WriteLine(ListBox1.Items(i))
                sw.WriteLine(ListBox2.Items(i))
            Next
        End Using
    End Sub

    ''' <summary>A field chosen here is ColorTool's field too.</summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Only a differing index is copied, so when frmColorTool's handler copies the index back,
        ' both match and the two forms stop setting each other.
        If MyTool.ComboBox1.SelectedIndex <> ComboBox1.SelectedIndex Then MyTool.ComboBox1.SelectedIndex = ComboBox1.SelectedIndex
        getlist()
    End Sub

    ''' <summary>
    ''' Double-clicking ListBox3 adds too; each selected value is picked in list order.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, ListBox3.DoubleClick
        For Each value As Object In ListBox3.SelectedItems
            selectThisValue(CStr(value))
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer = ListBox1.SelectedIndex
        If i < 0 Then Exit Sub
        ' Both rows go at the same index so the value–label pairing holds.
        ListBox1.Items.RemoveAt(i)
        ListBox2.Items.RemoveAt(i)
        UpdateRichTextBox()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i As Integer = ListBox1.SelectedIndex
        If i < 0 Then Exit Sub
        ' Only the label changes; the value in ListBox1 stays.
        ListBox2.Items(i) = TextBox1.Text
        UpdateRichTextBox()
    End Sub

    ''' <summary>A value and its label are chosen together; the label comes into TextBox1 for editing.</summary>
    Private Sub ListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged, ListBox2.SelectedIndexChanged
        ' Setting other.SelectedIndex raises this handler again for the other list, where the
        ' indexes already match, so the check below ends the echo.
        Dim other As ListBox = If(sender Is ListBox1, ListBox2, ListBox1)
        Dim i As Integer = CType(sender, ListBox).SelectedIndex
        If other.SelectedIndex <> i Then other.SelectedIndex = i
        ' The label is always read from ListBox2, whichever list was clicked; an index of -1
        ' leaves TextBox1 unchanged.
        If i >= 0 Then TextBox1.Text = CStr(ListBox2.Items(i))
    End Sub

End Class
