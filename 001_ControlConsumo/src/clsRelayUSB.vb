' Calls a native relay library through P/Invoke: conectar and desconectar each make one native
' call, toggle the conectado flag when that call returns zero, and show any exception in a message
' box while returning False.
Imports System.Runtime.InteropServices
Public Class clsRelayUSB

    Private conectado As Boolean = False

    <DllImport("DLLRelayChino.dll", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Public Shared Function conectarRelay() As Integer

    End Function

    <DllImport("DLLRelayChino.dll", CharSet:=CharSet.Ansi, CallingConvention:=CallingConvention.Cdecl)>
    Public Shared Function desconectarRelay() As Integer

    End Function

    Public Function conectar() As Boolean
        Try
            If conectarRelay() = 0 Then
                ' Zero counts as success, and the flag is flipped rather than set, so two
                ' successful conectar calls in a row return True and then False.
                conectado = Not conectado
            End If
            Return conectado
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Public Function desconectar() As Boolean
        Try
            If desconectarRelay() = 0 Then
                conectado = Not conectado
            End If
            Return conectado
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

End Class
