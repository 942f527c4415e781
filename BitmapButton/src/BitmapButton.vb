''' <summary>
''' A custom control that shows one of three images, for normal, hover and pressed, and draws its
''' text centered on top. Mouse enter, leave, down and up each set the shared state field and call
''' Invalidate, and OnPaint later reads that field to pick the image to stretch over the whole
''' control. The images are set from outside through the three properties.
''' </summary>
Public Class BitmapButton
    Inherits System.Windows.Forms.Control


#Region " Class variables "
    ''' <summary>
    ''' The three values the state field can hold, each matching one image in OnPaint.
    ''' </summary>
    Const MNORMAL As Byte = 0
    Const MHOVER As Byte = 1
    Const MPRESSED As Byte = 2

    Dim backgroundImg As Image
    Dim pressedImg As Image
    Dim hoverImg As Image
    ''' <summary>
    ''' Despite its name, this holds any of the three states, not just whether the button is
    ''' pressed.
    ''' </summary>
    Dim pressed As Byte ' 0: normal, 1: hover, 2: pressed
#End Region


#Region " Properties "

    ''' <summary> Define the image object. </summary>
    Public Property BackgroundImageValue() As System.Drawing.Image
        Get
            Return Me.backgroundImg
        End Get
        Set(ByVal Value As Drawing.Image)
            Me.backgroundImg = Value
        End Set
    End Property

    ''' <summary> Define the pressed image object. </summary>
    Public Property PressedImageValue() As Image
        Get
            Return pressedImg
        End Get
        Set(ByVal Value As Image)
            pressedImg = Value
        End Set
    End Property

    ''' <summary> Define the hover image object. </summary>
    Public Property hoverImageValue() As Image
        Get
            Return hoverImg
        End Get
        Set(ByVal Value As Image)
            hoverImg = Value
        End Set
    End Property

#End Region

    ''' <summary>MouseEnter Event</summary>
    Private Sub CButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        pressed = MHOVER
        Me.Invalidate()
    End Sub

    ''' <summary>Mouse leave</summary>
    Private Sub CButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        pressed = MNORMAL
        Me.Invalidate()
    End Sub

    ''' <summary>Mouse down (clicked)</summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        pressed = MPRESSED
        Me.Invalidate()
        MyBase.OnMouseDown(e)
    End Sub

    ''' <summary>Mouse up</summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Releasing returns to hover rather than normal, because only MouseLeave resets the state
        ' to normal.
        pressed = MHOVER
        Me.Invalidate()
        MyBase.OnMouseUp(e)
    End Sub

    ''' <summary>Paint event</summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Only the image for the current state is drawn; if that image is Nothing, no image is
        ' drawn at all, with no fall back to the normal image.
        Select Case pressed
            Case MNORMAL ' Normal image
                If Me.backgroundImg IsNot Nothing Then
                    e.Graphics.DrawImage(Me.backgroundImg, 0, 0, Me.Width, Me.Height)
                End If
            Case MHOVER ' Hover image
                If Me.hoverImg IsNot Nothing Then
                    e.Graphics.DrawImage(Me.hoverImg, 0, 0, Me.Width, Me.Height)
                End If
            Case MPRESSED ' Pressed image
                If Me.pressedImg IsNot Nothing Then
                    e.Graphics.DrawImage(Me.pressedImg, 0, 0, Me.Width, Me.Height)
                End If
        End Select
        ' Called after the image is drawn, so Paint handlers draw over the image, and the text
        ' then goes over both.
        MyBase.OnPaint(e)

        ' Paint text
        If Me.Text.Length > 0 Then ' Draw only if has text
            Dim size As SizeF = e.Graphics.MeasureString(Me.Text, Me.Font)
            Using textBrush As New SolidBrush(Me.ForeColor)
                ' Centers the measured text: with a client width of 100 and text 40 wide, x = (100
                ' - 40) / 2 = 30.
                e.Graphics.DrawString(Me.Text, Me.Font, textBrush, ((Me.ClientSize.Width - size.Width) / 2.0F), ((Me.ClientSize.Height - size.Height) / 2.0F))
            End Using
        End If
    End Sub

    ''' <summary> Constructor </summary>
    Public Sub New()
        MyBase.New()
        ' Starts in the normal state, so the background image is drawn until the mouse first
        ' enters.
        Me.pressed = MNORMAL
        Me.InitializeComponent()
    End Sub

End Class
