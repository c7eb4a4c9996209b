''' <summary>
''' A grid that paints BackImage behind its cells (the customer display's order list).
''' </summary>
Public Class usrDataGridView
    Inherits DataGridView

    Private _backImage As Image

    Public Property BackImage As Image
        Get
            Return _backImage
        End Get
        Set(value As Image)
            _backImage = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub PaintBackground(graphics As Graphics, clipBounds As Rectangle, gridBounds As Rectangle)
        MyBase.PaintBackground(graphics, clipBounds, gridBounds)
        If _backImage IsNot Nothing Then graphics.DrawImage(_backImage, gridBounds)
    End Sub
End Class
