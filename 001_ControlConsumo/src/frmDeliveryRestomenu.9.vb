Imports System.Net.Http
Imports ControlConsumoLib.clsDeliveryRestomenu
Imports Newtonsoft.Json

Partial Public Class frmDeliveryRestomenu
    Inherits Form

    Public Async Sub tick1() Handles TimerRestomenu.Tick
        ProcesarRestomenu()
        ' PedidosYa and Patio calls start only after Tapeke processing completes.
        Await ProcesarTapeke()
        ' Each tick rechecks these flags.
        If _PedidosYaAPI Then
            ComenzarLlamadaPedidosYaApi()
        End If

        If _PatioAPI Then
            ComenzarLlamadaPatioApi()
        End If
    End Sub

End Class
