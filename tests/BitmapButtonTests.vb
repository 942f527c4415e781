''' <summary>The BitmapButton control paints the image of its mouse state, with the caption centred.</summary>
Public Class BitmapButtonTests

    Private Shared Function Solid(c As Color) As Bitmap
        Dim b As New Bitmap(20, 20)
        Using g = Graphics.FromImage(b)
            g.Clear(c)
        End Using
        Return b
    End Function

    ''' <summary>
    ''' DrawToBitmap runs the control's own painting, which is also what raises the Paint handler
    ''' counted below.
    ''' </summary>
    Private Shared Function Render(btn As BitmapButton.BitmapButton) As Bitmap
        Dim bmp As New Bitmap(btn.Width, btn.Height)
        btn.DrawToBitmap(bmp, New Rectangle(0, 0, btn.Width, btn.Height))
        Return bmp
    End Function

    <Fact>
    Public Sub PaintsTheImageOfEachMouseStateAndCentresTheCaption()
        Using btn As New BitmapButton.BitmapButton()
            btn.BackgroundImageValue = Solid(Color.Red)
            btn.hoverImageValue = Solid(Color.Lime)
            btn.PressedImageValue = Solid(Color.Blue)
            btn.Size = New Size(112, 56)
            Dim painted = 0
            AddHandler btn.Paint, Sub() painted += 1
            ' Pixel (5,5) is near the corner, clear of the centred caption, so it shows which
            ' state image was painted; before any mouse event that is the background image.
            Assert.Equal(Color.Red.ToArgb(), Render(btn).GetPixel(5, 5).ToArgb())
            Assert.True(painted > 0)
            ' OnMouseEnter is protected, so it is raised by name; from then on the hover image is
            ' painted.
            TestUi.Raise(btn, "OnMouseEnter", EventArgs.Empty)
            Assert.Equal(Color.Lime.ToArgb(), Render(btn).GetPixel(5, 5).ToArgb())
            btn.Text = "W"
            btn.ForeColor = Color.Black
            Dim mouse As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
            TestUi.Raise(btn, "OnMouseDown", mouse)
            Dim pressed = Render(btn)
            Assert.Equal(Color.Blue.ToArgb(), pressed.GetPixel(5, 5).ToArgb())
            ' The caption is drawn in the middle of the control, not at its edges.
            Dim dark = Enumerable.Range(40, 32).Any(Function(x) Enumerable.Range(20, 16).Any(Function(y) pressed.GetPixel(x, y).ToArgb() = Color.Black.ToArgb()))
            Assert.True(dark)
            ' Pixel (10,28) is level with the caption rows but left of the searched box (x 40-71,
            ' y 20-35), so it still shows the pressed colour.
            Assert.Equal(Color.Blue.ToArgb(), pressed.GetPixel(10, 28).ToArgb())
            ' Releasing the button without leaving the control returns to the hover image, not the
            ' background.
            TestUi.Raise(btn, "OnMouseUp", mouse)
            Assert.Equal(Color.Lime.ToArgb(), Render(btn).GetPixel(5, 5).ToArgb())
        End Using
    End Sub

End Class
