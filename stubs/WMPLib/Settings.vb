' Stand-in for the Windows Media Player settings (WMPLib). A picture shown by the stand-in player
' has no play modes, so a mode asked for changes nothing.
Namespace WMPLib

    Public Class Settings
        Public Sub setMode(bstrMode As String, varfMode As Boolean)
        End Sub
    End Class

End Namespace
