Imports System.Runtime.InteropServices

''' <summary> 
''' Blit corresponds to the WIN32 bit blit api function
''' which is generally considered to be the fastest way to draw bitmaps 
''' </summary>
''' <remarks>
''' BitBlt can be 10 - 100 X faster than using software bitmaps
''' </remarks>
Public NotInheritable Class BlitterChip

    ' WINAPI function
    Private Declare Auto Function BitBlt Lib "gdi32" (ByVal hDestDC As IntPtr, _
   ByVal x As Int32, _
   ByVal y As Int32, _
   ByVal nWidth As Int32, _
   ByVal nHeight As Int32, _
   ByVal hSrcDC As IntPtr, _
   ByVal xSrc As Int32, _
   ByVal ySrc As Int32, _
   ByVal dwRop As Int32) As Int32


    ''' <summary>Blit a bitmap from one iamge to another</summary>
    ''' <param name="destHDC">Handle to target destination device</param>
    ''' <param name="destX">Target destination X</param>
    ''' <param name="destY">Target destination Y</param>
    ''' <param name="width">Width of bitmap to move</param>
    ''' <param name="height">Height of bitmap to move</param>
    ''' <param name="srcHDC">Handle of source device</param>
    ''' <param name="xSrc">Source X</param>
    ''' <param name="ySrc">Source Y</param>
    ''' <param name="mode">Rop constant to indicate merge type</param>

    Public Shared Sub Blit(ByVal destHDC As IntPtr, ByVal destX As Integer, ByVal destY As Integer, _
                ByVal width As Integer, ByVal height As Integer, _
                ByVal srcHDC As IntPtr, ByVal xSrc As Integer, _
                ByVal ySrc As Integer, ByVal mode As Integer)
        ' The mode is the raster operation, for example vbSrcAnd to AND with a mask or vbSrcPaint
        ' to OR a sprite on.
        BitBlt(destHDC, destX, destY, width, height, srcHDC, xSrc, ySrc, mode)

    End Sub

    ''' <summary>Blit a bitmap from one iamge to another</summary>
    ''' <param name="destHDC">Handle to target destination device</param>
    ''' <param name="destPoint">Destination point</param>
    ''' <param name="srcHDC">Handle of source device</param>
    ''' <param name="srcRect">Source rectangle</param>
    ''' <param name="mode">Rop constant to indicate merge type</param>
    Public Shared Sub Blit(ByVal destHDC As IntPtr, ByVal destPoint As Point, _
                ByVal srcHDC As IntPtr, ByVal srcRect As Rectangle, _
                ByVal mode As Integer)
        ' BitBlt copies without scaling, so the destination area takes srcRect's width and height,
        ' and srcRect's Left and Top set the source offset.
        BitBlt(destHDC, destPoint.X, destPoint.Y, srcRect.Width, srcRect.Height, _
        srcHDC, srcRect.Left, srcRect.Top, mode)

    End Sub

    ''' <summary>Blit a bitmap from one surface to another</summary>
    ''' <param name="destSurface">Graphics surface to draw to</param>
    ''' <param name="destPoint">Where in the dest surface to move bitmap to </param>
    ''' <param name="srcSurface">Graphics surface to draw from</param>
    ''' <param name="srcRect">Source rectangle</param>
    ''' <param name="mode">Rop constant to indicate merge type</param>
    Public Shared Sub Blit(ByVal destSurface As Graphics, ByVal destPoint As Point, _
              ByVal srcSurface As Graphics, ByVal srcRect As Rectangle, _
              ByVal mode As Integer)
        'Get the Dc's 
        Dim destHdc As IntPtr = destSurface.GetHdc
        ' Both handles are held until the Blit call returns. While a Graphics has its HDC out, any
        ' other drawing on that Graphics fails.
        Dim srcHdc As IntPtr = srcSurface.GetHdc

        Blit(destHdc, destPoint, srcHdc, srcRect, mode)

        ' Every GetHdc needs a matching ReleaseHdc, or the Graphics stays locked for further
        ' drawing.
        destSurface.ReleaseHdc(destHdc)
        srcSurface.ReleaseHdc(srcHdc)

    End Sub

    ''' <summary>Blit a bitmap from one control to another</summary>
    ''' <param name="destControl">Control to draw to</param>
    ''' <param name="destPoint">Destination location</param>
    ''' <param name="srcControl">Control to draw from</param>
    ''' <param name="srcRect">Rectangle that defines area to draw</param>
    ''' <param name="mode">Rop or merge type to affect blit operation</param>
    Public Shared Sub Blit(ByVal destControl As Control, ByVal destPoint As Point, _
          ByVal srcControl As Control, ByVal srcRect As Rectangle, _
          ByVal mode As Integer)
        Dim destGraphics, srcGraphics As Graphics
        ' Graphics from CreateGraphics draw straight onto the control and are not kept, so the
        ' next repaint of that control erases the result.
        destGraphics = destControl.CreateGraphics
        srcGraphics = srcControl.CreateGraphics

        Blit(destGraphics, destPoint, srcGraphics, srcRect, mode)

        ' Disposed only after the inner Blit has released both HDCs.
        destGraphics.Dispose()
        srcGraphics.Dispose()

    End Sub

End Class
