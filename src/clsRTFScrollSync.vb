''' <summary>
''' Keeps two RichTextBoxes on the same top line: clsWindowSubClass hands on every message of
''' either box, and the box the user works in (focused or under the mouse) leads.
''' </summary>
Public Class clsRTFScrollSync
    Private ReadOnly box1 As RichTextBox
    Private ReadOnly box2 As RichTextBox
    Private ReadOnly subClasses As New List(Of clsWindowSubClass)
    Private syncing As Boolean

    Public Sub New(ByVal first As RichTextBox, ByVal second As RichTextBox)
        box1 = first
        box2 = second
        Hook(box1)
        Hook(box2)
    End Sub

    Private Sub Hook(ByVal box As RichTextBox)
        If box.IsHandleCreated Then subClasses.Add(New clsWindowSubClass(box.Handle, box, Me))
        AddHandler box.HandleCreated, Sub(sender As Object, e As EventArgs) subClasses.Add(New clsWindowSubClass(box.Handle, box, Me))
    End Sub

    Private Shared Function TopLine(ByVal box As RichTextBox) As Integer
        Return box.GetLineFromCharIndex(box.GetCharIndexFromPosition(New Point(1, 1)))
    End Function

    Public Sub SyncScrollBars(ByVal hWnd As IntPtr, ByVal source As clsWindowSubClass, ByVal window As Object, ByVal message As Message)
        If syncing Then Exit Sub
        Dim leader As RichTextBox = TryCast(window, RichTextBox)
        If leader Is Nothing OrElse Not leader.IsHandleCreated Then Exit Sub
        If Not (leader.Focused OrElse leader.ClientRectangle.Contains(leader.PointToClient(Control.MousePosition))) Then Exit Sub
        Dim follower As RichTextBox = If(leader Is box1, box2, box1)
        If Not follower.IsHandleCreated Then Exit Sub
        Dim line As Integer = TopLine(leader)
        If TopLine(follower) = line OrElse follower.Lines.Length = 0 Then Exit Sub
        syncing = True
        Try
            ' Scrolling to the end first makes the caret's line come to the top on the way back.
            Dim start As Integer = follower.SelectionStart
            follower.SelectionStart = follower.TextLength
            follower.ScrollToCaret()
            follower.SelectionStart = follower.GetFirstCharIndexFromLine(Math.Min(line, follower.Lines.Length - 1))
            follower.ScrollToCaret()
            follower.SelectionStart = start
        Finally
            syncing = False
        End Try
    End Sub
End Class
