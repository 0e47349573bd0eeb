''' <summary>
''' Checks that BlitterChip.Blit moves a 2x2 source rectangle to a destination point, combining it
''' with existing pixels per raster mode and leaving outside pixels untouched.
''' </summary>
Public Class BlitterChipTests

    <Fact>
    Public Sub BlitCombinesTheSourceAreaIntoTheDestinationByMode()
        Dim back = Color.FromArgb(255, &H33, &H66, &H99)
        Dim corner = Color.FromArgb(255, &HFF, &HFF, &HFF)
        Dim area = Color.FromArgb(255, &HF0, &HF, &H55)
        ' Both colours are opaque, so alpha stays FF; for vbSrcAnd the RGB bytes become 30, 06,
        ' 11, and for vbSrcPaint F3, 6F, DD.
        Dim expected = New Dictionary(Of Integer, Integer) From {
            {vbSrcCopy, area.ToArgb()},
            {vbSrcAnd, back.ToArgb() And area.ToArgb()},
            {vbSrcPaint, back.ToArgb() Or area.ToArgb()}}
        For Each mode In expected.Keys
            Using dest As New Bitmap(4, 4), src As New Bitmap(4, 4)
                src.SetPixel(0, 0, corner)
                src.SetPixel(1, 1, area)
                src.SetPixel(2, 2, area)
                Using destSurface = Graphics.FromImage(dest), srcSurface = Graphics.FromImage(src)
                    destSurface.Clear(back)
                    ' Source (1,1)-(2,2) lands at destination (2,2)-(3,3); the white corner lies
                    ' outside.
                    BlitterChip.Blit(destSurface, New Point(2, 2), srcSurface, New Rectangle(1, 1, 2, 2), mode)
                End Using
                Assert.Equal(expected(mode), dest.GetPixel(2, 2).ToArgb())
                Assert.Equal(expected(mode), dest.GetPixel(3, 3).ToArgb())
                Assert.Equal(back.ToArgb(), dest.GetPixel(1, 1).ToArgb())
            End Using
        Next
    End Sub

End Class
