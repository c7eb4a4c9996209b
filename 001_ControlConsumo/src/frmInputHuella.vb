' Connects to the reader named in the settings on load, listens for its transaction events while
' the form is open, and disconnects on closing. Each event's enroll number is looked up with
' ctlClientes, and the name or a not-found text goes into lblResultado.
Imports ControlConsumoLib
''' <summary>
''' Checks whose fingerprint is on the reader (the first address of SettingPuertoBalanza): the
''' client enrolled under that code is shown.
''' </summary>
Public Class frmInputHuella

    Private ReadOnly lector As New zkemkeeper.CZKEM

    Private Sub frmInputHuella_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the text before the first ';' counts, trimmed; a setting without ';' is used whole.
        Dim ip As String = My.Settings.SettingPuertoBalanza.Split(";"c)(0).Trim
        If lector.Connect_Net(ip, 4370) Then
            ' The handler is attached only after a successful connect, so a failed connect leaves
            ' the form without events.
            AddHandler lector.OnAttTransactionEx, AddressOf lector_OnAttTransactionEx
            lector.RegEvent(1, 65535)
            lblConectado.Text = "Conectado"
        Else
            lblConectado.Text = "Desconectado"
        End If
    End Sub

    Private Sub lector_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer,
                                          ByVal iMonth As Integer, ByVal iDay As Integer, ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        Dim cli As New ctlClientes
        Dim nombre As String = ""
        Dim apellido As String = ""
        cli.getClienteNombreParaHuellaPorCodigo(sEnrollNumber, nombre, apellido)
        ' GetID = 0 after the lookup is taken as no client: code 15, for example, then shows
        ' "Huella 15 sin cliente registrado".
        Dim texto As String = If(cli.GetID = 0, "Huella " & sEnrollNumber & " sin cliente registrado", nombre & " " & apellido)
        ' Invoke runs the label update on the form's own thread, whichever thread raised the
        ' event.
        Me.Invoke(New MethodInvoker(Sub() lblResultado.Text = texto))
    End Sub

    Private Sub frmInputHuella_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        lector.Disconnect()
    End Sub

End Class
