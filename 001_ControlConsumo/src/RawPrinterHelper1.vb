' Writes raw bytes to a named Windows printer through the spooler API in winspool.Drv, so control
' codes reach the device untouched. SendStringToPrinter copies the text to unmanaged memory as
' ANSI and frees it afterwards. SendBytesToPrinter opens the printer, wraps the bytes in one
' document of one page, writes them and closes the printer. The result is true only when
' WritePrinter itself succeeded.
Imports System.Runtime.InteropServices

''' <summary>Sends raw bytes (ESC/POS commands, the cash drawer pulse) straight to a Windows printer.</summary>
Public Class RawPrinterHelper1
    ''' <summary>
    ''' The sequential ANSI layout matches the DOC_INFO_1A structure that StartDocPrinterA takes at
    ''' level 1.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)>
    Private Class DOCINFOA
        <MarshalAs(UnmanagedType.LPStr)> Public pDocName As String
        <MarshalAs(UnmanagedType.LPStr)> Public pOutputFile As String
        <MarshalAs(UnmanagedType.LPStr)> Public pDataType As String
    End Class

    <DllImport("winspool.Drv", EntryPoint:="OpenPrinterA", CharSet:=CharSet.Ansi, SetLastError:=True)>
    Private Shared Function OpenPrinter(szPrinter As String, ByRef hPrinter As IntPtr, pd As IntPtr) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="ClosePrinter", SetLastError:=True)>
    Private Shared Function ClosePrinter(hPrinter As IntPtr) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="StartDocPrinterA", CharSet:=CharSet.Ansi, SetLastError:=True)>
    Private Shared Function StartDocPrinter(hPrinter As IntPtr, level As Integer, <[In], MarshalAs(UnmanagedType.LPStruct)> di As DOCINFOA) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="EndDocPrinter", SetLastError:=True)>
    Private Shared Function EndDocPrinter(hPrinter As IntPtr) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="StartPagePrinter", SetLastError:=True)>
    Private Shared Function StartPagePrinter(hPrinter As IntPtr) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="EndPagePrinter", SetLastError:=True)>
    Private Shared Function EndPagePrinter(hPrinter As IntPtr) As Boolean
    End Function
    <DllImport("winspool.Drv", EntryPoint:="WritePrinter", SetLastError:=True)>
    Private Shared Function WritePrinter(hPrinter As IntPtr, pBytes As IntPtr, dwCount As Integer, ByRef dwWritten As Integer) As Boolean
    End Function

    ''' <summary>False where the printer can't be opened (also where there is no Windows spooler).</summary>
    Private Shared Function SendBytesToPrinter(szPrinterName As String, pBytes As IntPtr, dwCount As Integer) As Boolean
        Dim hPrinter As IntPtr
        Dim dwWritten As Integer = 0
        Dim bSuccess As Boolean = False
        ' The RAW data type has the spooler pass the bytes through without rendering them.
        Dim di As New DOCINFOA With {.pDocName = "Welravio RAW", .pDataType = "RAW"}
        Try
            ' A missing spooler DLL or entry point is turned into False rather than an exception.
            If Not OpenPrinter(szPrinterName.Normalize(), hPrinter, IntPtr.Zero) Then Return False
        Catch ex As Exception When TypeOf ex Is DllNotFoundException OrElse TypeOf ex Is EntryPointNotFoundException
            Return False
        End Try
        ' Each Start call is closed only if it succeeded, nested page inside document inside
        ' printer.
        If StartDocPrinter(hPrinter, 1, di) Then
            If StartPagePrinter(hPrinter) Then
                ' dwWritten is not compared with dwCount. Only WritePrinter's own result decides
                ' success.
                bSuccess = WritePrinter(hPrinter, pBytes, dwCount, dwWritten)
                EndPagePrinter(hPrinter)
            End If
            EndDocPrinter(hPrinter)
        End If
        ' Once opened, the printer is closed on every path, even when the document couldn't start.
        ClosePrinter(hPrinter)
        Return bSuccess
    End Function

    Public Shared Function SendStringToPrinter(szPrinterName As String, szString As String) As Boolean
        Dim dwCount As Integer = szString.Length
        ' The unmanaged ANSI copy gives WritePrinter a pointer. Finally frees it even if sending
        ' throws.
        Dim pBytes As IntPtr = Marshal.StringToCoTaskMemAnsi(szString)
        Try
            Return SendBytesToPrinter(szPrinterName, pBytes, dwCount)
        Finally
            Marshal.FreeCoTaskMem(pBytes)
        End Try
    End Function
End Class
