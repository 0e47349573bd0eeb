''' <summary>
''' Moves a two-frame sprite around the form with the arrow keys and draws it with masked blits.
''' Load points the beepic and maskpic slots 1 and 2 at Form2's picture controls and takes the
''' sprite size from the Image1 resource. Each Tick switches frames, moves the sprite, repaints the
''' form and then blits.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private playerwidth As Integer
    Private playerheight As Integer
    Private i As Integer

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        KeyArray(e.KeyCode) = True

    End Sub


    Private Sub Form1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        KeyArray(e.KeyCode) = False

    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Form2.Show()

        beepic(1) = Form2.Image1
        beepic(2) = Form2.Image2
        maskpic(1) = Form2.Imagemask1
        maskpic(2) = Form2.Imagemask2

        beepic(1).Image = Form2.Image1.Image
        beepic(2).Image = Form2.Image2.Image

        maskpic(1).Image = Form2.Imagemask1.Image
        maskpic(2).Image = Form2.Imagemask2.Image

        beepic(1).Size = Form2.Image1.Size
        ' Both frames and masks take Image1's size, so they match.
        beepic(2).Size = Form2.Image1.Size

        maskpic(1).Size = Form2.Image1.Size
        maskpic(2).Size = Form2.Image1.Size

        beep = 1
        playerleft = 0
        playertop = 0

        i = 0

        playerwidth = My.Resources.Image1.Width
        playerheight = My.Resources.Image1.Height


    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' i runs 1, 2, 1, 2 (0 becomes 1, then 2, and 3 resets to 1), so frames alternate each
        ' tick and slot 0 is never read.
        i = i + 1
        If i = 3 Then
            i = 1
        End If

        ' Each arrow key that reads as down moves the sprite 10 pixels per tick.
        If GetAsyncKeyState(Keys.Right) <> 0 Then playerleft = playerleft + 10
        If GetAsyncKeyState(Keys.Left) <> 0 Then playerleft = playerleft - 10
        If GetAsyncKeyState(Keys.Up) <> 0 Then playertop = playertop - 10
        If GetAsyncKeyState(Keys.Down) <> 0 Then playertop = playertop + 10
        ' Repainting first erases the sprite's previous position.
        Me.Refresh()

        ' ANDing the mask first clears the sprite's area; ORing the image then fills it, leaving
        ' the background untouched elsewhere, so this order matters.
        BlitterChip.Blit(Me, New Point(playerleft, playertop), maskpic(i), New Rectangle(0, 0, playerwidth, playerheight), vbSrcAnd)
        BlitterChip.Blit(Me, New Point(playerleft, playertop), beepic(i), New Rectangle(0, 0, playerwidth, playerheight), vbSrcPaint)


    End Sub

End Class
