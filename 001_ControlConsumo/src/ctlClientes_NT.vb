' Serves as a thin front for client records. It holds one clsClientes_NT object for the life of
' the instance, and every method copies arguments into that object's underscore-prefixed fields,
' calls one of its methods, or both. The object keeps its state between calls, so an ID set
' through setClienteID, DevolverPesoInicial, ActualizarCambio or the form/report methods stays in
' force for later calls that do not set it again. The two save methods choose insert or modify by
' whether that ID is still zero. The ByRef readers call loadclass before copying fields out.
Imports ControlConsumoLib

Public Class ctlClientes_NT
    ''' <summary>
    ''' This object is shared by every method and created once per ctlClientes_NT, so a field set by
    ''' one call stays visible to the next. Nothing here resets fields, so a save keeps earlier
    ''' values in any field it does not assign.
    ''' </summary>
    Private ReadOnly clsClient As New clsClientes_NT

    Public Sub setClienteID(ID As Integer)
        ' This sets the key the save methods branch on. Until it is set, _ClienteID holds the
        ' Integer default 0, which sends GuardarLoBasico and Guardar to their insert branch.
        clsClient._ClienteID = ID
    End Sub

    Public Function getClienteID() As Integer
        Return clsClient._ClienteID
    End Function

    ''' <summary>
    ''' Like the other list getters below, this returns the library's table unchanged, with no
    ''' filtering or caching at this layer.
    ''' </summary>
    Function DevolverClientes() As DataTable
        Return clsClient. _
            DevolverInfoClientesBasicos
    End Function

    Function DevolverClientesHebilitados() As DataTable
        Return clsClient. _
            DevolverInfoClientesBasicosHabilitados
    End Function

    Function DevolverClientesNoHabilitados() As DataTable
        Return clsClient. _
            DevolverInfoClientesBasicosNoHabilitados
    End Function

    Function DevolverCliente() As DataTable
        Return clsClient. _
            DevolverCliente
    End Function

    ''' <summary>
    ''' The parameters are untyped (Object), so the values reach the library exactly as given, with
    ''' no conversion or range check here.
    ''' </summary>
    Public Function CalcularIMC(inicial, estatura) As Double
        Return clsClient.CalcularIMC(inicial, estatura)
    End Function
    'Devolver infor nutricional
    Public Function ToReturnAnsiedad() As DataTable

        Return clsClient.ToReturnAnsiedad

    End Function

    Public Function ToReturnTipoEjercicio() As DataTable

        Return clsClient.ToReturnTipoEjercicio

    End Function

    Public Function ToReturnFrecuencia() As DataTable

        Return clsClient.ToReturnFrecuencia

    End Function

    Public Function DevolverNombreCompletoCliente() As String
        Return clsClient.devolverNombreCompleto
    End Function

    Public Function DevolverInfoNutricional() As DataTable
        Return clsClient.DevolverInfoNutricional()
    End Function

    Public Sub setNombre(NombreCompleto As String)
        clsClient._Nombre = NombreCompleto
    End Sub

    Public Function getNombre() As String
        Return clsClient._Nombre
    End Function

    ''' <summary>
    ''' No name or ID is passed, so the lookup can only use state already held by the shared object.
    ''' The integer comes back as-is, and nothing here checks it.
    ''' </summary>
    Public Function DevolverIDxNombreCompleto() As Integer
        Return clsClient.DevolverIDxNombreApellidos

    End Function

    Public Function DevolverInfoAdicional() As DataTable
        Return clsClient.DevolverInfoAdicional()
    End Function

    Public Function DevolverInfoBasica() As DataTable
        Return clsClient.DevolverInfoBasica
    End Function

    ''' <summary>
    ''' This overload calls loadclass first, so the three ByRef outputs reflect the object after
    ''' that call rather than values left by earlier setters. No ID is passed, so it acts on
    ''' whichever client the shared object currently holds.
    ''' </summary>
    Public Sub DevolverInfoBasica(ByRef nombre As String, ByRef apellido As String, ByRef cel As String)
        clsClient.loadclass()
        nombre = clsClient._Nombre
        apellido = clsClient._Apellidos
        cel = clsClient._Cel

    End Sub

    Public Function DevolverInfoClienteEspecifico() As DataTable
        Return clsClient.DevolverInfoClienteEspecifico

    End Function

    Public Sub GuardarLoBasico(fechaconsulta As Date, nombre As String, apelidos As String, cel As String, habilitado As Boolean, direccionEntrega As String,
                          latyNum As Double, lonxNum As Double, zonaId As Integer, observacion As String, nroEntrega As Double, especificacion As String,
                          paquete As String, cambio As Boolean, fechaRecordatorio As Date, campoNombre As String)

        ' This copies the short delivery-form fields onto the shared object. Full-form fields such
        ' as birth date, email or sex keep whatever values they already had.
        clsClient._FechaConsulta = fechaconsulta
        clsClient._Nombre = nombre
        clsClient._Apellidos = apelidos
        clsClient._Cel = cel
        clsClient._Habilitado = habilitado
        clsClient._DireccionEntrega = direccionEntrega
        clsClient._laty_num = latyNum
        clsClient._lonx_num = lonxNum
        clsClient._ZonaID = zonaId
        clsClient._observacion = observacion
        clsClient._NroEntrega = nroEntrega
        clsClient._Especificacion = especificacion
        clsClient._Paquete = paquete
        clsClient._Cambio = cambio
        clsClient._fechaRecordatorio = fechaRecordatorio
        clsClient._CampoNombre = campoNombre


        ' A zero ID means no client is selected, so a new record is inserted; any other ID
        ' modifies that client. Nothing here writes an ID back after InsertarLoBasico.
        If clsClient._ClienteID = 0 Then
            clsClient.InsertarLoBasico()
        Else
            clsClient.ModificarLoBasico()
        End If

    End Sub

    ''' <summary>
    ''' Only the field name is passed through; which client it reads from depends on the shared
    ''' object's current state.
    ''' </summary>
    Public Function DevolverDato(field As String)
        Return clsClient.DevolverDato(field)
    End Function

    Sub Guardar(fechaconsulta As Date, nombre As String, apellidos As String, fechanacimiento As Date, cel As String, sexo As Boolean,
                     correo As String, referidopor As Integer, habilitado As Boolean, problemadepeso As String, realizodieta As Boolean,
                     concatering As Boolean, catering As String, conpastillas As Boolean, pastillas As String, gradosatisfecho As Integer,
                     complicaciones As String, recuperopeso As Boolean, motivoconsulta As String, ultimochequeo As Integer, antecedentes As String,
                     antecedentesfamiliares As String, presentaacidez As String, movilizaintestino As String, medicaciondiaria As String,
                     desayuna As Boolean, horadesayuno As String, lugardesayuno As String, desayuno As String, mediamananea As Boolean,
                     horamediamanana As String, lugarmediamanana As String, mediamanana As String, almuerza As Boolean, horaalmuerzo As String,
                     lugaralmuerzo As String, almuerzo As String, refrescoalmuerzo As String, postrealmuerzo As String, meriendea As Boolean,
                     horamerienda As String, lugarmerienda As String, merienda As String, cenea As Boolean, horacena As String, lugarcena As String,
                     cena As String, refrescocena As String, postrecena As String, colaciones As String, consumealcohol As Boolean,
                     consumealcoholCad As String, fuma As Boolean, favoritos As String, ansiedad As String, repiteplato As Boolean,
                     observacionesinfoadicional As String, realizaactfisica As Boolean, tipoejercicio As String, frecuencia As String,
                     tiempoejercicio As String)

        ' This copies every intake-form field before the insert/modify decision below. Weight,
        ' height and IMC are not assigned here; ModificarInfoNutricional saves them separately.
        clsClient._FechaConsulta = fechaconsulta
        clsClient._Nombre = nombre
        clsClient._Apellidos = apellidos
        clsClient._FechaNacimiento = fechanacimiento
        clsClient._Cel = cel
        clsClient._Sexo = sexo
        clsClient._Correo = correo
        clsClient._ReferidoPor = referidopor
        clsClient._Habilitado = habilitado
        clsClient._ProblemaDePeso = problemadepeso
        clsClient._RealizoDieta = realizodieta
        clsClient._ConCatering = concatering
        clsClient._ConPastilla = conpastillas
        clsClient._Catering = catering
        clsClient._Pastilla = pastillas
        clsClient._GradoSatisfecho = gradosatisfecho
        clsClient._Complicaciones = complicaciones
        clsClient._RecuperoPeso = recuperopeso
        clsClient._MotivoConsulta = motivoconsulta
        clsClient._UltimoChequeo = ultimochequeo
        clsClient._Antecedentes = antecedentes
        clsClient._AntecedentesFamiliares = antecedentesfamiliares
        clsClient._PresentaAcidez = presentaacidez
        clsClient._MovilizaIntestino = movilizaintestino
        clsClient._MedicacionDiaria = medicaciondiaria
        clsClient._Desayuna = desayuna
        clsClient._HoraDesayuno = horadesayuno
        clsClient._LugarDesayuno = lugardesayuno
        clsClient._Desayuno = desayuno
        clsClient._MediaMananea = mediamananea
        clsClient._HoraMediaManana = horamediamanana
        clsClient._LugarMediaManana = lugarmediamanana
        clsClient._MediaManana = mediamanana
        clsClient._Almuerza = almuerza
        clsClient._HoraAlmuerzo = horaalmuerzo
        clsClient._LugarAlmuerzo = lugaralmuerzo
        clsClient._Almuerzo = almuerzo
        clsClient._RefrescoAlmuerzo = refrescoalmuerzo
        clsClient._PostreAlmuerzo = postrealmuerzo
        clsClient._Meriendea = meriendea
        clsClient._HoraMerienda = horamerienda
        clsClient._LugarMerienda = lugarmerienda
        clsClient._Merienda = merienda
        clsClient._Cenea = cenea
        clsClient._HoraCena = horacena
        clsClient._LugarCena = lugarcena
        clsClient._Cena = cena
        clsClient._RefrescoCena = refrescocena
        clsClient._PostreCena = postrecena
        clsClient._Colaciones = colaciones
        clsClient._ConsumeAlcohol = consumealcohol
        clsClient._ConsumeAlcoholCad = consumealcoholCad
        clsClient._Fuma = fuma
        clsClient._Favoritos = favoritos
        clsClient._Ansiedad = ansiedad
        clsClient._RepitePlato = repiteplato
        clsClient._ObservacionesInfoAdicional = observacionesinfoadicional
        clsClient._RealizaActFisica = realizaactfisica
        clsClient._TipoEjercicio = tipoejercicio
        clsClient._Frecuencia = frecuencia
        clsClient._TiempoEjercicio = tiempoejercicio

        ' The rule is the same as in GuardarLoBasico: ID 0 inserts and any other value modifies.
        If clsClient._ClienteID = 0 Then
            clsClient.Insertar()
        Else
            clsClient.Modificar()
        End If

    End Sub

    Public Sub Eliminar()

        ' No ID is passed, so this acts on whatever client ID the shared object holds at the time
        ' of the call.
        clsClient.Eliminar()

    End Sub

    Public Sub ModificarInfoNutricional(pesoinicial As Double, talla As Double, imc As Double, ven As String, pesohabitual As Double,
                                        pesodeseado As Double, kgabajar As Double, pesoideal As Double, pesoidealcorregido As Double)

        ' These nine values are assigned in full before the update, so a caller must supply every
        ' one, including values it does not mean to change.
        clsClient._PesoInicial = pesoinicial
        clsClient._Talla = talla
        clsClient._IMC = imc
        clsClient._VEN = ven
        clsClient._PesoHabitual = pesohabitual
        clsClient._PesoDeseado = pesodeseado
        clsClient._KgABajar = kgabajar
        clsClient._PesoIdeal = pesoideal
        clsClient._PesoIdealCorregido = pesoidealcorregido

        ' Unlike the save methods, there is no ID check or insert branch here; the modify routine
        ' is always called, using the ID set earlier.
        clsClient.ModificarInformacionNutricional()


    End Sub

    Public Sub ToReturnPartialInfo(ByRef sexo As Boolean)

        ' Both overloads of ToReturnPartialInfo follow the same pattern as the ByRef
        ' DevolverInfoBasica: loadclass first, then fields are copied to the caller.
        clsClient.loadclass()
        sexo = clsClient._Sexo

    End Sub

    Public Sub ToReturnPartialInfo(ByRef talla As Double, ByRef pesoinicial As Double, ByRef kgabajar As Double)

        ' This overload differs from the one above only by its parameter list. It returns the
        ' three measurements saved by ModificarInfoNutricional (talla, pesoinicial, kgabajar)
        ' after loadclass runs.
        clsClient.loadclass()
        talla = clsClient._Talla
        pesoinicial = clsClient._PesoInicial
        kgabajar = clsClient._KgABajar

    End Sub


    Function BuscarClientes(codigoCl As String, nombre As String, apellido As String) As DataTable
        ' All three criteria go to the library unchanged; how empty values are treated is decided
        ' there.
        Return clsClient.BuscarCliente(codigoCl, nombre, apellido)
    End Function

    Function DevolverPreImpresos(id As Integer, fecha As Date) As DataTable
        Return clsClient.Devolver(id, fecha)
    End Function

    ''' <summary>
    ''' The caller's DataSet is passed ByRef, along with its name and filter string, so the library
    ''' can fill or replace it. The three report methods below follow the same pattern.
    ''' </summary>
    Sub DevolverPreImpresosReporte(ByRef data As DataSet, DatNombre As String, where As String)
        clsClient.DevolverReporte(data, DatNombre, where)
    End Sub
    Sub DevolverReportePonerNombre(ByRef data As DataSet, DatNombre As String, where As String)
        clsClient.DevolverReportePonerNombre(data, DatNombre, where)
    End Sub

    Sub DevolverCocinaReporte(ByRef data As DataSet, DatNombre As String, where As String)
        clsClient.DevolverCocinaReporte(data, DatNombre, where)
    End Sub

    Sub DevolverCocinaReporteEspeciales(ByRef data As DataSet, DatNombre As String, where As String, fecha As Date)
        ' This differs from DevolverCocinaReporte only by the extra date argument, which is passed
        ' through unchanged.
        clsClient.DevolverCocinaReporteEspeciales(data, DatNombre, where, fecha)
    End Sub

    Public Function ToReturnCodigos() As DataTable
        ' This uses a fresh clsProductos instead of the shared client object, so no client state
        ' affects the result.
        Dim c As New clsProductos
        Return c.ToReturnCodigos
    End Function

    Public Sub DevolverPesoInicial(idCliente As Integer, ByRef peso As Double)

        ' This overwrites the shared ID, and the new value remains in effect for every later call
        ' on this instance.
        clsClient._ClienteID = idCliente

        clsClient.DevolverPesoInicial(peso)


    End Sub

    Public Function ToReturnClienteNombre(nombre As String) As DataTable

        ' The name and apellido searches take their text directly and do not touch the shared
        ' object's fields.
        Return clsClient.ToReturnClientesNombre(nombre)

    End Function

    Public Function ToReturnClienteApellido(apellido As String) As DataTable

        Return clsClient.ToReturnClientesApellido(apellido)

    End Function

    Public Function DevolverClientesDeudores() As DataTable

        Return clsClient.ToReturnClientesDeudores

    End Function

    ''' <summary>
    ''' Both range ends are passed through unchanged; whether they are inclusive is decided by the
    ''' library.
    ''' </summary>
    Public Function DevolverCumpleañeros(FechaSI As Date, FechaSF As Date) As DataTable
        Return clsClient.devolverCumpleañeros(FechaSI, FechaSF)
    End Function

    Public Function DevolverCumpleañerosMes(mes As Integer) As DataTable
        ' The month number is forwarded without a range check, so a value outside 1 to 12 reaches
        ' the library as-is.
        Return clsClient.devolverCumpleañerosMes(mes)
    End Function

    Public Sub ActualizarClientesActivos()

        ' This takes no ID and sets no fields, so its result does not depend on which client is
        ' selected.
        clsClient.ActualizarClientesActivos()

    End Sub
    Public Sub ActualizarCambio(idCliente As Integer, cambio As Boolean)

        ' ActualizarCambio takes no arguments, so both values must be on the shared object before
        ' the call. The ID stays changed afterwards.
        clsClient._Cambio = cambio
        clsClient._ClienteID = idCliente

        clsClient.ActualizarCambio()

    End Sub
    Public Sub DevolverFormularioCliente(ByRef data As DataSet, DatNombre As String, id As Integer)
        ' The form and controls reports take the ID through the shared object rather than as an
        ' argument, so the ID is assigned first. The selected client therefore changes for later
        ' calls too.
        clsClient._ClienteID = id
        clsClient.DevolverFormularioCliente(data, DatNombre)
    End Sub
    Public Sub DevolverControlesCliente(ByRef data As DataSet, DatNombre As String, id As Integer)
        ' This follows the same order as DevolverFormularioCliente: set the ID, then let the
        ' library fill the ByRef DataSet under the given name.
        clsClient._ClienteID = id
        clsClient.DevolverControlesCliente(data, DatNombre)
    End Sub




End Class
