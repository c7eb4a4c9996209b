Imports System.IO
Imports ControlConsumoLib
Imports Syncfusion.Schedule
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

Public Class SimpleScheduleDataProviderGastos
    Inherits ScheduleDataProvider

    Private fileName_Renamed As String
    Private masterList_Renamed As SimpleScheduleAppointmentGastosList

    Public Sub New()
    End Sub

    ' Public properties

    Public Property FileName() As String
        Get
            Return fileName_Renamed
        End Get
        Set(ByVal Value As String)
            fileName_Renamed = Value
        End Set
    End Property

    Public Property MasterList() As SimpleScheduleAppointmentGastosList
        Get
            Return masterList_Renamed
        End Get
        Set(ByVal Value As SimpleScheduleAppointmentGastosList)
            masterList_Renamed = Value
        End Set
    End Property

    ' Public Methods

    Public Shared Function InitializeData() As SimpleScheduleAppointmentGastosList
        Dim masterListLocal As New SimpleScheduleAppointmentGastosList()
        Dim dtActual As DateTime = Date.Now.Date


        Dim g As New ControlConsumoLib.ctlGastos()
        Dim tbl As DataTable = g.DevolverGastosPendientes
        Dim intIndexTbl As Integer
        For intIndexTbl = 0 To tbl.Rows.Count - 1
            Dim si As ScheduleAppointment = _
             IIf(TypeOf masterListLocal.NewScheduleAppointment Is ScheduleAppointment, _
             masterListLocal.NewScheduleAppointment, Nothing)
            si.StartTime = tbl.Rows(intIndexTbl).Item("FechaProgramada")
            si.EndTime = si.StartTime.AddMinutes(60)
            si.UniqueID = tbl.Rows(intIndexTbl).Item("GastoID")
            If IsDBNull(tbl.Rows(intIndexTbl).Item("NroComprobante")) Then
                si.Subject = "Pago pendiente de " & tbl.Rows(intIndexTbl).Item("TiposGastos")
                si.Content = "Monto " & tbl.Rows(intIndexTbl).Item("Monto") & " Bs." & vbNewLine & _
                 "Obs: " & VariableGeneral.NZ(tbl.Rows(intIndexTbl).Item("Observacion"), "")
                si.LocationValue = "Oficina"
            Else
                si.Subject = "Pago pendiente de la Compra Nro " & tbl.Rows(intIndexTbl).Item("NroComprobante")
                si.Content = "Monto " & tbl.Rows(intIndexTbl).Item("Monto") & " Bs." & vbNewLine & _
                 "Proveedor: " & VariableGeneral.NZ(tbl.Rows(intIndexTbl).Item("NombreEmpresa"), "") & vbNewLine & _
                 "Direccion: " & VariableGeneral.NZ(tbl.Rows(intIndexTbl).Item("Direccion"), "") & vbNewLine & _
                 "Obs: " & tbl.Rows(intIndexTbl).Item("Observacion")
                si.LocationValue = VariableGeneral.NZ(tbl.Rows(intIndexTbl).Item("Direccion"), "")
            End If

            si.LabelValue = 2 'status
            si.ReminderValue = 1 ' Default alarm
            si.Reminder = True
            si.AllDay = False
            si.MarkerValue = 1
            si.Dirty = False

            masterListLocal.Add(si)

        Next
        masterListLocal.SortStartTime()

        Return masterListLocal

    End Function 'InitializeData

    Private Shared Sub DisplayList(ByVal title As String, ByVal list As ScheduleAppointmentList)

    End Sub 'DisplayList

    Public Overrides Function GetSchedule(ByVal startDate As DateTime, ByVal endDate As DateTime) As Syncfusion.Schedule.IScheduleAppointmentList


        Dim result As New ScheduleAppointmentList()
        Dim scheduleStart As DateTime = startDate.Date
        Dim scheduleEnd As DateTime = endDate.Date

        For Each si As ScheduleAppointment In MasterList

            ' Simple item data provider only supports either an entire item occurring within a time range
            ' or an item starting and/or ending within the range.

            Dim ok As Boolean
            Dim st As DateTime
            ' if item starts and ends in the current interval.

            st = si.StartTime
            If st.Date >= scheduleStart _
             AndAlso st.Date <= scheduleEnd Then
                ok = True
            Else
                ' if item starts sometimes before the start of the interval but ends sometime during the interval.

                st = si.EndTime
                st = st.AddMinutes(-1)
                ok = st.Date > scheduleStart _
                 AndAlso si.EndTime.Date <= scheduleEnd
            End If

            If ok Then

                ' Add selected appointment to the result (data needed to draw in the current window)

                result.Add(si)
            End If
        Next si

        ' Sort result

        result.SortStartTime()

        Return result

    End Function 'GetSchedule

    Public Overrides Function GetScheduleForDay(ByVal day As DateTime) As Syncfusion.Schedule.IScheduleAppointmentList
        ' Get the appointments for a given day
        Dim result As New ScheduleAppointmentList
        Dim curDate As DateTime

        curDate = day.Date

        Dim si As ScheduleAppointment
        For Each si In MasterList
            If si.StartTime.Date = curDate OrElse (si.EndTime.Date = curDate AndAlso si.EndTime > curDate) Then
                result.Add(si)
            End If
        Next
        Return result

    End Function 'GetScheduleForDay
    Public Overrides Sub CommitChanges()
        SaveBinary(FileName)
        IsDirty = False

    End Sub 'CommitChanges


    ' Public Properties

    Public Overrides Property IsDirty() As Boolean
        Get
            ' Test if this item is dirty by calling base.IsDirty. 
            ' If this is false, test if any appointments are dirty. 
            '  Return the result.

            Dim result As Boolean = MyBase.IsDirty
            Dim appt As ScheduleAppointment
            If Not result Then
                For Each appt In MasterList
                    If appt.Dirty Then
                        result = True : Exit For
                    End If
                Next appt
            End If
            Return result

        End Get
        Set(ByVal Value As Boolean)
            ' Call the set property of the base class

            MyBase.IsDirty = Value

        End Set
    End Property 'IsDirty


    ' Public Methods

    ' SaveBinary method

    Public Sub SaveBinary(ByVal fileName_Renamed As String)

        Dim stream As Stream = File.Create(fileName_Renamed)

        SaveBinary(stream)

        stream.Close()
    End Sub 'SaveBinary

    ' SaveBinary overload

    Public Sub SaveBinary(ByVal s As Stream)

        Dim b As New BinaryFormatter()
        ' Tell the BinaryFormatter not to send version information
        b.AssemblyFormat = Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple
        b.Serialize(s, MasterList)

    End Sub 'SaveBinary

    ' LoadBinary shared property

    Public Shared Function LoadBinary(ByVal fileName_Renamed As String) As SimpleScheduleDataProviderGastos

        Dim result As New SimpleScheduleDataProviderGastos()
        Dim stream As Stream = File.OpenRead(fileName_Renamed)
        Dim obj As Object

        Try

            'Load the Syncfusion assembly so the BinaryFormatter will work with versions other than the build version.

            AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf Syncfusion.ScheduleWindowsAssembly.AssemblyResolver
            Dim b As New BinaryFormatter()
            ' Tell the BinaryFormatter not to send version information
            b.AssemblyFormat = Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple

            obj = b.Deserialize(stream)
            result.MasterList = CType(IIf(TypeOf obj Is SimpleScheduleAppointmentGastosList, obj, _
             Nothing), SimpleScheduleAppointmentGastosList)

        Finally
            stream.Close()
            ' Since the data has been loaded, remove the assembly resolver.

            RemoveHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf Syncfusion.ScheduleWindowsAssembly.AssemblyResolver
        End Try

        Return result

    End Function 'LoadBinary
    ' Add and remove handlers for adding, deleting and changing items, if implemented.

    Public Overrides Function NewScheduleAppointment() As Syncfusion.Schedule.IScheduleAppointment

        Return New SimpleScheduleAppointment()

    End Function 'NewScheduleAppointment
    Public Overrides Sub AddItem(ByVal item As Syncfusion.Schedule.IScheduleAppointment)
        MasterList.Add(item)

    End Sub 'AddItem
    Public Overrides Sub RemoveItem(ByVal item As Syncfusion.Schedule.IScheduleAppointment)
        MasterList.Remove(item)

    End Sub 'RemoveItem


End Class 'SimpleScheduleDataProviderGastos
<Serializable()> _
Public Class SimpleScheduleAppointmentGastosList
    Inherits ScheduleAppointmentList
    Implements ISerializable


    Protected Overridable Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData

        info.AddValue("List", List)

    End Sub 'GetObjectData


    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        List = _
         CType(info.GetValue("List", GetType(ArrayList)), ArrayList)
    End Sub 'New


    Public Sub New()

    End Sub 'New


    Public Overrides Function NewScheduleAppointment() As IScheduleAppointment

        Return New SimpleScheduleAppointment()

    End Function 'NewScheduleAppointment


End Class 'SimpleScheduleAppointmentGastosList
