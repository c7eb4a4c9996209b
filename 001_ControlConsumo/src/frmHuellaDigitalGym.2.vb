Partial Public Class frmHuellaDigitalGym

    ''' <summary>
    ''' Connects reader n (0 the first, 1 the second) at ip on the device's TCP port and routes its
    ''' check-ins to that reader's handler; only the first reader reports verification and
    ''' enrolment. estado gets "Conectado" or "Desconectado".
    ''' </summary>
    Sub conectar(ip As String, lector As zkemkeeper.CZKEM, n As Integer, ByRef estado As String)
        iMachineNumber = 1
        If lector.Connect_Net(ip.Trim, 4370) Then
            If n = 0 Then
                bIsConnected1 = True
                AddHandler lector.OnAttTransactionEx, AddressOf AxCZKEM1_OnAttTransactionEx1
                AddHandler lector.OnVerify, AddressOf AxCZKEM1_OnVerify
                AddHandler lector.OnNewUser, AddressOf AxCZKEM1_OnNewUser
                AddHandler lector.OnEnrollFingerEx, AddressOf AxCZKEM1_OnEnrollFingerEx
            Else
                AddHandler lector.OnAttTransactionEx, AddressOf AxCZKEM1_OnAttTransactionEx2
            End If
            ' 65535 asks the device for every kind of event.
            lector.RegEvent(iMachineNumber, 65535)
            estado = "Conectado"
        Else
            estado = "Desconectado"
        End If
    End Sub

    Sub desconectar(lector As zkemkeeper.CZKEM, n As Integer)
        lector.Disconnect()
        If n = 0 Then bIsConnected1 = False
    End Sub

End Class
