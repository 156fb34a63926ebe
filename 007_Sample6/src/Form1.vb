' Lets the user move this form by dragging it with the left mouse button, close it with a
' double-click, and toggle FitRegionToStateImage with a right click. MouseDown records where the
' drag started, MouseMove repositions the form while the isMouseDown flag is set, and MouseUp
' clears the flag.
Imports Dalvafen.FreeShapeButton

Namespace Sample6
Partial Public Class Form1

    <STAThread()> Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1)
    End Sub

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#Region "Codes use to drag this form."

    Private isMouseDown As Boolean = False
    Private mousePoint As Point = New Point(0, 0)
    Private myLocation As Point = New Point(0, 0)

    Private Sub Form1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        Me.Close()
    End Sub

    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If (isMouseDown) Then
            Dim mouseNow As Point
            mouseNow = Me.PointToScreen(New Point(e.X, e.Y))

            ' For example, if the form is at (100,50), the button was pressed at screen point
            ' (300,200) and the cursor is now at (310,195), the form moves to (110,45).
            Dim dragX As Integer = myLocation.X + (mouseNow.X - mousePoint.X)
            Dim dragY As Integer = myLocation.Y + (mouseNow.Y - mousePoint.Y)
            Me.SetDesktopLocation(dragX, dragY)
        End If
    End Sub

    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Select Case (e.Button)
            Case MouseButtons.Left
                isMouseDown = True

                mousePoint.X = e.X
                mousePoint.Y = e.Y
                ' Screen coordinates are used because client coordinates would shift along with
                ' the form as it moves.
                mousePoint = Me.PointToScreen(mousePoint)

                myLocation.X = Me.Left
                myLocation.Y = Me.Top
            Case MouseButtons.Right
                ' Each right click reverses the setting and does not start a drag.
                Me.FitRegionToStateImage = Not (Me.FitRegionToStateImage)
        End Select
    End Sub

    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        If e.Button = MouseButtons.Left Then
            isMouseDown = False
        End If
    End Sub


#End Region

End Class
End Namespace
