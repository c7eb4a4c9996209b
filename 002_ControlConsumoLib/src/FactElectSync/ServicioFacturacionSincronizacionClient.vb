' Wraps a service contract of synchronization operations in a client that callers can use with
' plain request and reply objects instead of message wrappers. Each operation comes as four
' members: a contract implementation that passes a wrapper message to the channel, a public helper
' that builds that wrapper from one solicitudSincronizacion and unwraps one member of the reply,
' and a matching pair that returns tasks. The helpers reach the contract implementations by
' casting the client to its own contract interface, so every call ends at the ClientBase channel,
' which is the one piece of state the instance holds. The constructor chosen fixes the endpoint
' and binding before any call is made.
Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace FactElectSync
    
    ''' <summary>
    ''' Inherits ClientBase over the contract and also implements that contract, so one object can
    ''' be handed to code expecting the interface while its calls still go through the base class
    ''' channel. As with any ClientBase, an instance whose channel has faulted after a failed call
    ''' cannot be reused and must be aborted and replaced; Close or Abort releases the channel when
    ''' the caller is done with it. DebuggerStepThrough makes the debugger step over these members
    ''' instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ServicioFacturacionSincronizacionClient
        Inherits System.ServiceModel.ClientBase(Of ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion)
        Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion
        
        ''' <summary>
        ''' Takes the endpoint for this contract from the application configuration. If no matching
        ''' client endpoint entry exists, the failure comes here at construction, not at the first
        ''' call.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects the configured client endpoint whose name matches endpointConfigurationName.
        ''' This matters when the configuration declares more than one endpoint for the same
        ''' contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the binding and behaviors of the named endpoint but swaps in remoteAddress, read
        ''' as a URI string, so one configuration entry can target different hosts. A string that is
        ''' not a valid absolute URI fails here.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but takes a ready EndpointAddress, which can also carry
        ''' identity or headers along with the URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file: transport, security, message sizes and timeouts all come
        ''' from the binding object passed in, and the address from remoteAddress.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Implements the contract's sincronizarParametricaMotivoAnulacion by passing the wrapper
        ''' message to the channel unchanged. The Implements clause, not the member name, ties it to
        ''' the interface, which is why the name can differ. A VB method with no access modifier is
        ''' Public, so it can still be called directly; EditorBrowsable Advanced only hides it from
        ''' IntelliSense lists.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaMotivoAnulacion(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaMotivoAnulacion) As ControlConsumoLib.FactElectSync.sincronizarParametricaMotivoAnulacionResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaMotivoAnulacion
            ' Reading Channel opens the client on first use if Open was not called. A
            ' communication failure raised here can leave the client faulted for every later call
            ' on this instance, while a SOAP fault returned by the service arrives as a
            ' FaultException.
            Return MyBase.Channel.sincronizarParametricaMotivoAnulacion(request)
        End Function
        
        ''' <summary>
        ''' Caller-facing form: takes only the solicitudSincronizacion and returns only the list
        ''' reply, so callers never touch the wrapper types. Its reply type,
        ''' respuestaListaParametricas, is shared with twelve other operations in this client, so
        ''' code that reads one of these lists can read any of them.
        ''' </summary>
        Public Function sincronizarParametricaMotivoAnulacion(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaParametricas
            ' A new wrapper is built on every call, so no request state carries over between calls
            ' on the same client.
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaMotivoAnulacion = New ControlConsumoLib.FactElectSync.sincronizarParametricaMotivoAnulacion()
            ' The argument is stored as given. A Nothing request is not rejected here and is sent
            ' to the service as it is.
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' Casting Me to the contract interface is how the helper reaches the implementation
            ' above despite its different name. Calling Channel directly instead would bypass
            ' anything that implementation does.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarParametricaMotivoAnulacionResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaMotivoAnulacion(inValue)
            ' Only the RespuestaListaParametricas member is handed back; anything else the
            ' response wrapper holds is dropped. If the call returned Nothing, reading the member
            ' would throw NullReferenceException.
            Return retVal.RespuestaListaParametricas
        End Function
        
        ''' <summary>
        ''' Task-based counterpart of the contract member above. It returns the channel's task
        ''' directly without awaiting it, so no continuation is scheduled by this client.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaMotivoAnulacionAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaMotivoAnulacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaMotivoAnulacionResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaMotivoAnulacionAsync
            Return MyBase.Channel.sincronizarParametricaMotivoAnulacionAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the synchronous helper, this returns the whole response wrapper inside the Task.
        ''' Callers await it and then read RespuestaListaParametricas themselves.
        ''' </summary>
        Public Function sincronizarParametricaMotivoAnulacionAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaMotivoAnulacionResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaMotivoAnulacion = New ControlConsumoLib.FactElectSync.sincronizarParametricaMotivoAnulacion()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' Uses the same interface cast as the synchronous path. The task from the
            ' implementation is passed through untouched, so it completes, or fails, exactly as
            ' the channel's task does.
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaMotivoAnulacionAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarActividades. It gives the wrapper to the channel
        ''' as is; the public helper below is the usual entry point.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarActividades(ByVal request As ControlConsumoLib.FactElectSync.sincronizarActividades) As ControlConsumoLib.FactElectSync.sincronizarActividadesResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarActividades
            Return MyBase.Channel.sincronizarActividades(request)
        End Function
        
        ''' <summary>
        ''' Returns respuestaListaActividades, a reply type of its own rather than the shared
        ''' parametric list. Code written for respuestaListaParametricas therefore cannot take this
        ''' result.
        ''' </summary>
        Public Function sincronizarActividades(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaActividades
            ' Example: for a request s, a sincronizarActividades wrapper is made and its
            ' SolicitudSincronizacion is set to s on the next line, before the call.
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarActividades = New ControlConsumoLib.FactElectSync.sincronizarActividades()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' The interface call lands on the implementation above, which sends through Channel;
            ' any exception from the service or the transport reaches the caller unchanged, since
            ' nothing here catches it.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarActividadesResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarActividades(inValue)
            ' Unwraps RespuestaListaActividades, so the caller sees the activities reply and not
            ' the response wrapper.
            Return retVal.RespuestaListaActividades
        End Function
        
        ''' <summary>
        ''' Asynchronous contract member for activities, forwarding straight to the channel's
        ''' task-returning operation.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarActividadesAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarActividades) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarActividadesResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarActividadesAsync
            Return MyBase.Channel.sincronizarActividadesAsync(request)
        End Function
        
        ''' <summary>
        ''' The Task carries sincronizarActividadesResponse, not respuestaListaActividades; after
        ''' awaiting, read its RespuestaListaActividades member to get what the synchronous helper
        ''' would have returned.
        ''' </summary>
        Public Function sincronizarActividadesAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarActividadesResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarActividades = New ControlConsumoLib.FactElectSync.sincronizarActividades()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarActividadesAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarFechaHora, passing the wrapper through to the
        ''' channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarFechaHora(ByVal request As ControlConsumoLib.FactElectSync.sincronizarFechaHora) As ControlConsumoLib.FactElectSync.sincronizarFechaHoraResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarFechaHora
            Return MyBase.Channel.sincronizarFechaHora(request)
        End Function
        
        ''' <summary>
        ''' Returns respuestaFechaHora, a single reply rather than a list type. Like every other
        ''' helper taking a request, it still needs a complete solicitudSincronizacion.
        ''' </summary>
        Public Function sincronizarFechaHora(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaFechaHora
            ' A fresh sincronizarFechaHora wrapper, so calls made in quick succession on one
            ' client do not share request objects.
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarFechaHora = New ControlConsumoLib.FactElectSync.sincronizarFechaHora()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' Blocks the calling thread until the service replies or the binding's timeout ends
            ' the call.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarFechaHoraResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarFechaHora(inValue)
            ' RespuestaFechaHora is the only member taken from the response wrapper.
            Return retVal.RespuestaFechaHora
        End Function
        
        ''' <summary>
        ''' Task-based form of the contract member; the channel's task is returned as is.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarFechaHoraAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarFechaHora) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarFechaHoraResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarFechaHoraAsync
            Return MyBase.Channel.sincronizarFechaHoraAsync(request)
        End Function
        
        ''' <summary>
        ''' Hands back a Task of sincronizarFechaHoraResponse; await it and read RespuestaFechaHora
        ''' for the same value the blocking helper gives.
        ''' </summary>
        Public Function sincronizarFechaHoraAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarFechaHoraResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarFechaHora = New ControlConsumoLib.FactElectSync.sincronizarFechaHora()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' No await here, so the caller decides where the continuation runs.
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarFechaHoraAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarListaLeyendasFactura, sending the wrapper over
        ''' the channel unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarListaLeyendasFactura(ByVal request As ControlConsumoLib.FactElectSync.sincronizarListaLeyendasFactura) As ControlConsumoLib.FactElectSync.sincronizarListaLeyendasFacturaResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarListaLeyendasFactura
            Return MyBase.Channel.sincronizarListaLeyendasFactura(request)
        End Function
        
        ''' <summary>
        ''' Returns respuestaListaParametricasLeyendas. Despite the similar name, it is a different
        ''' type from respuestaListaParametricas, so the two cannot be used in place of each other.
        ''' </summary>
        Public Function sincronizarListaLeyendasFactura(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaParametricasLeyendas
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarListaLeyendasFactura = New ControlConsumoLib.FactElectSync.sincronizarListaLeyendasFactura()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' Same route as the other helpers: the interface cast selects the implementation,
            ' which calls the channel and waits for the reply.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarListaLeyendasFacturaResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarListaLeyendasFactura(inValue)
            ' The unwrapped member is RespuestaListaParametricasLeyendas, named after its type,
            ' not the shared RespuestaListaParametricas.
            Return retVal.RespuestaListaParametricasLeyendas
        End Function
        
        ''' <summary>
        ''' Async contract member for the leyendas list; it returns the channel's task.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarListaLeyendasFacturaAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarListaLeyendasFactura) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarListaLeyendasFacturaResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarListaLeyendasFacturaAsync
            Return MyBase.Channel.sincronizarListaLeyendasFacturaAsync(request)
        End Function
        
        ''' <summary>
        ''' The Task result is the response wrapper; its RespuestaListaParametricasLeyendas member
        ''' holds the list once the task completes.
        ''' </summary>
        Public Function sincronizarListaLeyendasFacturaAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarListaLeyendasFacturaResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarListaLeyendasFactura = New ControlConsumoLib.FactElectSync.sincronizarListaLeyendasFactura()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarListaLeyendasFacturaAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarParametricaTipoHabitacion, forwarding the wrapper
        ''' to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTipoHabitacion(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoHabitacion) As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoHabitacionResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTipoHabitacion
            Return MyBase.Channel.sincronizarParametricaTipoHabitacion(request)
        End Function
        
        ''' <summary>
        ''' Returns the shared respuestaListaParametricas type, the same as
        ''' sincronizarParametricaMotivoAnulacion and the others. Calling the wrong one of these
        ''' helpers still compiles and runs; it just returns a different list.
        ''' </summary>
        Public Function sincronizarParametricaTipoHabitacion(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaParametricas
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoHabitacion = New ControlConsumoLib.FactElectSync.sincronizarParametricaTipoHabitacion()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' The specific operation is chosen only by the wrapper type built above, since the
            ' reply types match among the shared-list operations.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoHabitacionResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTipoHabitacion(inValue)
            ' Unwraps RespuestaListaParametricas, the member name used by every operation
            ' returning the shared list type.
            Return retVal.RespuestaListaParametricas
        End Function
        
        ''' <summary>
        ''' Task-returning contract member for TipoHabitacion; the channel's task goes back
        ''' unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTipoHabitacionAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoHabitacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTipoHabitacionResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTipoHabitacionAsync
            Return MyBase.Channel.sincronizarParametricaTipoHabitacionAsync(request)
        End Function
        
        ''' <summary>
        ''' Example: awaiting sincronizarParametricaTipoHabitacionAsync(s) gives a
        ''' sincronizarParametricaTipoHabitacionResponse r, and r.RespuestaListaParametricas equals
        ''' what sincronizarParametricaTipoHabitacion(s) would return.
        ''' </summary>
        Public Function sincronizarParametricaTipoHabitacionAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTipoHabitacionResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoHabitacion = New ControlConsumoLib.FactElectSync.sincronizarParametricaTipoHabitacion()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTipoHabitacionAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarListaActividadesDocumentoSector, sending the
        ''' wrapper as received.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarListaActividadesDocumentoSector(ByVal request As ControlConsumoLib.FactElectSync.sincronizarListaActividadesDocumentoSector) As ControlConsumoLib.FactElectSync.sincronizarListaActividadesDocumentoSectorResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarListaActividadesDocumentoSector
            Return MyBase.Channel.sincronizarListaActividadesDocumentoSector(request)
        End Function
        
        ''' <summary>
        ''' Returns respuestaListaActividadesDocumentoSector, its own reply type. It is not
        ''' interchangeable with the result of sincronizarParametricaTipoDocumentoSector, which uses
        ''' the shared parametric list.
        ''' </summary>
        Public Function sincronizarListaActividadesDocumentoSector(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaActividadesDocumentoSector
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarListaActividadesDocumentoSector = New ControlConsumoLib.FactElectSync.sincronizarListaActividadesDocumentoSector()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' Waits on the channel through the interface implementation; nothing in between
            ' validates or converts the reply.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarListaActividadesDocumentoSectorResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarListaActividadesDocumentoSector(inValue)
            ' Takes RespuestaListaActividadesDocumentoSector from the wrapper and discards the
            ' wrapper.
            Return retVal.RespuestaListaActividadesDocumentoSector
        End Function
        
        ''' <summary>
        ''' Async contract member that passes this operation's wrapper to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarListaActividadesDocumentoSectorAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarListaActividadesDocumentoSector) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarListaActividadesDocumentoSectorResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarListaActividadesDocumentoSectorAsync
            Return MyBase.Channel.sincronizarListaActividadesDocumentoSectorAsync(request)
        End Function
        
        ''' <summary>
        ''' Callers get sincronizarListaActividadesDocumentoSectorResponse from the Task and must
        ''' unwrap RespuestaListaActividadesDocumentoSector themselves.
        ''' </summary>
        Public Function sincronizarListaActividadesDocumentoSectorAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarListaActividadesDocumentoSectorResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarListaActividadesDocumentoSector = New ControlConsumoLib.FactElectSync.sincronizarListaActividadesDocumentoSector()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarListaActividadesDocumentoSectorAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarParametricaTipoDocumentoIdentidad; the channel
        ''' gets the wrapper as is.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTipoDocumentoIdentidad(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoIdentidad) As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoIdentidadResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTipoDocumentoIdentidad
            Return MyBase.Channel.sincronizarParametricaTipoDocumentoIdentidad(request)
        End Function
        
        ''' <summary>
        ''' Gives back the shared respuestaListaParametricas list for this parametric, using the
        ''' same build, call and unwrap steps as the other shared-list helpers.
        ''' </summary>
        Public Function sincronizarParametricaTipoDocumentoIdentidad(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaParametricas
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoIdentidad = New ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoIdentidad()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' The reply type of the contract call is specific to this operation even though the
            ' unwrapped value type is shared.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoIdentidadResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTipoDocumentoIdentidad(inValue)
            ' RespuestaListaParametricas is read from the operation-specific response and
            ' returned.
            Return retVal.RespuestaListaParametricas
        End Function
        
        ''' <summary>
        ''' Asynchronous contract member for TipoDocumentoIdentidad, returning the channel task
        ''' without waiting.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTipoDocumentoIdentidadAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoIdentidad) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoIdentidadResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTipoDocumentoIdentidadAsync
            Return MyBase.Channel.sincronizarParametricaTipoDocumentoIdentidadAsync(request)
        End Function
        
        ''' <summary>
        ''' The caller receives the response wrapper in the Task, not the list, which differs from
        ''' the synchronous helper's return type.
        ''' </summary>
        Public Function sincronizarParametricaTipoDocumentoIdentidadAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoIdentidadResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoIdentidad = New ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoIdentidad()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTipoDocumentoIdentidadAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarParametricaUnidadMedida, forwarding directly to
        ''' the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaUnidadMedida(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaUnidadMedida) As ControlConsumoLib.FactElectSync.sincronizarParametricaUnidadMedidaResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaUnidadMedida
            Return MyBase.Channel.sincronizarParametricaUnidadMedida(request)
        End Function
        
        ''' <summary>
        ''' Another shared-list helper: input is the solicitudSincronizacion, output the
        ''' respuestaListaParametricas taken from the response wrapper.
        ''' </summary>
        Public Function sincronizarParametricaUnidadMedida(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaParametricas
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaUnidadMedida = New ControlConsumoLib.FactElectSync.sincronizarParametricaUnidadMedida()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' The call is synchronous and ties up the calling thread for the full round trip; the
            ' Async variant below avoids that.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarParametricaUnidadMedidaResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaUnidadMedida(inValue)
            Return retVal.RespuestaListaParametricas
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaUnidadMedidaAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaUnidadMedida) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaUnidadMedidaResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaUnidadMedidaAsync
            Return MyBase.Channel.sincronizarParametricaUnidadMedidaAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the Task straight from the interface implementation; read
        ''' RespuestaListaParametricas from its result after awaiting.
        ''' </summary>
        Public Function sincronizarParametricaUnidadMedidaAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaUnidadMedidaResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaUnidadMedida = New ControlConsumoLib.FactElectSync.sincronizarParametricaUnidadMedida()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaUnidadMedidaAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarParametricaTipoDocumentoSector, forwarding the
        ''' wrapper message.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTipoDocumentoSector(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoSector) As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoSectorResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTipoDocumentoSector
            Return MyBase.Channel.sincronizarParametricaTipoDocumentoSector(request)
        End Function
        
        ''' <summary>
        ''' Returns the shared parametric list type. Compare
        ''' sincronizarListaActividadesDocumentoSector, whose reply is a separate type despite the
        ''' overlapping name.
        ''' </summary>
        Public Function sincronizarParametricaTipoDocumentoSector(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaParametricas
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoSector = New ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoSector()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' Through the interface cast to the implementation above, then the channel; exceptions
            ' are not caught along the way.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoSectorResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTipoDocumentoSector(inValue)
            ' The unwrapped RespuestaListaParametricas is the only part of the reply the caller
            ' gets.
            Return retVal.RespuestaListaParametricas
        End Function
        
        ''' <summary>
        ''' Task-based contract member for TipoDocumentoSector; the channel's task is returned
        ''' directly.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTipoDocumentoSectorAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoSector) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoSectorResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTipoDocumentoSectorAsync
            Return MyBase.Channel.sincronizarParametricaTipoDocumentoSectorAsync(request)
        End Function
        
        ''' <summary>
        ''' Wraps the request the same way as the synchronous helper, but returns before the reply
        ''' arrives.
        ''' </summary>
        Public Function sincronizarParametricaTipoDocumentoSectorAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoSectorResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoSector = New ControlConsumoLib.FactElectSync.sincronizarParametricaTipoDocumentoSector()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTipoDocumentoSectorAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarParametricaTiposFactura, handing the wrapper to
        ''' the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTiposFactura(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTiposFactura) As ControlConsumoLib.FactElectSync.sincronizarParametricaTiposFacturaResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTiposFactura
            Return MyBase.Channel.sincronizarParametricaTiposFactura(request)
        End Function
        
        ''' <summary>
        ''' Returns the shared respuestaListaParametricas. For a request s, the service is sent a
        ''' sincronizarParametricaTiposFactura wrapper holding s, and the caller gets its reply's
        ''' RespuestaListaParametricas.
        ''' </summary>
        Public Function sincronizarParametricaTiposFactura(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaParametricas
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTiposFactura = New ControlConsumoLib.FactElectSync.sincronizarParametricaTiposFactura()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' The reply type sincronizarParametricaTiposFacturaResponse exists only so the list
            ' can be unwrapped on the next line.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarParametricaTiposFacturaResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTiposFactura(inValue)
            Return retVal.RespuestaListaParametricas
        End Function
        
        ''' <summary>
        ''' Asynchronous contract member for TiposFactura, passing the wrapper to the channel's
        ''' async operation.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTiposFacturaAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTiposFactura) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTiposFacturaResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTiposFacturaAsync
            Return MyBase.Channel.sincronizarParametricaTiposFacturaAsync(request)
        End Function
        
        ''' <summary>
        ''' Task result is sincronizarParametricaTiposFacturaResponse; its list is in
        ''' RespuestaListaParametricas.
        ''' </summary>
        Public Function sincronizarParametricaTiposFacturaAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTiposFacturaResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTiposFactura = New ControlConsumoLib.FactElectSync.sincronizarParametricaTiposFactura()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTiposFacturaAsync(inValue)
        End Function
        
        ''' <summary>
        ''' This implementation shares its name with the parameterless public helper below and
        ''' differs only by its verificarComunicacion parameter. Overload resolution picks this one
        ''' when a wrapper is passed and the helper when no argument is given.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function verificarComunicacion(ByVal request As ControlConsumoLib.FactElectSync.verificarComunicacion) As ControlConsumoLib.FactElectSync.verificarComunicacionResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.verificarComunicacion
            ' Forwards the wrapper to the channel as with every other contract member; this is the
            ' one operation that sends no solicitudSincronizacion.
            Return MyBase.Channel.verificarComunicacion(request)
        End Function
        
        ''' <summary>
        ''' Takes no arguments: the wrapper is sent with whatever its constructor leaves in it. The
        ''' reply type is respuestaComunicacion, unlike the synchronization replies.
        ''' </summary>
        Public Function verificarComunicacion() As ControlConsumoLib.FactElectSync.respuestaComunicacion
            Dim inValue As ControlConsumoLib.FactElectSync.verificarComunicacion = New ControlConsumoLib.FactElectSync.verificarComunicacion()
            ' The interface cast resolves to the overload above, not this helper, because the
            ' interface member takes the wrapper.
            Dim retVal As ControlConsumoLib.FactElectSync.verificarComunicacionResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).verificarComunicacion(inValue)
            ' The reply member is named return, a VB keyword, so it has to be written in brackets
            ' to be used as an identifier.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Async contract member, again sharing its name with the parameterless public helper and
        ''' told apart by the request parameter.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function verificarComunicacionAsync(ByVal request As ControlConsumoLib.FactElectSync.verificarComunicacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.verificarComunicacionResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.verificarComunicacionAsync
            Return MyBase.Channel.verificarComunicacionAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns verificarComunicacionResponse in the Task; after awaiting, its bracketed
        ''' [return] member holds the respuestaComunicacion.
        ''' </summary>
        Public Function verificarComunicacionAsync() As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.verificarComunicacionResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.verificarComunicacion = New ControlConsumoLib.FactElectSync.verificarComunicacion()
            ' The empty wrapper built above is the only input sent to the service.
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).verificarComunicacionAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarListaMensajesServicios, forwarding to the
        ''' channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarListaMensajesServicios(ByVal request As ControlConsumoLib.FactElectSync.sincronizarListaMensajesServicios) As ControlConsumoLib.FactElectSync.sincronizarListaMensajesServiciosResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarListaMensajesServicios
            Return MyBase.Channel.sincronizarListaMensajesServicios(request)
        End Function
        
        ''' <summary>
        ''' Returns the shared parametric list type even though the operation name starts with
        ''' sincronizarLista rather than sincronizarParametrica; the reply type, not the name,
        ''' decides which list type comes back.
        ''' </summary>
        Public Function sincronizarListaMensajesServicios(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaParametricas
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarListaMensajesServicios = New ControlConsumoLib.FactElectSync.sincronizarListaMensajesServicios()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' Same synchronous path as the other helpers, through the implementation into the
            ' channel.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarListaMensajesServiciosResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarListaMensajesServicios(inValue)
            ' RespuestaListaParametricas is unwrapped and returned alone.
            Return retVal.RespuestaListaParametricas
        End Function
        
        ''' <summary>
        ''' Async contract member for the mensajes list; the channel task is passed back as is.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarListaMensajesServiciosAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarListaMensajesServicios) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarListaMensajesServiciosResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarListaMensajesServiciosAsync
            Return MyBase.Channel.sincronizarListaMensajesServiciosAsync(request)
        End Function
        
        ''' <summary>
        ''' The Task holds sincronizarListaMensajesServiciosResponse; callers unwrap
        ''' RespuestaListaParametricas after it completes.
        ''' </summary>
        Public Function sincronizarListaMensajesServiciosAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarListaMensajesServiciosResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarListaMensajesServicios = New ControlConsumoLib.FactElectSync.sincronizarListaMensajesServicios()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarListaMensajesServiciosAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarParametricaTipoMetodoPago; the wrapper reaches
        ''' the channel unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTipoMetodoPago(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMetodoPago) As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMetodoPagoResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTipoMetodoPago
            Return MyBase.Channel.sincronizarParametricaTipoMetodoPago(request)
        End Function
        
        ''' <summary>
        ''' Shared-list helper for TipoMetodoPago, with the same build, call and unwrap pattern and
        ''' the same respuestaListaParametricas result type.
        ''' </summary>
        Public Function sincronizarParametricaTipoMetodoPago(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaParametricas
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMetodoPago = New ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMetodoPago()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' The explicit interface call keeps this helper routed through the implementation
            ' member rather than the channel directly.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMetodoPagoResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTipoMetodoPago(inValue)
            Return retVal.RespuestaListaParametricas
        End Function
        
        ''' <summary>
        ''' Task-returning contract member for TipoMetodoPago.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTipoMetodoPagoAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMetodoPago) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMetodoPagoResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTipoMetodoPagoAsync
            Return MyBase.Channel.sincronizarParametricaTipoMetodoPagoAsync(request)
        End Function
        
        ''' <summary>
        ''' Builds the same wrapper as the synchronous form and returns the pending Task of the full
        ''' response.
        ''' </summary>
        Public Function sincronizarParametricaTipoMetodoPagoAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMetodoPagoResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMetodoPago = New ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMetodoPago()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTipoMetodoPagoAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarParametricaEventosSignificativos, forwarding the
        ''' wrapper to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaEventosSignificativos(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaEventosSignificativos) As ControlConsumoLib.FactElectSync.sincronizarParametricaEventosSignificativosResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaEventosSignificativos
            Return MyBase.Channel.sincronizarParametricaEventosSignificativos(request)
        End Function
        
        ''' <summary>
        ''' Returns respuestaListaParametricas taken from this operation's own response wrapper.
        ''' </summary>
        Public Function sincronizarParametricaEventosSignificativos(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaParametricas
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaEventosSignificativos = New ControlConsumoLib.FactElectSync.sincronizarParametricaEventosSignificativos()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' A reply of Nothing would make the next line throw NullReferenceException, since the
            ' helper does not check it.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarParametricaEventosSignificativosResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaEventosSignificativos(inValue)
            Return retVal.RespuestaListaParametricas
        End Function
        
        ''' <summary>
        ''' Asynchronous contract member for EventosSignificativos, returning the channel's task
        ''' directly.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaEventosSignificativosAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaEventosSignificativos) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaEventosSignificativosResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaEventosSignificativosAsync
            Return MyBase.Channel.sincronizarParametricaEventosSignificativosAsync(request)
        End Function
        
        ''' <summary>
        ''' The caller awaits the response wrapper and reads RespuestaListaParametricas from it.
        ''' </summary>
        Public Function sincronizarParametricaEventosSignificativosAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaEventosSignificativosResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaEventosSignificativos = New ControlConsumoLib.FactElectSync.sincronizarParametricaEventosSignificativos()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaEventosSignificativosAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarParametricaTipoPuntoVenta, passing the wrapper to
        ''' the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTipoPuntoVenta(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoPuntoVenta) As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoPuntoVentaResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTipoPuntoVenta
            Return MyBase.Channel.sincronizarParametricaTipoPuntoVenta(request)
        End Function
        
        ''' <summary>
        ''' Shared-list helper: one solicitudSincronizacion in, one respuestaListaParametricas out.
        ''' </summary>
        Public Function sincronizarParametricaTipoPuntoVenta(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaParametricas
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoPuntoVenta = New ControlConsumoLib.FactElectSync.sincronizarParametricaTipoPuntoVenta()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' Any transport or service error propagates from here to the caller, and a transport
            ' failure may leave the client unusable for later calls.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoPuntoVentaResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTipoPuntoVenta(inValue)
            Return retVal.RespuestaListaParametricas
        End Function
        
        ''' <summary>
        ''' Async contract member for TipoPuntoVenta; the channel's task goes back unawaited.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTipoPuntoVentaAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoPuntoVenta) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTipoPuntoVentaResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTipoPuntoVentaAsync
            Return MyBase.Channel.sincronizarParametricaTipoPuntoVentaAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the response wrapper's Task; RespuestaListaParametricas is read by the caller.
        ''' </summary>
        Public Function sincronizarParametricaTipoPuntoVentaAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTipoPuntoVentaResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoPuntoVenta = New ControlConsumoLib.FactElectSync.sincronizarParametricaTipoPuntoVenta()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTipoPuntoVentaAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarListaProductosServicios, forwarding to the
        ''' channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarListaProductosServicios(ByVal request As ControlConsumoLib.FactElectSync.sincronizarListaProductosServicios) As ControlConsumoLib.FactElectSync.sincronizarListaProductosServiciosResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarListaProductosServicios
            Return MyBase.Channel.sincronizarListaProductosServicios(request)
        End Function
        
        ''' <summary>
        ''' Returns respuestaListaProductos, a reply type of its own, so results from the
        ''' shared-list helpers cannot stand in for it.
        ''' </summary>
        Public Function sincronizarListaProductosServicios(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaProductos
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarListaProductosServicios = New ControlConsumoLib.FactElectSync.sincronizarListaProductosServicios()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' Waits for the full reply before returning.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarListaProductosServiciosResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarListaProductosServicios(inValue)
            ' RespuestaListaProductos is the only member extracted from the response wrapper.
            Return retVal.RespuestaListaProductos
        End Function
        
        ''' <summary>
        ''' Task-returning contract member for the productos list.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarListaProductosServiciosAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarListaProductosServicios) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarListaProductosServiciosResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarListaProductosServiciosAsync
            Return MyBase.Channel.sincronizarListaProductosServiciosAsync(request)
        End Function
        
        ''' <summary>
        ''' Gives a Task of sincronizarListaProductosServiciosResponse; read RespuestaListaProductos
        ''' after awaiting to match the synchronous helper's result.
        ''' </summary>
        Public Function sincronizarListaProductosServiciosAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarListaProductosServiciosResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarListaProductosServicios = New ControlConsumoLib.FactElectSync.sincronizarListaProductosServicios()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarListaProductosServiciosAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarParametricaTipoEmision, forwarding the wrapper
        ''' unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTipoEmision(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoEmision) As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoEmisionResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTipoEmision
            Return MyBase.Channel.sincronizarParametricaTipoEmision(request)
        End Function
        
        ''' <summary>
        ''' Shared-list helper for TipoEmision, returning respuestaListaParametricas unwrapped from
        ''' its response.
        ''' </summary>
        Public Function sincronizarParametricaTipoEmision(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaParametricas
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoEmision = New ControlConsumoLib.FactElectSync.sincronizarParametricaTipoEmision()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' The interface cast picks the implementation above; it is the only route from this
            ' helper to the channel.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoEmisionResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTipoEmision(inValue)
            Return retVal.RespuestaListaParametricas
        End Function
        
        ''' <summary>
        ''' Asynchronous contract member for TipoEmision.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTipoEmisionAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoEmision) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTipoEmisionResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTipoEmisionAsync
            Return MyBase.Channel.sincronizarParametricaTipoEmisionAsync(request)
        End Function
        
        ''' <summary>
        ''' The Task result must be unwrapped through RespuestaListaParametricas by the caller.
        ''' </summary>
        Public Function sincronizarParametricaTipoEmisionAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTipoEmisionResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoEmision = New ControlConsumoLib.FactElectSync.sincronizarParametricaTipoEmision()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTipoEmisionAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarParametricaPaisOrigen, passing the wrapper to the
        ''' channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaPaisOrigen(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaPaisOrigen) As ControlConsumoLib.FactElectSync.sincronizarParametricaPaisOrigenResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaPaisOrigen
            Return MyBase.Channel.sincronizarParametricaPaisOrigen(request)
        End Function
        
        ''' <summary>
        ''' Returns the shared parametric list type for PaisOrigen; the request goes out exactly as
        ''' the caller built it.
        ''' </summary>
        Public Function sincronizarParametricaPaisOrigen(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaParametricas
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaPaisOrigen = New ControlConsumoLib.FactElectSync.sincronizarParametricaPaisOrigen()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' Synchronous round trip through the interface implementation and the channel.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarParametricaPaisOrigenResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaPaisOrigen(inValue)
            Return retVal.RespuestaListaParametricas
        End Function
        
        ''' <summary>
        ''' Task-based contract member for PaisOrigen, returning the channel's task.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaPaisOrigenAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaPaisOrigen) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaPaisOrigenResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaPaisOrigenAsync
            Return MyBase.Channel.sincronizarParametricaPaisOrigenAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the pending response wrapper; its RespuestaListaParametricas member holds the
        ''' list once the Task completes.
        ''' </summary>
        Public Function sincronizarParametricaPaisOrigenAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaPaisOrigenResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaPaisOrigen = New ControlConsumoLib.FactElectSync.sincronizarParametricaPaisOrigen()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaPaisOrigenAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Contract implementation for sincronizarParametricaTipoMoneda, forwarding the wrapper to
        ''' the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTipoMoneda(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMoneda) As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMonedaResponse Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTipoMoneda
            Return MyBase.Channel.sincronizarParametricaTipoMoneda(request)
        End Function
        
        ''' <summary>
        ''' Example: sincronizarParametricaTipoMoneda(s) sends a sincronizarParametricaTipoMoneda
        ''' wrapper whose SolicitudSincronizacion is s and returns that reply's
        ''' RespuestaListaParametricas.
        ''' </summary>
        Public Function sincronizarParametricaTipoMoneda(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As ControlConsumoLib.FactElectSync.respuestaListaParametricas
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMoneda = New ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMoneda()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            ' Blocks until the reply arrives, then the next line unwraps the list.
            Dim retVal As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMonedaResponse = CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTipoMoneda(inValue)
            Return retVal.RespuestaListaParametricas
        End Function
        
        ''' <summary>
        ''' Async contract member for TipoMoneda; the channel's task is passed through.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function FactElectSync_ServicioFacturacionSincronizacion_sincronizarParametricaTipoMonedaAsync(ByVal request As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMoneda) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMonedaResponse) Implements ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion.sincronizarParametricaTipoMonedaAsync
            Return MyBase.Channel.sincronizarParametricaTipoMonedaAsync(request)
        End Function
        
        ''' <summary>
        ''' As with every Async helper in this client, the Task holds the response wrapper, not the
        ''' unwrapped reply.
        ''' </summary>
        Public Function sincronizarParametricaTipoMonedaAsync(ByVal SolicitudSincronizacion As ControlConsumoLib.FactElectSync.solicitudSincronizacion) As System.Threading.Tasks.Task(Of ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMonedaResponse)
            Dim inValue As ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMoneda = New ControlConsumoLib.FactElectSync.sincronizarParametricaTipoMoneda()
            inValue.SolicitudSincronizacion = SolicitudSincronizacion
            Return CType(Me,ControlConsumoLib.FactElectSync.ServicioFacturacionSincronizacion).sincronizarParametricaTipoMonedaAsync(inValue)
        End Function
    End Class
End Namespace
