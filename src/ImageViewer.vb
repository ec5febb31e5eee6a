''' <summary>
''' 商品画像の拡大表示。渡された画像を全体が見えるように表示し、クリックまたは Esc で閉じる。
''' </summary>
Public Class ImageViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Docked to fill with Zoom mode, the picture scales with the window while keeping its
    ''' proportions, so the whole image stays visible.
    ''' </summary>
    Private ReadOnly picImage As New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}

    Public Property Image As Image
        Get
            Return picImage.Image
        End Get
        Set(ByVal value As Image)
            picImage.Image = value
        End Set
    End Property

    Public Sub New()
        Me.Text = "商品画像"
        Me.ClientSize = New Size(640, 480)
        Me.StartPosition = FormStartPosition.CenterParent
        ' KeyPreview lets the form's KeyDown handler see Esc even while the picture box holds
        ' focus.
        Me.KeyPreview = True
        Me.Controls.Add(picImage)
        AddHandler picImage.Click, Sub() Me.Close()
    End Sub

    Private Sub ImageViewer_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

End Class
