' Stand-in for the ZKTeco attendance device SDK (zkemkeeper.CZKEM). No device is attached here:
' no connection is made, every operation fails, the last error says the reader is not connected,
' and no event is ever raised.
Namespace zkemkeeper

    Public Class CZKEM

        Private Const SinLector As Integer = -1

        Public Event OnAttTransactionEx(sEnrollNumber As String, iIsInValid As Integer, iAttState As Integer, iVerifyMethod As Integer, iYear As Integer, iMonth As Integer, iDay As Integer, iHour As Integer, iMinute As Integer, iSecond As Integer, iWorkCode As Integer)
        Public Event OnVerify(iUserID As Integer)
        Public Event OnNewUser(iEnrollNumber As Integer)
        Public Event OnEnrollFingerEx(sEnrollNumber As String, iFingerIndex As Integer, iActionResult As Integer, iTemplateLength As Integer)

        ''' <summary>
        ''' Fails at once for any address and port without touching the network, where the SDK's
        ''' Connect_Net opens a connection to the device.
        ''' </summary>
        Public Function Connect_Net(IPAdd As String, Port As Integer) As Boolean
            Return False
        End Function

        Public Sub Disconnect()
        End Sub

        Public Function RegEvent(dwMachineNumber As Integer, EventMask As Integer) As Boolean
            Return False
        End Function

        Public Function ACUnlock(dwMachineNumber As Integer, Delay As Integer) As Boolean
            Return False
        End Function

        Public Function CancelOperation() As Boolean
            Return False
        End Function

        Public Function GetLastError(ByRef dwErrorCode As Integer) As Boolean
            dwErrorCode = SinLector
            Return True
        End Function

        Public Function ReadAllTemplate(dwMachineNumber As Integer) As Boolean
            Return False
        End Function

        Public Function ReadAllUserID(dwMachineNumber As Integer) As Boolean
            Return False
        End Function

        Public Function SSR_DelUserTmpExt(dwMachineNumber As Integer, dwEnrollNumber As String, dwFingerIndex As Integer) As Boolean
            Return False
        End Function

        Public Function SSR_GetAllUserInfo(dwMachineNumber As Integer, ByRef dwEnrollNumber As String, ByRef Name As String, ByRef Password As String, ByRef Privilege As Integer, ByRef Enabled As Boolean) As Boolean
            Return False
        End Function

        Public Function StartEnrollEx(UserID As String, FingerID As Integer, Flag As Integer) As Boolean
            Return False
        End Function

        Public Function StartIdentify() As Boolean
            Return False
        End Function

    End Class

End Namespace
