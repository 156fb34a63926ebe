Imports System.Linq
Imports Dalvafen.FreeShapeButton

''' <summary>The Visual Basic sample programs, each through the form its start creates.</summary>
Public Class SampleTests

    ''' <summary>
    ''' The whole body runs on the STA thread that Ui.Run creates. A failed assertion there is
    ''' caught and rethrown by Run on the test's own thread.
    ''' </summary>
    <Fact>
    Public Sub Sample3CheckBoxSwitchesLookOnHoverAndShowsCheckedImageAfterClick()
        Ui.Run(
            Sub()
                Dim form As Form = Ui.Show(New Sample3.Form1())
                ' Ui.Messages holds one text for each message box the timer answered while this
                ' form was built and shown. Run clears it first, so the count belongs to this
                ' sample alone.
                Assert.Equal(6, Ui.Messages.Count)
                Assert.All(Ui.All(form).OfType(Of FreeShapeCheckBox)(), Sub(c) Assert.NotNull(c.NormalCheckedImage))
                Assert.All(Ui.All(form).OfType(Of FreeShapeRadioButton)(), Sub(c) Assert.NotNull(c.NormalUncheckedImage))
                Dim box As FreeShapeCheckBox = Ui.Find(Of FreeShapeCheckBox)(form, "freeShapeCheckBox1")
                ' Input handlers are invoked directly, not by real input, so the hover look is
                ' read only after Paint has pumped the resulting messages.
                Ui.Raise(box, "OnMouseEnter", EventArgs.Empty)
                Ui.Paint(box)
                ' Same, not Equal: hovering must put the HoverFont object itself on the control.
                Assert.Same(box.HoverFont, box.Font)
                Assert.Equal(Color.Blue, box.ForeColor)
                box.Focus()
                ' Down, up and click form one full click. The leave that follows drops the hover
                ' look, so the final paint shows the plain checked image.
                Ui.Raise(box, "OnMouseDown", Ui.Mouse(MouseButtons.Left, 5, 5))
                Ui.Raise(box, "OnMouseUp", Ui.Mouse(MouseButtons.Left, 5, 5))
                Ui.Raise(box, "OnClick", EventArgs.Empty)
                Ui.Raise(box, "OnMouseLeave", EventArgs.Empty)
                ' This compares the checked image's corner colour with the colour painted at the
                ' click point. It passes only once the click has switched the box to its checked
                ' look.
                Ui.SameColor(box.NormalCheckedImage.GetPixel(0, 0), Ui.Paint(box).GetPixel(5, 5))
            End Sub)
    End Sub

    <Fact>
    Public Sub Sample1TickBoxSwitchesFitRegionForAllElevenControls()
        Ui.Run(
            Sub()
                Dim form As Form = Ui.Show(New Sample1.Form1())
                Dim tick As CheckBox = Ui.Find(Of CheckBox)(form, "checkBoxFitRegionToStateImage")
                ' Each entry is a closure that reads FitRegionToStateImage when called. That lets
                ' the same list be checked again after every change of the tick box.
                Dim fits As New List(Of Func(Of Boolean))
                fits.AddRange(Ui.All(form).OfType(Of FreeShapeButton)().Select(Function(c) New Func(Of Boolean)(Function() c.FitRegionToStateImage)))
                fits.AddRange(Ui.All(form).OfType(Of FreeShapeCheckBox)().Select(Function(c) New Func(Of Boolean)(Function() c.FitRegionToStateImage)))
                fits.AddRange(Ui.All(form).OfType(Of FreeShapeRadioButton)().Select(Function(c) New Func(Of Boolean)(Function() c.FitRegionToStateImage)))
                ' Eleven controls are counted across the three shaped types together.
                Assert.Equal(11, fits.Count)
                Assert.Equal(11, Ui.Messages.Count)
                Assert.All(fits, Sub(fit) Assert.False(fit()))
                ' Setting Checked in code raises the sample's handler, which must push the value
                ' into every one of the eleven controls.
                tick.Checked = True
                Assert.All(fits, Sub(fit) Assert.True(fit()))
                tick.Checked = False
                Assert.All(fits, Sub(fit) Assert.False(fit()))
            End Sub)
    End Sub

    <Fact>
    Public Sub Sample6FormIsShapedDraggedToggledAndClosed()
        Ui.Run(
            Sub()
                ' The form is typed as Sample6.Form1 so that FitRegionToStateImage can be read
                ' from it.
                Dim form As Sample6.Form1 = Ui.Show(New Sample6.Form1())
                Assert.Equal(12, Ui.Messages.Count)
                Ui.Paint(form)
                Dim client As Point = form.PointToScreen(Point.Empty)
                ' The client origin in screen coordinates minus the form's screen Left and Top
                ' gives that origin in window coordinates, which is the space Region uses. The
                ' shaped region must contain it.
                Assert.True(form.Region.IsVisible(client.X - form.Left, client.Y - form.Top))

                Dim pad As FreeShapeButton = Ui.Find(Of FreeShapeButton)(form, "freeShapeButtonCenter")
                pad.Focus()
                Ui.Raise(pad, "OnMouseEnter", EventArgs.Empty)
                ' Enter and move come before the press, so the press lands on a hovered control,
                ' as it would for a user.
                Ui.Raise(pad, "OnMouseMove", Ui.Mouse(MouseButtons.None, 20, 20))
                Ui.Raise(pad, "OnMouseDown", Ui.Mouse(MouseButtons.Left, 20, 20))
                Ui.Paint(pad)
                ' OnScreen reads the real screen rather than DrawToBitmap, so this checks the
                ' pressed image as actually displayed.
                Ui.SameColor(pad.ActiveImage.GetPixel(20, 20), Ui.OnScreen(pad, 20, 20))
                Ui.Raise(pad, "OnMouseUp", Ui.Mouse(MouseButtons.Left, 20, 20))
                Ui.Paint(pad)
                Ui.SameColor(pad.NormalImage.GetPixel(20, 20), Ui.OnScreen(pad, 20, 20))

                Dim start As Point = form.Location
                Ui.Raise(form, "OnMouseDown", Ui.Mouse(MouseButtons.Left, 10, 10))
                Ui.Raise(form, "OnMouseMove", Ui.Mouse(MouseButtons.Left, 30, 25))
                Ui.Raise(form, "OnMouseUp", Ui.Mouse(MouseButtons.Left, 30, 25))
                ' Dragging from (10,10) to (30,25) with the left button moves the form by the
                ' pointer's delta: 30−10=20 and 25−10=15.
                Assert.Equal(New Point(start.X + 20, start.Y + 15), form.Location)
                Ui.Raise(form, "OnMouseMove", Ui.Mouse(MouseButtons.None, 50, 50))
                ' A buttonless move after the release leaves the location unchanged, which shows
                ' the drag ended on mouse up.
                Assert.Equal(New Point(start.X + 20, start.Y + 15), form.Location)

                Ui.Raise(form, "OnMouseDown", Ui.Mouse(MouseButtons.Right, 10, 10))
                Ui.Paint(form)
                ' The first right press turns region fitting off, so it must have been on before,
                ' and the Region is cleared.
                Assert.False(form.FitRegionToStateImage)
                Assert.Null(form.Region)
                Ui.Raise(form, "OnMouseDown", Ui.Mouse(MouseButtons.Right, 10, 10))
                Ui.Paint(form)
                ' A second right press turns fitting back on, and painting gives the form a Region
                ' again.
                Assert.NotNull(form.Region)

                Ui.Raise(form, "OnDoubleClick", EventArgs.Empty)
                ' A double click must close the form, which disposes a modeless form.
                Assert.True(form.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub Sample5TabsHoldFiveShapedControlsEach()
        Ui.Run(
            Sub()
                Dim form As Form = Ui.Show(New Sample5.Form1())
                Dim tabs As TabControl = Ui.Find(Of TabControl)(form, "tabControl1")
                Dim pages As TabPage() = tabs.TabPages.Cast(Of TabPage)().ToArray()
                Assert.Equal(3, pages.Length)
                For Each page As TabPage In pages
                    ' Selecting each page and pumping lets that page show its controls before they
                    ' are painted. Each painted control must then have a Region.
                    tabs.SelectedTab = page
                    Ui.Pump()
                    Dim shaped As Control() = page.Controls.Cast(Of Control)().ToArray()
                    Assert.Equal(5, shaped.Length)
                    For Each control As Control In shaped
                        Ui.Paint(control)
                        Assert.NotNull(control.Region)
                    Next
                Next
                Assert.All(Ui.All(form).OfType(Of FreeShapeButton)(), Sub(c) Assert.NotNull(c.NormalImage))
                Assert.All(Ui.All(form).OfType(Of FreeShapeCheckBox)(), Sub(c) Assert.NotNull(c.NormalCheckedImage))
                Assert.All(Ui.All(form).OfType(Of FreeShapeRadioButton)(), Sub(c) Assert.NotNull(c.NormalCheckedImage))
                Assert.Equal(15, Ui.Messages.Count)
            End Sub)
    End Sub

End Class
