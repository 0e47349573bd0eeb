<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.Image2 = New System.Windows.Forms.PictureBox
        Me.Imagemask1 = New System.Windows.Forms.PictureBox
        Me.Imagemask2 = New System.Windows.Forms.PictureBox
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Imagemask1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Imagemask2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Image1
        '
        Me.Image1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Image1.Image = My.Resources.Resources.Image1
        Me.Image1.InitialImage = My.Resources.Resources.Image1
        Me.Image1.Location = New System.Drawing.Point(24, 38)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(29, 38)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image1.TabIndex = 0
        Me.Image1.TabStop = False
        Me.Image1.WaitOnLoad = True
        '
        'Image2
        '
        Me.Image2.Image = My.Resources.Resources.Image2
        Me.Image2.InitialImage = My.Resources.Resources.Image2
        Me.Image2.Location = New System.Drawing.Point(59, 38)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(29, 38)
        Me.Image2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image2.TabIndex = 1
        Me.Image2.TabStop = False
        Me.Image2.WaitOnLoad = True
        '
        'Imagemask1
        '
        Me.Imagemask1.Image = My.Resources.Resources.Image1Mask
        Me.Imagemask1.InitialImage = My.Resources.Resources.Image1Mask
        Me.Imagemask1.Location = New System.Drawing.Point(24, 82)
        Me.Imagemask1.Name = "Imagemask1"
        Me.Imagemask1.Size = New System.Drawing.Size(29, 38)
        Me.Imagemask1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Imagemask1.TabIndex = 3
        Me.Imagemask1.TabStop = False
        Me.Imagemask1.WaitOnLoad = True
        '
        'Imagemask2
        '
        Me.Imagemask2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Imagemask2.Image = My.Resources.Resources.Image2Mask
        Me.Imagemask2.InitialImage = My.Resources.Resources.Image2Mask
        Me.Imagemask2.Location = New System.Drawing.Point(59, 82)
        Me.Imagemask2.Name = "Imagemask2"
        Me.Imagemask2.Size = New System.Drawing.Size(29, 38)
        Me.Imagemask2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Imagemask2.TabIndex = 2
        Me.Imagemask2.TabStop = False
        Me.Imagemask2.WaitOnLoad = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.Imagemask1)
        Me.Controls.Add(Me.Imagemask2)
        Me.Controls.Add(Me.Image2)
        Me.Controls.Add(Me.Image1)
        Me.Name = "Form2"
        Me.Text = "Form2"
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Imagemask1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Imagemask2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents Image2 As System.Windows.Forms.PictureBox
    Friend WithEvents Imagemask1 As System.Windows.Forms.PictureBox
    Friend WithEvents Imagemask2 As System.Windows.Forms.PictureBox
End Class
