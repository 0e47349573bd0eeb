''' <summary>
''' Shared program-wide state: a user32 key-polling import, a 301-entry key flag array, the standard
''' GDI AND, copy and OR-paint raster codes, two three-slot object arrays with indices, and player
''' coordinates.
''' </summary>
Module Module1
    Public Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Integer
    Public KeyArray(300) As Boolean
    Public vbSrcAnd As Integer = &H8800C6
    Public vbSrcCopy As Integer = &HCC0020
    Public vbSrcPaint As Integer = &HEE0086
    Public beepic(2) As Object
    Public maskpic(2) As Object
    Public beep As Integer
    Public maskp As Integer
    Public playerleft As Integer
    Public playertop As Integer
End Module
