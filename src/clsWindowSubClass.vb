''' <summary>
''' Attaches to an existing window handle so its messages reach clsRTFScrollSync. Each message is
''' first handled normally, then passed to SyncScrollBars with the handle, this wrapper and the
''' stored window object; WM_VSCROLL messages are passed twice.
''' </summary>
Public Class clsWindowSubClass
    Inherits System.Windows.Forms.NativeWindow

    Private objWindow As Object
    Private objParent As clsRTFScrollSync

    Private Const WM_VSCROLL As Integer = &H115

    Public Sub New(ByVal Handle As IntPtr, ByVal Window As Object, ByVal Parent As clsRTFScrollSync)
        objWindow = Window
        objParent = Parent
        AssignHandle(Handle)
    End Sub

    Protected Overrides Sub WndProc(ByRef WindowMessage As System.Windows.Forms.Message)
        MyBase.WndProc(WindowMessage)
        Select Case WindowMessage.Msg
            Case WM_VSCROLL
                objParent.SyncScrollBars(Me.Handle, Me, objWindow, WindowMessage)
        End Select
        objParent.SyncScrollBars(Me.Handle, Me, objWindow, WindowMessage)
    End Sub
End Class
