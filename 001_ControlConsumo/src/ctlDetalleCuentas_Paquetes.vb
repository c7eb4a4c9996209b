''' <summary>
''' Pairs one package-line object and one usage object, both kept for the life of the instance, so
''' an ID or value set by one call stays in place for later calls. The save methods insert when the
''' held ID is 0 and update otherwise, which is why callers set the usage ID to 0 before recording a
''' new use. Several methods that take an ID copy it onto the held object before querying. Deleting
''' by account line removes usage rows before package rows. The remaining quantity is Cantidad minus
''' CantidadUsada, so 10 with 3 used gives 7.
''' </summary>
Public Class ctlDetalleCuentas_Paquetes
    Private ReadOnly clsDetPaquete As clsDetalleCuentas_Paquetes = New clsDetalleCuentas_Paquetes
    Private ReadOnly clsUsoPaq As clsUsoPaquetes = New clsUsoPaquetes
    Function GetDetalleCuenta_PaqueteID() As Integer
        Return clsDetPaquete._DetalleCuenta_PaqueteID
    End Function
    Sub SetDetalleCuenta_PaqueteID(ByVal ID As Integer)
        clsDetPaquete._DetalleCuenta_PaqueteID = ID
    End Sub
    Function GetFechaxpiracion() As DateTime
        Return clsDetPaquete._FechaExpiracion
    End Function
    Function GetCantidadRestante() As Integer
        Return clsDetPaquete._Cantidad - clsDetPaquete._CantidadUsada
    End Function
    Function GetProd() As String
        Return clsDetPaquete._Producto
    End Function
    Function GetDetalleCuentaID() As Integer
        Return clsDetPaquete._DetalleCuentaID
    End Function
    Sub GuardarDetalleCuentas_Paquete(ByVal cantidad As Double, ByVal cantidadUsada As Integer, ByVal FechaExpiracion As DateTime, ByVal detalleCuentaID As Integer)
        clsDetPaquete._Cantidad = CInt(cantidad)
        clsDetPaquete._CantidadUsada = cantidadUsada
        clsDetPaquete._FechaExpiracion = FechaExpiracion
        clsDetPaquete._DetalleCuentaID = detalleCuentaID
        If clsDetPaquete._DetalleCuenta_PaqueteID = 0 Then
            clsDetPaquete.Insertar()
        Else
            clsDetPaquete.Modificar()
        End If
    End Sub
    Sub GuardarFechaExpiracionDetalleCuentas_Paquete(ByVal FechaExpiracion As DateTime)

        clsDetPaquete._FechaExpiracion = FechaExpiracion

        clsDetPaquete.ModificarFechaExpiracion()

    End Sub

    Sub EliminarDetalleCuentasPaquetesXDetalleCuenta(ByVal idCuentaDetalle As Integer)
        clsUsoPaq.EliminarXDetalleCuenta(idCuentaDetalle)

        clsDetPaquete.EliminarXDetalleCuenta(idCuentaDetalle)
    End Sub
    Function returnCantPensionesVigentes(ByVal clienteID As Integer) As Integer
        Return clsDetPaquete.returnCantPensionesVigentes(clienteID)
    End Function
    Public Function ClienteTienePaqueteVigente(ByVal clienteID As Integer) As Boolean
        'Verifica que un cliente tenga pensiones
        Return clsDetPaquete.ClienteTienePaqueteVigente(clienteID)
    End Function
    Public Function ClienteTienePaqueteVigente(ByVal clienteID As Integer, ByVal CategoriaID As Integer) As Boolean
        'Verifica que un cliente tenga pensiones
        Return clsDetPaquete.ClienteTienePaqueteVigente(clienteID, CategoriaID)
    End Function
    Function DevolverDetalleXCliente(ByVal idCliente As Integer) As DataTable
        Return clsDetPaquete.DevolverDetalleXCliente(idCliente)
    End Function
    Sub ActualizarCantidadUsada(ByVal id As Integer, ByVal num As Double)
        clsDetPaquete.ActualizarCantidadUsada(id, num)
    End Sub
    Function DevolverDetalleXID(ByVal idDet As Integer) As DataTable

        Return clsDetPaquete.DevolverDetalleXID(idDet)
    End Function
    Function GetUsoPaqueteID() As Integer
        Return clsUsoPaq._UsoPaqueteID
    End Function
    Sub SetUsoPaqueteID(ByVal ID As Integer)
        clsUsoPaq._UsoPaqueteID = ID
    End Sub

    Function devolverUsoPaquete(ByVal id As Integer) As DataTable
        clsUsoPaq._DetalleCuenta_PaqueteID = id
        Return clsUsoPaq.Devolver(id)
    End Function
    Function ultimoUso(ByVal DetalleCuenta_PaqueteID As Integer) As DateTime
        clsUsoPaq._DetalleCuenta_PaqueteID = DetalleCuenta_PaqueteID
        Return clsUsoPaq.ultimoUso
    End Function
    Sub GuardarUsoPaquete(ByVal Fecha As DateTime, ByVal paqueteID As Integer)
        clsUsoPaq._FechaUso = Fecha
        clsUsoPaq._DetalleCuenta_PaqueteID = paqueteID

        If clsUsoPaq._UsoPaqueteID = 0 Then
            clsUsoPaq.Insertar()
        Else
            clsUsoPaq.Modificar()
        End If
    End Sub
    Sub EliminarUsoPaquetes()
        clsUsoPaq.Eliminar()
    End Sub
    Public Function ClienteTienePaqueteVigente_NT(ByVal clienteID As Integer) As Boolean
        Return clsDetPaquete.ClienteTienePaqueteVigente_NT(clienteID)
    End Function
    Function DevolverDetalleXCliente_NT(ByVal idCliente As Integer) As DataTable
        Return clsDetPaquete.DevolverDetalleXCliente_NT(idCliente)
    End Function
    Function DevolverPaquetesVigentes(ByVal idCliente As Integer) As DataTable

        Return clsDetPaquete.DevolverPaqueteVigente(idCliente)
    End Function
    Sub GuardarCambioPaquete(ByVal FechaExpiracion As DateTime, ByVal paqueteID As String, ByVal detPaqueteID As Integer)
        Dim clsDetCuenta As ControlConsumoLib.clsDetalleCuenta
        clsDetCuenta = New ControlConsumoLib.clsDetalleCuenta
        Dim clsProd As ControlConsumoLib.clsProductos
        clsProd = New ControlConsumoLib.clsProductos

        clsDetCuenta._ID = detPaqueteID
        clsDetCuenta._ProductoID = CInt(paqueteID)
        clsDetCuenta.CambioPaquete()

        clsProd._ID = CInt(paqueteID)
        clsProd.llenarclase()

        clsDetPaquete._DetalleCuentaID = detPaqueteID

    End Sub
    function DevolverDiasCliente(idCliente As Integer) as datatable
        Return clsUsoPaq.DevolverDiasCliente(idCliente)
    End function
    Sub EliminarUsoPaquetesXId(id As Integer)
        clsUsoPaq._UsoPaqueteID = id
        clsUsoPaq.Eliminar()
    End Sub
    Function VerificarFecha(id As Integer, fecha As Date) As Boolean
        Return clsUsoPaq.VerificarFecha(id, fecha)
    End Function
    Function DevolverDetalleCalendario(idCliente As Integer, paquete As Integer) As DataTable

        Return clsDetPaquete.DevolverDetalleCalendario(idCliente, paquete)
    End Function
    Function VerificarPaqueteXuso(usoId As Integer) As Integer
        clsUsoPaq._UsoPaqueteID = usoId
        Return clsUsoPaq.VerificarPaqueteXuso

    End Function
    Function DevolverDiasFaltantes(idPaquete As Integer) As DataTable
        clsUsoPaq._DetalleCuenta_PaqueteID = idPaquete
        Return clsUsoPaq.DevolverDiasFaltantes
    End Function
End Class
