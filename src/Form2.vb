''' <summary>
''' Its four picture boxes and their images are set up in InitializeComponent.
''' </summary>
Public Class Form2

End Class
