' Stand-in for the ZKTeco attendance device SDK (zkemkeeper.CZKEM). No device is attached here:
' every operation fails, and the last error says the reader is not connected.
Namespace zkemkeeper

    Public Class CZKEM

        Private Const SinLector As Integer = -1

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
