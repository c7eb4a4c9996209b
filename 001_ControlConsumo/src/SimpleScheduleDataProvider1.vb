' Supplies the schedule control with appointments from one in-memory master list, which is either
' built from pending expense payments or read back from a binary file. The list is filled by
' InitializeData, or by LoadBinary, which creates a provider around a deserialized list. The date
' queries, the dirty check, the add and remove overrides and the save all read MasterList, so it
' must be assigned before any of them run. Edits go straight into that list, and CommitChanges
' serializes the whole list to FileName and resets the base dirty flag.
Imports System.Xml.Serialization
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Syncfusion.Schedule
Imports ControlConsumoLib
Imports System.Data
Imports Syncfusion

Public Class SimpleScheduleDataProvider1
    Inherits ScheduleDataProvider

    ''' <summary>
    ''' Path that CommitChanges writes to; LoadBinary does not set it, so a caller must assign it
    ''' before committing.
    ''' </summary>
    Private fileName_Renamed As String
    ''' <summary>
    ''' The one list that every query filters and that AddItem and RemoveItem edit in place.
    ''' </summary>
    Private masterList_Renamed As SimpleScheduleAppointmentList

    Public Property FileName() As String
        Get
            Return fileName_Renamed
        End Get
        Set(ByVal Value As String)
            fileName_Renamed = Value
        End Set
    End Property


    Public Property MasterList() As SimpleScheduleAppointmentList
        Get
            Return masterList_Renamed
        End Get
        Set(ByVal Value As SimpleScheduleAppointmentList)
            masterList_Renamed = Value
        End Set
    End Property


    ''' <summary>
    ''' Builds one one-hour appointment with a reminder for each pending expense row returned by
    ''' ctlGastos, then returns them sorted by start time.
    ''' </summary>
    Public Shared Function InitializeData() As SimpleScheduleAppointmentList
        Dim ctlGastos As New ctlGastos
        Dim Gastos As DataTable

        Gastos = ctlGastos.DevolverGastosPendientes
        Dim list As SimpleScheduleAppointmentList = New SimpleScheduleAppointmentList

        Dim hoy As Date = Date.Now.Date

        For i = 0 To Gastos.Rows.Count - 1
            Dim app As ScheduleAppointment = CType(IIf(TypeOf (list.NewScheduleAppointment()) Is ScheduleAppointment, list.NewScheduleAppointment(), Nothing), ScheduleAppointment)
            ' FechaProgramada is converted to a date here, so a row with a null value throws and
            ' stops the whole load.
            app.StartTime = Gastos.Rows(i)("FechaProgramada")
            ' Fixed one-hour length, so a payment due at 10:00 occupies 10:00 to 11:00.
            app.EndTime = app.StartTime.AddMinutes(60)

            app.Subject = "Pago pendiente por " & Gastos.Rows(i)("TiposGastos") & " de la compra Nro " & Gastos.Rows(i)("NroComprobante")
            app.Content = "Monto " & Gastos.Rows(i)("Monto") & " Bs." & vbNewLine & "Proveedor: " & Gastos.Rows(i)("NombreEmpresa") & vbNewLine & "Direccion: " & Gastos.Rows(i)("Direccion") & vbNewLine & "Obs: " & Gastos.Rows(i)("Observacion")
            app.LabelValue = 1

            ' A null Direccion becomes an empty location instead of failing the assignment.
            app.LocationValue = IIf(IsDBNull(Gastos.Rows(i)("Direccion")), "", Gastos.Rows(i)("Direccion"))
            app.ReminderValue = 1
            app.Reminder = True
            app.AllDay = False

            app.MarkerValue = 1


            ' Cleared so that freshly built items do not make IsDirty report unsaved changes.
            app.Dirty = False
            list.Add(app)


        Next
        list.SortStartTime()
        Return list

    End Function


    Private Shared Sub DisplayList(ByVal title As String, ByVal list As ScheduleAppointmentList)

    End Sub


    ''' <summary>
    ''' Returns appointments that start within the inclusive day range, or that end inside it on a
    ''' day after startDate. For an appointment that starts before the range, the end is checked
    ''' minus one minute, so one ending at 00:30 on startDate is left out and one ending at 09:00 on
    ''' the next day is kept.
    ''' </summary>
    Public Overrides Function GetSchedule(ByVal startDate As Date, ByVal endDate As Date) As IScheduleAppointmentList
        Dim list As ScheduleAppointmentList = New ScheduleAppointmentList

        ' Both bounds are cut to whole days, so times are ignored and endDate covers its entire
        ' day.
        startDate = startDate.Date

        endDate = endDate.Date

        For Each app As ScheduleAppointment In MasterList

            If (app.StartTime.Date >= startDate AndAlso app.StartTime.Date <= endDate) OrElse (app.EndTime.AddMinutes(-1).Date > startDate AndAlso app.EndTime.Date <= endDate) Then
                list.Add(app)
            End If
        Next
        list.SortStartTime()
        Return list

    End Function


    ''' <summary>
    ''' Keeps appointments that start on the given day, or that end on it later than midnight; an
    ''' appointment ending exactly at 00:00 of that day is excluded. Unlike GetSchedule, the result
    ''' is not sorted.
    ''' </summary>
    Public Overrides Function GetScheduleForDay(ByVal day As Date) As IScheduleAppointmentList
        Dim list As ScheduleAppointmentList = New ScheduleAppointmentList

        day = day.Date

        Dim app As ScheduleAppointment

        For Each app In MasterList
            If app.StartTime.Date = day OrElse (app.EndTime.Date = day AndAlso app.EndTime > day) Then
                list.Add(app)
            End If
        Next
        Return list

    End Function



    ''' <summary>
    ''' Persists the whole master list, so FileName must be a writable path before this is called.
    ''' </summary>
    Public Overrides Sub CommitChanges()

        SaveBinary(FileName)
        IsDirty = False

    End Sub


    ''' <summary>
    ''' Reports true when the base flag is set or when any appointment is still marked Dirty. The
    ''' setter changes only the base flag, leaving each appointment's own flag as it is.
    ''' </summary>
    Public Overrides Property IsDirty() As Boolean
        Get
            IsDirty = MyBase.IsDirty

            If IsDirty = False Then
                Dim app As ScheduleAppointment

                For Each app In MasterList
                    If app.Dirty Then
                        IsDirty = True
                        Exit For
                    End If
                Next
            End If
        End Get
        Set(ByVal Value As Boolean)
            MyBase.IsDirty = Value
        End Set
    End Property


    Public Sub SaveBinary(ByVal fileName_Renamed As String)
        ' File.Create replaces any existing file at that path.
        Dim stream As Stream = File.Create(fileName_Renamed)

        SaveBinary(stream)
        stream.Close()

    End Sub


    Public Sub SaveBinary(ByVal s As Stream)

        Dim binaryFormatter As BinaryFormatter = New BinaryFormatter
        ' The Simple assembly style records assembly names without version details, so LoadBinary
        ' uses the same setting when reading.
        binaryFormatter.AssemblyFormat = System.Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple

        binaryFormatter.Serialize(s, MasterList)

    End Sub


    ''' <summary>
    ''' Returns a new provider whose MasterList holds the file's content; MasterList is Nothing when
    ''' the stored object is not a SimpleScheduleAppointmentList.
    ''' </summary>
    Public Shared Function LoadBinary(ByVal fileName_Renamed As String) As SimpleScheduleDataProvider1

        Dim dataProvider As SimpleScheduleDataProvider1 = New SimpleScheduleDataProvider1
        Dim stream As Stream = File.OpenRead(fileName_Renamed)

        Try
            ' The library's resolver stays registered only while deserializing, so assembly
            ' lookups for the stored types can go through it; the Finally block removes it even
            ' when reading fails.
            AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf Syncfusion.ScheduleWindowsAssembly.AssemblyResolver

            Dim binaryFormatter As New BinaryFormatter
            binaryFormatter.AssemblyFormat = System.Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple

            Dim result As Object = binaryFormatter.Deserialize(stream)
            dataProvider.MasterList = CType(IIf(TypeOf (result) Is SimpleScheduleAppointmentList, result, Nothing), SimpleScheduleAppointmentList)
        Finally
            stream.Close()
            RemoveHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf Syncfusion.ScheduleWindowsAssembly.AssemblyResolver
        End Try

        Return dataProvider

    End Function


    ''' <summary>
    ''' New appointments created through the provider are of type SimpleScheduleAppointment.
    ''' </summary>
    Public Overrides Function NewScheduleAppointment() As IScheduleAppointment

        Return New SimpleScheduleAppointment

    End Function



    ''' <summary>
    ''' Changes the master list directly; nothing is saved until CommitChanges runs.
    ''' </summary>
    Public Overrides Sub AddItem(ByVal item As Syncfusion.Schedule.IScheduleAppointment)
        MasterList.Add(item)

    End Sub


    Public Overrides Sub RemoveItem(ByVal item As IScheduleAppointment)
        MasterList.Remove(item)

    End Sub


End Class
