''' <summary>
''' Form1 shown as the program shows it, Form2 moved beside it, and the timer pumped tick by tick.
''' The keys are held on the X display with xdotool.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Uses the project's default Form1 instance.
    ''' </summary>
    Private ReadOnly main As Form1 = Global.WindowsApplication1.My.MyProject.Forms.Form1
    Private ReadOnly sheet As Form2
    Private ReadOnly frames As Integer()
    Private ticks As Integer

    Public Sub New()
        ' Counted before Show so Pump can wait for whole timer ticks.
        AddHandler main.Timer1.Tick, Sub() ticks += 1
        main.Show()
        sheet = Global.WindowsApplication1.My.MyProject.Forms.Form2
        ' Placed to the right so Form2 does not cover the client area ScreenAt reads.
        sheet.Location = New Point(main.Right + 20, main.Top)
        ' The top-left pixel colour of each frame bitmap, used to tell whether the sprite is drawn
        ' at a screen point.
        frames = {CType(sheet.Image1.Image, Bitmap).GetPixel(0, 0).ToArgb(), CType(sheet.Image2.Image, Bitmap).GetPixel(0, 0).ToArgb()}
        Pump(1)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Releases the arrow keys so one held by a test does not carry into the next.
        Keys("keyup", "Left Up Right Down")
        main.Dispose()
        sheet.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the message loop until that many more ticks have fired; it does not return while the
    ''' timer is stopped.
    ''' </summary>
    Private Sub Pump(count As Integer)
        Dim target = ticks + count
        Do While ticks < target
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    Private Shared Sub Keys(action As String, names As String)
        ' Waits for xdotool to exit so the key state is set before the next Pump.
        Process.Start("xdotool", action & " " & names).WaitForExit()
    End Sub

    ''' <summary>The colour on screen at a point of Form1's client area.</summary>
    Private Function ScreenAt(x As Integer, y As Integer) As Integer
        Using shot As New Bitmap(1, 1), surface = Graphics.FromImage(shot)
            surface.CopyFromScreen(main.PointToScreen(New Point(x, y)), Point.Empty, shot.Size)
            Return shot.GetPixel(0, 0).ToArgb()
        End Using
    End Function

    <Fact>
    Public Sub StartShowsForm2WithItsFramesAndMasks()
        Assert.True(sheet.Visible)
        For Each picture In {sheet.Image1, sheet.Image2, sheet.Imagemask1, sheet.Imagemask2}
            Assert.Equal(New Size(29, 38), picture.Image.Size)
        Next
        sheet.Close()
        Pump(2)
        Assert.False(sheet.IsDisposed)
    End Sub

    <Fact>
    Public Sub TicksDrawBothFramesInTurnAtTheTopLeftCorner()
        Dim seen As New List(Of Integer)
        For n = 1 To 4
            Pump(1)
            seen.Add(ScreenAt(10, 10))
        Next
        ' Over four ticks the colour at (10,10) takes both frame colours and no other.
        Assert.Equal(frames.OrderBy(Function(c) c), seen.Distinct().OrderBy(Function(c) c))
    End Sub

    <Fact>
    Public Sub AHeldArrowKeyMovesTheSpriteTenPixelsATickUntilLetGo()
        Keys("keydown", "Right")
        Pump(3)
        Keys("keyup", "Right")
        Keys("keydown", "Down")
        Pump(2)
        Keys("keyup", "Down")
        Pump(2)
        ' Three ticks of 10 right and two down from (0,0); the last two ticks without a key add
        ' nothing.
        Assert.Equal(30, playerleft)
        Assert.Equal(20, playertop)
        Assert.Contains(ScreenAt(40, 30), frames)
        Assert.DoesNotContain(ScreenAt(10, 10), frames)
    End Sub

    <Fact>
    Public Sub TheSpriteRunsPastTheLeftAndTopEdgesDrawingWhatIsLeftInside()
        Keys("keydown", "Left Up")
        Pump(1)
        Keys("keyup", "Left Up")
        Pump(1)
        Assert.Contains(ScreenAt(5, 5), frames)
        ' After one tick the 29 by 38 sprite sits at (-10,-10), ending at x 19 and y 28.
        Assert.DoesNotContain(ScreenAt(25, 5), frames)
        Assert.DoesNotContain(ScreenAt(5, 35), frames)
        Keys("keydown", "Left Up")
        ' Four more held ticks reach -50; Dispose releases the keys.
        Pump(4)
        Assert.Equal(-50, playerleft)
        Assert.Equal(-50, playertop)
    End Sub

End Class
