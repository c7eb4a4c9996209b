Imports System.IO.Ports
Public Class frmKioskoQR

    Public _Observaciones As Double = 0
    Public _Contarjeta As Boolean = False
    Public _ConTigoMoney As Boolean = False
    Public _NroTelf As String = "0"
    Public _Cancelada As Boolean = False
    Public _ParaLlevarID As Integer = 0
    Public VisitaID As Integer = 0

    Private Sub frmKioskoQR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every load sets this flag to True, whatever the caller set before showing the form.
        _ConTigoMoney = True
        ' The relative path resolves against the current working directory; Image.FromFile throws
        ' if qr.jpg is absent.
        Me.PictureBox1.BackgroundImage = Image.FromFile("qr.jpg")
    End Sub

    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        ' The string "0" converts implicitly to the Double 0.
        _Observaciones = "0"
        _Cancelada = True
        Close()
    End Sub

End Class
