' Builds the appointments calendar from the Programacion rows with Estado 1, each keeping its own
' start and end. Left joins to Clientes and Meseros supply the names, and a booking whose client
' or staff row is missing still shows, with that name blank. LoadBinary mirrors the package
' provider, rebuilding this subtype from the base class's loaded master list.
Imports ControlConsumoLib
Imports Syncfusion.Schedule

''' <summary>
''' The appointments calendar's data: the active bookings (Programacion) of one staff member, or
''' of all with 0. Each appointment's UniqueID is its ProgramacionID.
''' </summary>
<Serializable()>
Public Class SimpleScheduleDataProviderVisitas
    Inherits SimpleScheduleDataProvider1

    Public Overloads Shared Function InitializeData(ByVal meseroID As Integer) As SimpleScheduleAppointmentList
        Dim where As String = "Programacion.Estado = 1"
        ' A meseroID of 0 or below lists every staff member. Being an Integer, the id is appended
        ' to the filter as a plain number.
        If meseroID > 0 Then where &= " and Programacion.MeserosID = " & meseroID
        ' This ConsultaVer call takes the column list, the FROM text and the WHERE text as
        ' separate arguments.
        Dim dt As DataTable = BD.ConsultaVer("Programacion.ProgramacionID, Programacion.FechaIni, Programacion.FechaFin, Programacion.Observaciones, Clientes.Nombre as Cliente, Meseros.Nombre as Personal",
                                             "(Programacion left join Clientes on Clientes.ClienteID = Programacion.ClienteID) left join Meseros on Meseros.MeseroID = Programacion.MeserosID", where)
        Dim list As New SimpleScheduleAppointmentVisitasList
        For Each row As DataRow In dt.Rows
            Dim app As IScheduleAppointment = list.NewScheduleAppointment()
            app.UniqueID = row("ProgramacionID")
            app.StartTime = row("FechaIni")
            app.EndTime = row("FechaFin")
            ' The subject reads "Client - Staff", so a missing client gives " - Staff".
            app.Subject = NZ(row("Cliente"), "") & " - " & NZ(row("Personal"), "")
            app.Content = NZ(row("Observaciones"), "")
            app.LocationValue = ""
            app.Dirty = False
            list.Add(app)
        Next
        ' Sorted by start time, the list comes out in calendar order.
        list.SortStartTime()
        Return list
    End Function

    Public Overloads Shared Function LoadBinary(ByVal fileName_Renamed As String) As SimpleScheduleDataProviderVisitas
        Return New SimpleScheduleDataProviderVisitas With {.MasterList = SimpleScheduleDataProvider1.LoadBinary(fileName_Renamed).MasterList}
    End Function
End Class

<Serializable()>
Public Class SimpleScheduleAppointmentVisitasList
    Inherits SimpleScheduleAppointmentList
End Class
