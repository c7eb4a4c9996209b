' Opens one frmPizarra window, given a DataTable of messages, on its own STA thread with its own
' message loop, and lets other threads ask how many are open or close it. Show, Close,
' GetFormCount and FormClosed all lock the same shared object, which guards a list of forms and a
' list of the threads started for them. Show does nothing while a form is still listed; Close, or
' the user closing the window, removes it so a later Show can open a new one. Messages only go to
' the debug output.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Threading

Public Class processThreadPizarra
    <DllImport("User32.dll")>
    Private Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
    End Function

    <DllImport("User32.dll")>
    Private Shared Function ShowWindow(ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
    End Function

    Private Shared ReadOnly lockObject As New Object()
    ''' <summary>
    ''' Show adds one entry here and one to f; Close removes the last of each, but FormClosed
    ''' removes only from f.
    ''' </summary>
    Private Shared ReadOnly t As New List(Of Thread)()
    Private Shared ReadOnly f As New List(Of frmPizarra)()

    Public Shared Sub Show(dt As DataTable)
        SyncLock lockObject
            Try
                ' Because of this check, f holds at most one form, so Last and RemoveAt below act
                ' on that single form.
                If f.Count > 0 Then
                    LogError("Cannot open new form: an instance is already open")
                    Return
                End If
                Dim test = New frmPizarra
                test._dtMensajes = dt
                f.Add(test)
                AddHandler test.FormClosed, AddressOf FormClosed
                Dim newThread As New Thread(Sub() ShowForm(test))
                ' Windows Forms needs a single-threaded apartment, and this must be set before
                ' Start.
                newThread.SetApartmentState(ApartmentState.STA)
                t.Add(newThread)
                t.Last().Start()
                LogError($"Opened new form, count: {f.Count}")
            Catch ex As OutOfMemoryException
                LogError("Failed to create thread or form due to memory issue", ex)
            Catch ex As Exception
                LogError("Unexpected error in Show", ex)
            End Try
        End SyncLock
    End Sub

    Public Shared Function GetFormCount() As Integer
        SyncLock lockObject
            Try
                LogError($"Form count: {f.Count}")
                Return f.Count
            Catch ex As Exception
                LogError("Error getting form count", ex)
                Return 0
            End Try
        End SyncLock
    End Function

    Public Shared Sub Close()
        SyncLock lockObject
            Try
                If f.Count > 0 Then
                    Dim test = f.Last()
                    ' The handler is removed before the Invoke below, which waits while the form
                    ' thread runs Close; otherwise FormClosed would wait on the lock this thread
                    ' holds, and neither could go on.
                    RemoveHandler test.FormClosed, AddressOf FormClosed
                    f.RemoveAt(f.Count - 1)
                    If Not test.IsDisposed Then
                        test.Invoke(Sub() test.Close())
                    End If
                    If t.Count > 0 Then
                        Dim thread = t.Last()
                        t.RemoveAt(t.Count - 1)
                        ' Waits at most one second for Application.Run to return. The result is
                        ' ignored, so Close returns even if that thread is still running.
                        thread.Join(1000)
                    End If
                    LogError($"Closed form, new count: {f.Count}")
                Else
                    LogError("No forms to close")
                End If
            Catch ex As Exception
                LogError("Error closing form", ex)
            End Try
        End SyncLock
    End Sub

    Private Shared Sub FormClosed(sender As Object, e As FormClosedEventArgs)
        SyncLock lockObject
            Try
                Dim form = TryCast(sender, frmPizarra)
                ' Reached when the user closes the window, since Close unhooks this handler before
                ' closing.
                If form IsNot Nothing AndAlso f.Contains(form) Then
                    f.Remove(form)
                    LogError($"Form closed, new count: {f.Count}")
                End If
                ' The first process with this assembly name that has a main window, possibly this
                ' one, is brought to the front and shown with ShowWindow code 8.
                For Each process As System.Diagnostics.Process In System.Diagnostics.Process.GetProcessesByName(My.Application.Info.AssemblyName)
                    If process.MainWindowHandle <> IntPtr.Zero AndAlso Not process.HasExited Then
                        SetForegroundWindow(process.MainWindowHandle)
                        ShowWindow(process.MainWindowHandle, 8)
                        Exit For
                    End If
                Next

            Catch ex As Exception
                LogError("Error in FormClosed", ex)
            End Try
        End SyncLock
    End Sub

    Private Shared Sub ShowForm(form As frmPizarra)
        Try
            ' Runs a message loop on this thread until the form closes.
            Application.Run(form)
        Catch ex As Exception
            LogError("Error showing form", ex)
        End Try
    End Sub

    Private Shared Sub LogError(message As String, Optional ex As Exception = Nothing)
        Dim logMessage = If(ex IsNot Nothing, $"{message}: {ex.Message}", message)
        Debug.WriteLine(logMessage)
    End Sub
End Class
