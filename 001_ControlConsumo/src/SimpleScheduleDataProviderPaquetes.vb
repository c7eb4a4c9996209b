' Turns one customer's package-use days into calendar appointments, one whole-day entry per row,
' sorted by start time. LoadBinary rebuilds this subtype from the master list loaded by the base
' class.
Imports ControlConsumoLib
Imports Syncfusion.Schedule

''' <summary>
''' The package calendar's data: the days a customer used (or booked) a package. Each
''' appointment's UniqueID is its UsoPaqueteID; the uses of package detPaqueteID are marked.
''' </summary>
<Serializable()>
Public Class SimpleScheduleDataProviderPaquetes
    Inherits SimpleScheduleDataProvider1

    Public Overloads Shared Function InitializeData(ByVal clienteID As Integer, ByVal detPaqueteID As Integer) As SimpleScheduleAppointmentList
        Dim dt As DataTable = New clsUsoPaquetes().DevolverDiasCliente(clienteID)
        Dim list As New SimpleScheduleAppointmentPaquetesList
        For Each row As DataRow In dt.Rows
            Dim app As IScheduleAppointment = list.NewScheduleAppointment()
            app.UniqueID = row("UsoPaqueteID")
            app.StartTime = row("fechaUso")
            ' EndTime is set one hour after the start, while AllDay marks the entry as covering
            ' the day.
            app.EndTime = app.StartTime.AddMinutes(60)
            app.Subject = NZ(row("Codigo"), "")
            app.AllDay = True
            ' Label 1 marks the uses of the given package line and 0 marks the rest. A null
            ' package id counts as 0, so those rows are marked when detPaqueteID is 0.
            app.LabelValue = If(NZ(row("DetalleCuenta_PaqueteID"), 0) = detPaqueteID, 1, 0)
            ' Entries loaded from the database start as not dirty.
            app.Dirty = False
            list.Add(app)
        Next
        list.SortStartTime()
        Return list
    End Function

    Public Overloads Shared Function LoadBinary(ByVal fileName_Renamed As String) As SimpleScheduleDataProviderPaquetes
        Return New SimpleScheduleDataProviderPaquetes With {.MasterList = SimpleScheduleDataProvider1.LoadBinary(fileName_Renamed).MasterList}
    End Function
End Class

<Serializable()>
Public Class SimpleScheduleAppointmentPaquetesList
    Inherits SimpleScheduleAppointmentList
End Class
