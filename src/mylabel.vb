' Extends Label to draw a solid border on all four sides after the normal label painting. The
' colour and width are shared fields read by OnPaint. Callers set them either through borderColor,
' which takes any colour, or through bordertype, which picks between two greys. Both setters store
' the values and then repaint at once. The default Item property reads the colour back.
Option Strict Off
Option Explicit On
Public Class Mylabel
    Inherits System.Windows.Forms.Label
  Private myBorderColor As Color
  Private myBorderWidth As Integer

  Sub New()
    ' The colour starts as the default Color value until a setter assigns one.
    myBorderColor = New Color
    Me.myBorderWidth = 1
  End Sub

  Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
    Try
      MyBase.OnPaint(e)
      ' Every side uses the same colour, width and solid style; any exception is swallowed, so
      ' painting never throws.
      ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, Me.myBorderColor, Me.myBorderWidth, ButtonBorderStyle.Solid, Me.myBorderColor, myBorderWidth, ButtonBorderStyle.Solid, Me.myBorderColor, myBorderWidth, ButtonBorderStyle.Solid, Me.myBorderColor, myBorderWidth, ButtonBorderStyle.Solid)
    Catch ex As Exception
      'do nothing
    End Try
  End Sub

  ''' <summary>
  ''' The optional argument is the width, and only the setter uses it. With Option Strict Off it is
  ''' converted to Integer: borderColor(3) = Color.Red gives a 3-pixel red border, and leaving out
  ''' the argument gives 2.
  ''' </summary>
  Public Property borderColor(Optional ByVal borderWidth As Double = 2) As Color
    Get
      borderColor = Me.myBorderColor
    End Get
    Set(ByVal value As Color)
      Try
        Me.myBorderColor = value
        Me.myBorderWidth = borderWidth
        Using g As Graphics = Me.CreateGraphics
          ' Repaints the whole label immediately, instead of waiting for the next Paint message.
          Me.InvokePaint(Me, New PaintEventArgs(g, New Rectangle(0, 0, Me.Size.Width, Me.Size.Height)))
        End Using
      Catch ex As Exception
        'do nothing
      End Try
    End Set
  End Property

  ''' <summary>
  ''' The border colour, as borderColor gives it; the argument is the border width that borderColor
  ''' takes. createRamp reads a swatch's outline colour as labelArray(k)(2).
  ''' </summary>
  Default Public ReadOnly Property Item(ByVal borderWidth As Double) As Color
    Get
      Return Me.borderColor(borderWidth)
    End Get
  End Property

  Public Property bordertype(Optional ByVal borderWidth As Double = 2) As Integer
    Get
      ' Always returns 0, whatever value was last set.
      bordertype = 0
    End Get
    Set(ByVal value As Integer)
      Try
        ' A value of 0 selects the light grey (204,204,204); any other value selects the dark grey
        ' (102,102,102).
        If value = 0 Then
          Me.myBorderColor = Color.FromArgb(204, 204, 204)
        Else
          Me.myBorderColor = Color.FromArgb(102, 102, 102)
        End If
        Me.myBorderWidth = borderWidth
        Using g As Graphics = Me.CreateGraphics
          Me.InvokePaint(Me, New PaintEventArgs(g, New Rectangle(0, 0, Me.Size.Width, Me.Size.Height)))
        End Using
      Catch ex As Exception
        'It's ok - do nothing
      End Try
    End Set
  End Property

End Class
