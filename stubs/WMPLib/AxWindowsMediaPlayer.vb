' Stand-in for the Windows Media Player control (AxWMPLib.AxWindowsMediaPlayer). No media engine
' here: the control shows the file at URL when it is a picture (an animated GIF plays), nothing else.
Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits PictureBox

        Public Property OcxState As AxHost.State
        Public Property uiMode As String
        Public ReadOnly Property settings As New WMPLib.Settings

        Public Property stretchToFit As Boolean
            Get
                Return SizeMode = PictureBoxSizeMode.StretchImage
            End Get
            Set(value As Boolean)
                SizeMode = If(value, PictureBoxSizeMode.StretchImage, PictureBoxSizeMode.Normal)
            End Set
        End Property

        Public Property URL As String
            Get
                Return ImageLocation
            End Get
            Set(value As String)
                ImageLocation = value
            End Set
        End Property
    End Class

End Namespace
