' Copies the items of the color tool's ComboBox4 into two list boxes so the user can pick one.
' ListBox1 changes the combo box at once, while the button applies ListBox2's choice and closes
' the form.
Imports System
Imports System.ComponentModel
Imports System.Configuration.Install
Imports Microsoft.VisualBasic

#Region "ArcGIS References"
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.ADF
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.CartoUI
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.DataSourcesRaster

Imports ESRI.ArcGIS.Display
#End Region
Public Class CopyFrom
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Color tool passed to the constructor; its ComboBox4 feeds both lists and receives the
    ''' choice.
    ''' </summary>
    Dim MyTool As frmColorTool

    Public Sub New(ByVal colortool As frmColorTool)
        MyBase.New()

        MyTool = colortool
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub CopyFrom_OnLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Items are copied in order, so a list index equals the same combo box index, which
        ' ListBox1's handler relies on.
        For x As Integer = 0 To MyTool.ComboBox4.Items.Count - 1
            ListBox1.Items.Add(MyTool.ComboBox4.Items(x))
            ListBox2.Items.Add(MyTool.ComboBox4.Items(x))
        Next
        ListBox1.SelectedItem = MyTool.ComboBox4.SelectedItem
        ListBox2.SelectedItem = MyTool.ComboBox4.SelectedItem
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' setup stays True only while ListBox2's choice is written to the combo box.
        MyTool.setup = True

        MyTool.ComboBox4.SelectedItem = ListBox2.SelectedItem
        MyTool.setup = False
        Me.Hide()
        Me.Close()


    End Sub


    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        MyTool.ComboBox4.SelectedIndex = ListBox1.SelectedIndex


    End Sub

End Class
