''' <summary>
''' Its four picture boxes and their images are set up in InitializeComponent.
''' </summary>
Public Class Form2

    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Form1 blits from these picture boxes every tick, so the user may not close the sheet.
        e.Cancel = e.CloseReason = CloseReason.UserClosing

    End Sub

End Class
