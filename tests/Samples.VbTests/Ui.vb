Imports System.Collections.Generic
Imports System.Linq
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test on its own STA thread, as a user would sit at the program: a Windows Forms
''' timer, started before any control exists, answers each message box (the evaluation notice)
''' with OK and keeps its text.
''' </summary>
Module Ui

    ''' <summary>
    ''' This list is shared by every test. Run clears it at the start, and the assembly turns off
    ''' test parallelization so two tests never fill it at once.
    ''' </summary>
    Public ReadOnly Messages As New List(Of String)

    Public Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Messages.Clear()
        ' Forms are created, used and disposed on this one thread. Any form still open when the
        ' body ends is disposed here before the thread exits.
        Dim thread As New Thread(
            Sub()
                Cursor.Position = New Point(1279, 1023)
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 20}
                ' A Windows Forms timer ticks only while this thread pumps messages. That includes
                ' the modal loop of a message box, so boxes raised inside a constructor or during
                ' Show still get answered.
                AddHandler timer.Tick, Sub(s, e) Answer()
                timer.Start()
                Try
                    body()
                Catch ex As Exception
                    ' The exception is kept instead of let out, since an unhandled exception on a
                    ' worker thread would end the process instead of failing the test.
                    failure = ex
                End Try
                timer.Dispose()
                For Each form As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    form.Dispose()
                Next
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        thread.Join()
        ' Join waits for the body to finish. Capture and Throw then rethrow the failure on the
        ' calling thread with its original stack trace.
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub Answer()
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            ' Message boxes are recognised by type name, and their text comes from a non-public
            ' field. This depends on the Windows Forms implementation providing that form type and
            ' field.
            If box.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(Field(box, "msgbox_text")))
                box.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            End If
        Next
    End Sub

    Public Function Show(Of T As Form)(form As T) As T
        form.StartPosition = FormStartPosition.Manual
        ' Manual start position puts every form at screen point (10,10), so screen reads in
        ' OnScreen land on the form.
        form.Location = New Point(10, 10)
        form.Show()
        Pump()
        Return form
    End Function

    Public Sub Pump()
        ' Five rounds of DoEvents with a 5 ms sleep give queued messages and the 20 ms timer about
        ' 25 ms to run.
        For i As Integer = 1 To 5
            Application.DoEvents()
            Thread.Sleep(5)
        Next
    End Sub

    ''' <summary>Paints the control as the screen would and returns what it drew.</summary>
    Public Function Paint(control As Control) As Bitmap
        ' Refresh paints at once, and Pump then handles any messages that painting queued.
        control.Refresh()
        Pump()
        Dim shot As New Bitmap(control.Width, control.Height)
        control.DrawToBitmap(shot, New Rectangle(Point.Empty, control.Size))
        Return shot
    End Function

    ''' <summary>The colour the screen shows at a point of the control.</summary>
    Public Function OnScreen(control As Control, x As Integer, y As Integer) As Color
        Dim shot As New Bitmap(1, 1)
        Using g As Graphics = Graphics.FromImage(shot)
            ' One screen pixel is copied at the control point's screen position. It shows whatever
            ' window is on top there.
            g.CopyFromScreen(control.PointToScreen(New Point(x, y)), Point.Empty, New Size(1, 1))
        End Using
        Return shot.GetPixel(0, 0)
    End Function

    ''' <summary>Raises one of the control's input handlers (OnMouseEnter, OnMouseDown, ...).</summary>
    Public Sub Raise(control As Control, handler As String, e As EventArgs)
        Dim method As MethodInfo = Nothing
        Dim type As Type = control.GetType()
        ' The search climbs base types with DeclaredOnly until a handler takes e's runtime type. A
        ' name found nowhere runs past Object and fails with a NullReferenceException on Nothing.
        While method Is Nothing
            ' The parameter type is taken from e itself. So MouseEventArgs selects
            ' OnMouseDown(MouseEventArgs), and EventArgs.Empty selects OnMouseEnter(EventArgs).
            method = type.GetMethod(handler, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly, Nothing, New Type() {e.GetType()}, Nothing)
            type = type.BaseType
        End While
        method.Invoke(control, New Object() {e})
    End Sub

    Public Function Mouse(button As MouseButtons, x As Integer, y As Integer) As MouseEventArgs
        ' This builds a single click with zero wheel delta.
        Return New MouseEventArgs(button, 1, x, y, 0)
    End Function

    Public Function Field(target As Object, name As String) As Object
        Dim type As Type = target.GetType()
        While type IsNot Nothing
            ' DeclaredOnly plus the climb through base types reaches private fields declared in
            ' base classes, which a single lookup on the derived type would miss.
            Dim info As FieldInfo = type.GetField(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            If info IsNot Nothing Then Return info.GetValue(target)
            type = type.BaseType
        End While
        Throw New MissingFieldException(target.GetType().Name, name)
    End Function

    Public Function Find(Of T As Control)(root As Control, name As String) As T
        ' The search covers all descendants. Single throws when the name matches no control or
        ' more than one.
        Return CType(root.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>
    ''' Controls are yielded depth first, each before its own children, by recursing into every
    ''' child.
    ''' </summary>
    Public Iterator Function All(root As Control) As IEnumerable(Of Control)
        For Each child As Control In root.Controls
            Yield child
            For Each grandChild As Control In All(child)
                Yield grandChild
            Next
        Next
    End Function

    Public Sub SameColor(expected As Color, actual As Color)
        ' ARGB integers are compared because Color equality also weighs whether a colour is named.
        ' A named Color.Blue would differ from the same value read back from a bitmap.
        Assert.Equal(expected.ToArgb(), actual.ToArgb())
    End Sub

End Module
