' Holds one client record of the Clientes_NT table and turns it into SQL text for inserts, updates
' and lookups through the BD and VariableGeneral helpers. The record covers identity, delivery
' location, health history, eating habits and weight data. Callers set properties first, then call
' a write method; each write method covers its own group of columns. Insertar and Modificar cover
' the full intake form, InsertarLoBasico and ModificarLoBasico cover contact and delivery,
' ModificarInformacionNutricional covers the weight figures and ActualizarCambio covers one flag.
' Every method that reads or changes an existing row filters on ClienteID, so that must be set
' beforehand. Strings pass through Literal and doubles through Str before being spliced into the
' SQL.
Imports ControlConsumoLib
Imports ConfigRennelor.configuration
Public Class clsClientes_NT

#Region "Atributos"
    ''' <summary>
    ''' Primary key of the row in Clientes_NT; every single-row update, delete and lookup below
    ''' builds its filter as ID= followed by this value.
    ''' </summary>
    Private ClienteID As Integer
    Private FechaConsulta As Date
    Private Nombre As String
    Private Apellidos As String
    Private FechaNacimiento As Date
    Private Cel As String
    ''' <summary>
    ''' Stored as a bit; the read queries show 0 as 'M' and anything else as 'F', and
    ''' DevolverFormularioCliente shows 1 as 'Femenino', so True here means female in every listing.
    ''' </summary>
    Private Sexo As Boolean
    Private Correo As String
    ''' <summary>
    ''' Holds a ReferenciaID; the listing queries swap it for the matching Referencias.ReferidoPor
    ''' text through a correlated subquery.
    ''' </summary>
    Private ReferidoPor As Integer
    ''' <summary>
    ''' Filters most delivery and birthday lists; ActualizarClientesActivos rewrites this column for
    ''' the whole table from recent package use.
    ''' </summary>
    Private Habilitado As Boolean

        ''' <summary>
        ''' Delivery fields written only by InsertarLoBasico and ModificarLoBasico and read back by
        ''' loadclass; the full-form Modificar leaves them untouched.
        ''' </summary>
        Private DireccionEntrega As String
        ''' <summary>
        ''' Coordinates are spliced into SQL through Str, so they always use a period as the decimal
        ''' separator whatever the machine culture.
        ''' </summary>
        Private Laty_num As Double
        Private Lonx_num As Double
        Private ZonaID As Integer
    Private Observacion As String
    ''' <summary>
    ''' Position in the delivery round; Devolver sorts its delivery list by this column, and it is
    ''' written with Str even though it is a Double.
    ''' </summary>
    Private NroEntrega As Double
    Private Especificacion As String
    Private Paquete As String
    ''' <summary>
    ''' Flag updated alone by ActualizarCambio and also written by every insert and update path, so
    ''' a later full update overwrites any earlier ActualizarCambio.
    ''' </summary>
    Private Cambio As Boolean
    Private fechaRecordatorio As Date
    ''' <summary>
    ''' DevolverReportePonerNombre treats the values 'Niño' and 'Niña' specially, printing them in
    ''' upper case instead of the client's name, and sorts that report by this column.
    ''' </summary>
    Private CampoNombre As String

    Private ProblemaDePeso As String
    Private RealizoDieta As Boolean
    Private ConCatering As Boolean
    Private Catering As String
    Private ConPastillas As Boolean
    Private Pastillas As String
    ''' <summary>
    ''' Only the value 1 prints as 'Si' on the printed form; every other number, including higher
    ''' grades, prints as 'No'.
    ''' </summary>
    Private GradoSatisfecho As Integer
    Private Complicaciones As String
    Private RecuperoPeso As Boolean
    Private MotivoConsulta As String
    ''' <summary>
    ''' The printed form maps 0 to 'Menos de 6 Meses', 1 to 'entre 6 meses y 1 año' and any other
    ''' value to 'Mas de 1 Año'.
    ''' </summary>
    Private UltimoChequeo As Integer
    Private Antecedentes As String
    Private AntecedentesFamiliares As String
    Private PresentaAcidez As String
    Private MovilizaIntestino As String
    Private MedicacionDiaria As String

    Private Desayuna As Boolean
    Private HoraDesayuno As String
    Private LugarDesayuno As String
    Private Desayuno As String
    Private MediaMananea As Boolean
    Private HoraMediaManana As String
    Private LugarMediaManana As String
    Private MediaManana As String
    Private Almuerza As Boolean
    Private HoraAlmuerzo As String
    Private LugarAlmuerzo As String
    Private Almuerzo As String
    Private RefrescoAlmuerzo As String
    Private PostreAlmuerzo As String
    Private Meriendea As Boolean
    Private HoraMerienda As String
    Private LugarMerienda As String
    Private Merienda As String
    Private Cenea As Boolean
    ''' <summary>
    ''' Saved to and read from a column named Hora, not HoraCena, in every query here; renaming
    ''' either side must keep that pairing.
    ''' </summary>
    Private HoraCena As String
    Private LugarCena As String
    Private Cena As String
    Private RefrescoCena As String
    Private PostreCena As String
    Private Colaciones As String
    Private ConsumeAlcohol As Boolean
    ''' <summary>
    ''' Free-text detail beside the ConsumeAlcohol flag; the insert column list spells it
    ''' ConsumeAlcoholcad, which only works if column names are case-insensitive.
    ''' </summary>
    Private ConsumeAlcoholCad As String
    Private Fuma As Boolean
    Private Favoritos As String
    Private Ansiedad As String
    Private RepitePlato As Boolean
    Private ObservacionesInfoAdicional As String
    Private RealizaActFisica As Boolean
    Private TipoEjercicio As String
    Private Frecuencia As String
    Private TiempoEjercicio As String
    ''' <summary>
    ''' The weight block is written only by ModificarInformacionNutricional; neither insert path
    ''' writes it, so a new row has whatever defaults the table gives these columns.
    ''' </summary>
    Private PesoInicial As Double
    Private Talla As Double
    ''' <summary>
    ''' Not computed on assignment; callers are expected to use CalcularIMC and store its result
    ''' here before saving.
    ''' </summary>
    Private IMC As Double
    Private VEN As String
    Private PesoHabitual As Double
    Private PesoDeseado As Double
    Private KgABajar As Double
    Private PesoIdeal As Double
    Private PesoIdealCorregido As Double

    Private PaqueteID As Integer


#End Region
#Region "Propiedades"
    ''' <summary>
    ''' Every property below is a plain pass-through with no validation or change tracking, and the
    ''' methods read the fields and the properties interchangeably, so setting either has the same
    ''' effect on the generated SQL.
    ''' </summary>
    Public Property _ClienteID() As Integer
        Get
            Return ClienteID
        End Get
        Set(ByVal Value As Integer)
            ClienteID = Value
        End Set
    End Property

    Public Property _FechaConsulta() As Date
        Get
            Return FechaConsulta
        End Get
        Set(ByVal Value As Date)
            FechaConsulta = Value
        End Set
    End Property

    Public Property _Nombre() As String
        Get
            Return Nombre
        End Get
        Set(ByVal Value As String)
            Nombre = Value
        End Set
    End Property

    Public Property _Apellidos() As String
        Get
            Return Apellidos
        End Get
        Set(ByVal Value As String)
            Apellidos = Value
        End Set
    End Property

    Public Property _FechaNacimiento() As Date
        Get
            Return FechaNacimiento
        End Get
        Set(ByVal Value As Date)
            FechaNacimiento = Value
        End Set
    End Property

    Public Property _Cel() As String
        Get
            Return Cel
        End Get
        Set(ByVal Value As String)
            Cel = Value
        End Set
    End Property

    Public Property _Sexo() As Boolean
        Get
            Return Sexo
        End Get
        Set(ByVal Value As Boolean)
            Sexo = Value
        End Set
    End Property

    Public Property _Correo() As String
        Get
            Return Correo
        End Get
        Set(ByVal Value As String)
            Correo = Value
        End Set
    End Property

    Public Property _ReferidoPor() As Integer
        Get
            Return ReferidoPor
        End Get
        Set(ByVal Value As Integer)
            ReferidoPor = Value
        End Set
    End Property

    Public Property _Habilitado() As Boolean
        Get
            Return Habilitado
        End Get
        Set(ByVal Value As Boolean)
            Habilitado = Value
        End Set
    End Property

    ''' <summary>
    ''' The lowercase property name still maps to the Observacion field that every write method
    ''' saves.
    ''' </summary>
    Public Property _observacion() As String
        Get
            Return Observacion
        End Get
        Set(ByVal Value As String)
            Observacion = Value
        End Set
    End Property
    Public Property _NroEntrega() As Double
        Get
            Return NroEntrega
        End Get
        Set(ByVal Value As Double)
            NroEntrega = Value
        End Set
    End Property
    Public Property _Especificacion() As String
        Get
            Return Especificacion
        End Get
        Set(ByVal Value As String)
            Especificacion = Value
        End Set
    End Property
    Public Property _Paquete() As String
        Get
            Return Paquete
        End Get
        Set(ByVal Value As String)
            Paquete = Value
        End Set
    End Property
    Public Property _fechaRecordatorio() As Date
        Get
            Return fechaRecordatorio
        End Get
        Set(ByVal Value As Date)
            fechaRecordatorio = Value
        End Set
    End Property
    Public Property _CampoNombre() As String
        Get
            Return CampoNombre
        End Get
        Set(ByVal Value As String)
            CampoNombre = Value
        End Set
    End Property

    Public Property _Cambio() As Boolean
        Get
            Return Cambio
        End Get
        Set(ByVal Value As Boolean)
            Cambio = Value
        End Set
    End Property

    Public Property _ProblemaDePeso() As String
        Get
            Return ProblemaDePeso
        End Get
        Set(ByVal Value As String)
            ProblemaDePeso = Value
        End Set
    End Property

    Public Property _RealizoDieta() As Boolean
        Get
            Return RealizoDieta
        End Get
        Set(ByVal Value As Boolean)
            RealizoDieta = Value
        End Set
    End Property

    Public Property _ConCatering() As Boolean
        Get
            Return ConCatering
        End Get
        Set(ByVal Value As Boolean)
            ConCatering = Value
        End Set
    End Property

    ''' <summary>
    ''' Singular property name over the plural ConPastillas field and column; _Pastilla below
    ''' follows the same pattern.
    ''' </summary>
    Public Property _ConPastilla() As Boolean
        Get
            Return ConPastillas
        End Get
        Set(ByVal Value As Boolean)
            ConPastillas = Value
        End Set
    End Property
    Public Property _Catering() As String
        Get
            Return Catering
        End Get
        Set(ByVal Value As String)
            Catering = Value
        End Set
    End Property
    Public Property _Pastilla() As String
        Get
            Return Pastillas
        End Get
        Set(ByVal Value As String)
            Pastillas = Value
        End Set
    End Property
    Public Property _GradoSatisfecho() As Integer
        Get
            Return GradoSatisfecho
        End Get
        Set(ByVal Value As Integer)
            GradoSatisfecho = Value
        End Set
    End Property
    Public Property _Complicaciones() As String
        Get
            Return Complicaciones
        End Get
        Set(ByVal Value As String)
            Complicaciones = Value
        End Set
    End Property
    Public Property _RecuperoPeso() As Boolean
        Get
            Return RecuperoPeso
        End Get
        Set(ByVal Value As Boolean)
            RecuperoPeso = Value
        End Set
    End Property
    Public Property _MotivoConsulta() As String
        Get
            Return MotivoConsulta
        End Get
        Set(ByVal Value As String)
            MotivoConsulta = Value
        End Set
    End Property
    Public Property _UltimoChequeo() As Integer
        Get
            Return UltimoChequeo
        End Get
        Set(ByVal Value As Integer)
            UltimoChequeo = Value
        End Set
    End Property
    Public Property _Antecedentes() As String
        Get
            Return Antecedentes
        End Get
        Set(ByVal Value As String)
            Antecedentes = Value
        End Set
    End Property
    Public Property _AntecedentesFamiliares() As String
        Get
            Return AntecedentesFamiliares
        End Get
        Set(ByVal Value As String)
            AntecedentesFamiliares = Value
        End Set
    End Property
    Public Property _PresentaAcidez() As String
        Get
            Return PresentaAcidez
        End Get
        Set(ByVal Value As String)
            PresentaAcidez = Value
        End Set
    End Property
    Public Property _MovilizaIntestino() As String
        Get
            Return MovilizaIntestino
        End Get
        Set(ByVal Value As String)
            MovilizaIntestino = Value
        End Set
    End Property
    Public Property _MedicacionDiaria() As String
        Get
            Return MedicacionDiaria
        End Get
        Set(ByVal Value As String)
            MedicacionDiaria = Value
        End Set
    End Property

    Public Property _DireccionEntrega() As String
        Get
            Return DireccionEntrega
        End Get
        Set(ByVal Value As String)
            DireccionEntrega = Value
        End Set
    End Property

    ''' <summary>
    ''' Lowercase names over fields whose capitalization matches the Laty_num and Lonx_num columns.
    ''' </summary>
    Public Property _laty_num() As Double
        Get
            Return Laty_num
        End Get
        Set(ByVal Value As Double)
            Laty_num = Value
        End Set
    End Property

    Public Property _lonx_num() As Double
        Get
            Return Lonx_num
        End Get
        Set(ByVal Value As Double)
            Lonx_num = Value
        End Set
    End Property

    Public Property _ZonaID() As Integer
        Get
            Return ZonaID
        End Get
        Set(ByVal Value As Integer)
            ZonaID = Value
        End Set
    End Property

    Public Property _Desayuna() As Boolean
        Get
            Return Desayuna
        End Get
        Set(ByVal Value As Boolean)
            Desayuna = Value
        End Set
    End Property
    Public Property _HoraDesayuno() As String
        Get
            Return HoraDesayuno
        End Get
        Set(ByVal Value As String)
            HoraDesayuno = Value
        End Set
    End Property
    Public Property _LugarDesayuno() As String
        Get
            Return LugarDesayuno
            End Get
        Set(ByVal Value As String)
            LugarDesayuno = Value
        End Set
    End Property
    Public Property _Desayuno() As String
        Get
            Return Desayuno
        End Get
        Set(ByVal Value As String)
            Desayuno = Value
        End Set
    End Property

    Public Property _MediaMananea() As Boolean
        Get
            Return MediaMananea
        End Get
        Set(ByVal Value As Boolean)
            MediaMananea = Value
        End Set
    End Property
    Public Property _HoraMediaManana() As String
        Get
            Return HoraMediaManana
        End Get
        Set(ByVal Value As String)
            HoraMediaManana = Value
        End Set
    End Property
    Public Property _LugarMediaManana() As String
        Get
            Return LugarMediaManana
        End Get
        Set(ByVal Value As String)
            LugarMediaManana = Value
        End Set
    End Property
    Public Property _MediaManana() As String
        Get
            Return MediaManana
        End Get
        Set(ByVal Value As String)
            MediaManana = Value
        End Set
    End Property

    Public Property _Almuerza() As Boolean
        Get
            Return Almuerza
        End Get
        Set(ByVal Value As Boolean)
            Almuerza = Value
        End Set
    End Property
    Public Property _HoraAlmuerzo() As String
        Get
            Return HoraAlmuerzo
        End Get
        Set(ByVal Value As String)
            HoraAlmuerzo = Value
        End Set
    End Property
    Public Property _LugarAlmuerzo() As String
        Get
            Return LugarAlmuerzo
        End Get
        Set(ByVal Value As String)
            LugarAlmuerzo = Value
        End Set
    End Property
    Public Property _Almuerzo() As String
        Get
            Return Almuerzo
        End Get
        Set(ByVal Value As String)
            Almuerzo = Value
        End Set
    End Property
    Public Property _RefrescoAlmuerzo() As String
        Get
            Return RefrescoAlmuerzo
        End Get
        Set(ByVal Value As String)
            RefrescoAlmuerzo = Value
        End Set
    End Property
    Public Property _PostreAlmuerzo() As String
        Get
            Return PostreAlmuerzo
        End Get
        Set(ByVal Value As String)
            PostreAlmuerzo = Value
        End Set
    End Property

    Public Property _Meriendea() As Boolean
        Get
            Return Meriendea
        End Get
        Set(ByVal Value As Boolean)
            Meriendea = Value
        End Set
    End Property
    Public Property _HoraMerienda() As String
        Get
            Return HoraMerienda
        End Get
        Set(ByVal Value As String)
            HoraMerienda = Value
        End Set
    End Property
    Public Property _LugarMerienda() As String
        Get
            Return LugarMerienda
        End Get
        Set(ByVal Value As String)
            LugarMerienda = Value
        End Set
    End Property
    Public Property _Merienda() As String
        Get
            Return Merienda
        End Get
        Set(ByVal Value As String)
            Merienda = Value
        End Set
    End Property

    Public Property _Cenea() As Boolean
        Get
            Return Cenea
        End Get
        Set(ByVal Value As Boolean)
            Cenea = Value
        End Set
    End Property
    Public Property _HoraCena() As String
        Get
            Return HoraCena
        End Get
        Set(ByVal Value As String)
            HoraCena = Value
        End Set
    End Property
    Public Property _LugarCena() As String
        Get
            Return LugarCena
        End Get
        Set(ByVal Value As String)
            LugarCena = Value
        End Set
    End Property
    Public Property _Cena() As String
        Get
            Return Cena
        End Get
        Set(ByVal Value As String)
            Cena = Value
        End Set
    End Property
    Public Property _RefrescoCena() As String
        Get
            Return RefrescoCena
        End Get
        Set(ByVal Value As String)
            RefrescoCena = Value
        End Set
    End Property
    Public Property _PostreCena() As String
        Get
            Return PostreCena
        End Get
        Set(ByVal Value As String)
            PostreCena = Value
        End Set
    End Property
    Public Property _Colaciones() As String
        Get
            Return Colaciones
        End Get
        Set(ByVal Value As String)
            Colaciones = Value
        End Set
    End Property

    Public Property _ConsumeAlcohol() As Boolean
        Get
            Return ConsumeAlcohol
        End Get
        Set(ByVal Value As Boolean)
            ConsumeAlcohol = Value
        End Set
    End Property

    Public Property _ConsumeAlcoholCad() As String
        Get
            Return ConsumeAlcoholCad
        End Get
        Set(ByVal Value As String)
            ConsumeAlcoholCad = Value
        End Set
    End Property

    Public Property _Fuma() As Boolean
        Get
            Return Fuma
        End Get
        Set(ByVal Value As Boolean)
            Fuma = Value
        End Set
    End Property
    Public Property _Favoritos() As String
        Get
            Return Favoritos
        End Get
        Set(ByVal Value As String)
            Favoritos = Value
        End Set
    End Property

    Public Property _Ansiedad() As String
        Get
            Return Ansiedad
        End Get
        Set(ByVal Value As String)
            Ansiedad = Value
        End Set
    End Property
    Public Property _RepitePlato() As Boolean
        Get
            Return RepitePlato
        End Get
        Set(ByVal Value As Boolean)
            RepitePlato = Value
        End Set
    End Property
    Public Property _ObservacionesInfoAdicional() As String
        Get
            Return ObservacionesInfoAdicional
        End Get
        Set(ByVal Value As String)
            ObservacionesInfoAdicional = Value
        End Set
    End Property
    Public Property _RealizaActFisica() As Boolean
        Get
            Return RealizaActFisica
        End Get
        Set(ByVal Value As Boolean)
            RealizaActFisica = Value
        End Set
    End Property
    Public Property _TipoEjercicio() As String
        Get
            Return TipoEjercicio
        End Get
        Set(ByVal Value As String)
            TipoEjercicio = Value
        End Set
    End Property
    Public Property _Frecuencia() As String
        Get
            Return Frecuencia
        End Get
        Set(ByVal Value As String)
            Frecuencia = Value
        End Set
    End Property
    Public Property _TiempoEjercicio() As String
        Get
            Return TiempoEjercicio
        End Get
        Set(ByVal Value As String)
            TiempoEjercicio = Value
        End Set
    End Property

    Public Property _PesoInicial() As Double
        Get
            Return PesoInicial
        End Get
        Set(ByVal Value As Double)
            PesoInicial = Value
        End Set
    End Property
    Public Property _Talla() As Double
        Get
            Return Talla
        End Get
        Set(ByVal Value As Double)
            Talla = Value
        End Set
    End Property
    Public Property _IMC() As Double
        Get
            Return IMC
        End Get
        Set(ByVal Value As Double)
            IMC = Value
        End Set
    End Property
    Public Property _VEN() As String
        Get
            Return VEN
        End Get
        Set(ByVal Value As String)
            VEN = Value
        End Set
    End Property

    Public Property _PesoHabitual() As Double
        Get
            Return PesoHabitual
        End Get
        Set(ByVal Value As Double)
            PesoHabitual = Value
        End Set
    End Property
    Public Property _PesoDeseado() As Double
        Get
            Return PesoDeseado
        End Get
        Set(ByVal Value As Double)
            PesoDeseado = Value
        End Set
    End Property
    Public Property _KgABajar() As Double
        Get
            Return KgABajar
        End Get
        Set(ByVal Value As Double)
            KgABajar = Value
        End Set
    End Property

    Public Property _PesoIdeal() As Double
        Get
            Return PesoIdeal
        End Get
        Set(ByVal Value As Double)
            PesoIdeal = Value
        End Set
    End Property
    Public Property _PesoIdealCorregido() As Double
        Get
            Return PesoIdealCorregido
        End Get
        Set(ByVal Value As Double)
            PesoIdealCorregido = Value
        End Set
    End Property

    ''' <summary>
    ''' The insert, update and read methods in this class do not use this value.
    ''' </summary>
    Public Property _PaqueteID() As Integer
        Get
            Return PaqueteID
        End Get
        Set(ByVal Value As Integer)
            PaqueteID = Value
        End Set
    End Property

#End Region

#Region "Metodos"
    ''' <summary>
    ''' Makes text safe to place between single quotes in SQL by doubling each quote; for example
    ''' it's becomes it''s, which the database reads back as it's.
    ''' </summary>
    Private Shared Function Literal(ByVal texto As String) As String
        Return Replace(texto, "'", "''")
    End Function

    ''' <summary>
    ''' Rewrites every intake-form column of the row whose ID equals ClienteID. Delivery location
    ''' and the weight block are left as they are. Returns 1 when BD.ConsultaModificar does not
    ''' throw and 0 when it does, with no message shown, unlike the other write methods.
    ''' </summary>
    Public Function Modificar() As Integer
        Try
            ' Booleans go through armarBolean, dates through ArmarFecha, doubles through Str and
            ' text through Literal. Integers such as ReferidoPor and GradoSatisfecho are
            ' concatenated directly with &. The set list must stay a valid comma-separated SQL
            ' fragment: each quote opened before a Literal call closes right after it.
            BD.ConsultaModificar("Clientes_NT", "FechaConsulta=" + VariableGeneral.ArmarFecha(_FechaConsulta) +
            ",Nombre='" + Literal(_Nombre) + "'" + ",Apellidos='" + Literal(_Apellidos) + "'" + ",FechaNacimiento=" + VariableGeneral.ArmarFecha(_FechaNacimiento) +
            ",Cel='" + Literal(_Cel) + "',Sexo=" + VariableGeneral.armarBolean(_Sexo) +
            ",Correo='" + Literal(_Correo) + "'" + ",ReferidoPor=" & ReferidoPor &
            ",Habilitado=" + VariableGeneral.armarBolean(_Habilitado) +
             ",ProblemaDePeso='" + Literal(ProblemaDePeso) + "'," + "RealizoDieta=" + VariableGeneral.armarBolean(RealizoDieta) +
            ",ConCatering=" + VariableGeneral.armarBolean(ConCatering) +  ",Catering='" + Literal(Catering) +
            "',ConPastillas=" + VariableGeneral.armarBolean(ConPastillas) + ",Pastillas='" + Literal(Pastillas) +
            "'," + "GradoSatisfecho=" & GradoSatisfecho &
            ",Complicaciones='" + Literal(Complicaciones) + "'," + "RecuperoPeso=" + VariableGeneral.armarBolean(RecuperoPeso) + ",MotivoConsulta='" + Literal(MotivoConsulta) +
            "'," + "UltimoChequeo=" & UltimoChequeo & ",Antecedentes='" + Literal(Antecedentes) +
            "',AntecedentesFamiliares='" + Literal(AntecedentesFamiliares) + "',PresentaAcidez='" + Literal(PresentaAcidez) +
            "',MovilizaIntestino='" + Literal(MovilizaIntestino) + "'," + "MedicacionDiaria='" + Literal(MedicacionDiaria) +
            "'," + "Desayuna=" + VariableGeneral.armarBolean(Desayuna) + ",HoraDesayuno='" + Literal(HoraDesayuno) + "',LugarDesayuno='" + Literal(LugarDesayuno) + "',Desayuno='" + Literal(Desayuno) +
            "'," + "MediaMananea=" + VariableGeneral.armarBolean(MediaMananea) + ",HoraMediaManana='" + Literal(HoraMediaManana) + "',LugarMediaManana='" + Literal(LugarMediaManana) + "',MediaManana='" + Literal(MediaManana) +
            "'," + "Almuerza=" + VariableGeneral.armarBolean(Almuerza) + ",HoraAlmuerzo='" + Literal(HoraAlmuerzo) + "',LugarAlmuerzo='" + Literal(LugarAlmuerzo) + "',Almuerzo='" + Literal(Almuerzo) +
            "',RefrescoAlmuerzo='" + Literal(RefrescoAlmuerzo) + "'," + "PostreAlmuerzo='" + Literal(PostreAlmuerzo) +
            "'," + "Meriendea=" + VariableGeneral.armarBolean(Meriendea) + ",HoraMerienda='" + Literal(HoraMerienda) + "',LugarMerienda='" + Literal(LugarMerienda) + "',Merienda='" + Literal(Merienda) +
            "'," + "Cenea=" + VariableGeneral.armarBolean(Cenea) + ",Hora='" + Literal(HoraCena) + "',LugarCena='" + Literal(LugarCena) + "',Cena='" + Literal(Cena) +
            "',RefrescoCena='" + Literal(RefrescoCena) + "'," + "PostreCena='" + Literal(PostreCena) +
            "',Colaciones='" + Literal(Colaciones) + "'," + "ConsumeAlcohol=" + VariableGeneral.armarBolean(ConsumeAlcohol) + ",ConsumeAlcoholCad='" + Literal(ConsumeAlcoholCad) +
            "'," + "Fuma=" + VariableGeneral.armarBolean(Fuma) + ",Favoritos='" + Literal(Favoritos) +
            "',Ansiedad='" + Literal(Ansiedad) + "'," + "RepitePlato=" + VariableGeneral.armarBolean(RepitePlato) + ",ObservacionesInfoAdicional='" + Literal(ObservacionesInfoAdicional) +
            "'," + "RealizaActFisica=" + VariableGeneral.armarBolean(RealizaActFisica) + ",TipoEjercicio='" + Literal(_TipoEjercicio) + "',Frecuencia='" + Literal(Frecuencia) +
            "',TiempoEjercicio='" + Literal(TiempoEjercicio) + "',Observacion='" + Literal(Observacion) + "',NroENtrega=" + Str(NroEntrega) + ",Especificacion='" + Literal(Especificacion) + "',Cambio=" & VariableGeneral.armarBolean(Cambio) & ",fechaRecordatorio=" + VariableGeneral.ArmarFecha(fechaRecordatorio) + ",CampoNombre='" & Literal(CampoNombre) & "',Paquete='" & Literal(Paquete) & "'", "ID=" & ClienteID)
            ' Reaching here only means no exception escaped the BD call; it says nothing about how
            ' many rows matched the ID.
            Return 1
        Catch ex As Exception
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Adds a new row with the whole intake form; the delivery and weight columns are not in its
    ''' column list.
    ''' </summary>
    Public Function Insertar() As Integer
        Try
            ' The values must appear in exactly the same order as the column list passed to
            ' ConsultaInsertar3 below. For example HoraCena sits where the column list says Hora.
            ' Adding a field means editing both strings at the same position.
            Dim arg As String = VariableGeneral.ArmarFecha(_FechaConsulta) +
            ",'" + Literal(_Nombre) + "','" + Literal(_Apellidos) + "'," + VariableGeneral.ArmarFecha(_FechaNacimiento) +
            ",'" + Literal(_Cel) + "'," + VariableGeneral.armarBolean(_Sexo) + ",'" + Literal(_Correo) +
            "'," & _ReferidoPor & "," + VariableGeneral.armarBolean(_Habilitado) + ",'" + Literal(ProblemaDePeso) + "'," + VariableGeneral.armarBolean(RealizoDieta) + "," + VariableGeneral.armarBolean(ConCatering) + ",'" + Literal(Catering) + "'," + VariableGeneral.armarBolean(ConPastillas) + ",'" + Literal(Pastillas) +
             "'," & GradoSatisfecho & ",'" + Literal(Complicaciones) + "'," + VariableGeneral.armarBolean(RecuperoPeso) + ",'" + Literal(MotivoConsulta) + "'," & UltimoChequeo &
             ",'" + Literal(Antecedentes) + "','" + Literal(AntecedentesFamiliares) + "','" + Literal(PresentaAcidez) + "','" +
            Literal(MovilizaIntestino) + "','" + Literal(MedicacionDiaria) + "'," + VariableGeneral.armarBolean(Desayuna) + ",'" + Literal(HoraDesayuno) + "','" + Literal(LugarDesayuno) + "','" + Literal(Desayuno) +
             "'," + VariableGeneral.armarBolean(MediaMananea) + ",'" + Literal(HoraMediaManana) + "','" + Literal(LugarMediaManana) + "','" + Literal(MediaManana) +
             "'," + VariableGeneral.armarBolean(Almuerza) + ",'" + Literal(HoraAlmuerzo) + "','" + Literal(LugarAlmuerzo) + "','" + Literal(Almuerzo) +
             "','" + Literal(RefrescoAlmuerzo) + "','" + Literal(PostreAlmuerzo) + "'," + VariableGeneral.armarBolean(Meriendea) + ",'" + Literal(HoraMerienda) + "','" + Literal(LugarMerienda) + "','" + Literal(Merienda) +
             "'," + VariableGeneral.armarBolean(Cenea) + ",'" + Literal(HoraCena) + "','" + Literal(LugarCena) + "','" + Literal(Cena) +
             "','" + Literal(RefrescoCena) + "','" + Literal(PostreCena) + "','" + Literal(Colaciones) +
             "'," + VariableGeneral.armarBolean(ConsumeAlcohol) + ",'" + Literal(ConsumeAlcoholCad) +
             "'," + VariableGeneral.armarBolean(Fuma) + ",'" + Literal(Favoritos) + "','" + Literal(Ansiedad) +
             "'," + VariableGeneral.armarBolean(_RepitePlato) + ",'" + Literal(ObservacionesInfoAdicional) +
             "'," + VariableGeneral.armarBolean(_RealizaActFisica) + ",'" + Literal(TipoEjercicio) + "','" + Literal(Frecuencia) + "','" + Literal(TiempoEjercicio) + "','" + Literal(Observacion) + "'," + Str(NroEntrega) + ",'" & Literal(Especificacion) & "'" & "," & VariableGeneral.armarBolean(Cambio) & "," & VariableGeneral.ArmarFecha(fechaRecordatorio) & ",'" & Literal(CampoNombre) & "','" & Literal(Paquete) & "'"
            ' The ClienteID property and an empty string are passed as the last two arguments;
            ' this method does not read any new ID back.
            BD.ConsultaInsertar3(arg, "Clientes_NT(FechaConsulta,Nombre,Apellidos,FechaNacimiento,Cel,Sexo,Correo,ReferidoPor,Habilitado,ProblemaDePeso,RealizoDieta,ConCatering,Catering,ConPastillas,Pastillas,GradoSatisfecho,Complicaciones,RecuperoPeso,MotivoConsulta,UltimoChequeo,Antecedentes,AntecedentesFamiliares,PresentaAcidez,MovilizaIntestino,MedicacionDiaria,Desayuna,HoraDesayuno,LugarDesayuno,Desayuno,MediaMananea,HoraMediaManana,LugarMediaManana,MediaManana,Almuerza,HoraAlmuerzo,LugarAlmuerzo,Almuerzo,RefrescoAlmuerzo,PostreAlmuerzo,Meriendea,HoraMerienda,LugarMerienda,Merienda,Cenea,Hora,LugarCena,Cena,RefrescoCena,PostreCena,Colaciones,ConsumeAlcohol,ConsumeAlcoholcad,Fuma,Favoritos,Ansiedad,RepitePlato,ObservacionesInfoAdicional,RealizaActFisica,TipoEjercicio,Frecuencia,TiempoEjercicio,Observacion,NroEntrega,Especificacion,Cambio,fechaRecordatorio,CampoNombre,Paquete)", _ClienteID, "")
            Return 1
        Catch ex As Exception
            ' Shows the database error to the user before reporting failure with 0.
            MsgBox(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Updates only the contact, enabled, delivery and package columns of the row with ID =
    ''' ClienteID. The health, meal and weight columns are left alone, so this is the path used when
    ''' only those basics change.
    ''' </summary>
    Public Function ModificarLoBasico() As Integer
        Try
            BD.ConsultaModificar("Clientes_NT", "FechaConsulta=" + VariableGeneral.ArmarFecha(_FechaConsulta) + ",Nombre='" + Literal(_Nombre) + "',Apellidos='" + Literal(_Apellidos) + "',Cel='" + Literal(_Cel) +
     "',Habilitado=" + VariableGeneral.armarBolean(Habilitado) +  ",DireccionEntrega='" & Literal(DireccionEntrega) & "',Laty_num=" & Str(Laty_num) & ",Lonx_num=" & Str(Lonx_num) & ",ZonaID=" & ZonaID & ",Observacion='" & Literal(Observacion) & "',NroEntrega=" & Str(NroEntrega) & ",Especificacion='" & Literal(Especificacion) & "',Cambio=" & VariableGeneral.armarBolean(Cambio) & ",FechaRecordatorio=" & VariableGeneral.ArmarFecha(fechaRecordatorio) & ",CampoNombre='" & Literal(CampoNombre) & "',Paquete='" & Literal(Paquete) & "'", "ID=" & _ClienteID)
            Return 1
        Catch ex As Exception
            MsgBox(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Creates a row holding just the contact and delivery data; the meal flags Desayuna, Almuerza
    ''' and Cenea are always inserted as True instead of taken from the fields.
    ''' </summary>
    Public Function InsertarLoBasico() As Integer
        Try
            ' The three armarBolean(True) values fill the Desayuna, Almuerza and Cenea slots of
            ' the column list; moving either list without the other shifts every later value into
            ' the wrong column.
            Dim arg As String = VariableGeneral.ArmarFecha(_FechaConsulta) + ",'" + Literal(_Nombre) + "','" + Literal(_Apellidos) + "','" + Literal(_Cel) + "'," + VariableGeneral.armarBolean(Habilitado) + "," + VariableGeneral.armarBolean(True) + "," + VariableGeneral.armarBolean(True) + "," + VariableGeneral.armarBolean(True) + ",'" + Literal(DireccionEntrega) + "'," + Str(Laty_num) + "," + Str(Lonx_num) + "," & ZonaID & ",'" & Literal(Observacion) &
             "'," + Str(NroEntrega) + ",'" & Literal(Especificacion) & "'," & VariableGeneral.armarBolean(Cambio) & "," & VariableGeneral.ArmarFecha(fechaRecordatorio) & ",'" & Literal(CampoNombre) & "','" & Literal(Paquete) & "'"

            ' The column list here contains spaces and lowercase names such as paquete, which rely
            ' on the database ignoring whitespace and case in identifiers.
            BD.ConsultaInsertar3(arg, "Clientes_NT(FechaConsulta,Nombre,Apellidos,Cel,Habilitado,Desayuna,Almuerza,Cenea,DireccionEntrega,Laty_num,Lonx_num,ZonaID,Observacion,NroEntrega, Especificacion,Cambio,fechaRecordatorio,CampoNombre,paquete)", _ClienteID, "")
            Return 1
        Catch ex As Exception
            MsgBox(ex.Message)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Saves the nine weight and measure values for the row with ID = ClienteID; VEN is the only
    ''' text value and is quoted, the rest go through Str so decimals always use a period.
    ''' </summary>
    Public Function ModificarInformacionNutricional() As Integer
        Try
            BD.ConsultaModificar("Clientes_NT", "PesoInicial=" + Str(PesoInicial) +
            ",Talla=" + Str(Talla) + ",IMC=" + Str(IMC) + ",VEN='" + Literal(VEN) +
            "',PesoHabitual=" + Str(PesoHabitual) + ",PesoDeseado=" + Str(PesoDeseado) +
            ",KgABajar=" + Str(KgABajar) + ",PesoIdeal=" + Str(PesoIdeal) +
            ",PesoIdealCorregido=" + Str(PesoIdealCorregido) + "", "ID=" & _ClienteID)
            Return 1
        Catch ex As Exception
            ' Failures come back as 0 without a message, so the caller must check the return value
            ' to notice them.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Deletes the row whose ID equals ClienteID. A result of 0 from ConsultaEliminar is reported
    ''' to the user and returned as 0; an exception also returns 0 but shows no message.
    ''' </summary>
    Public Function Eliminar() As Integer
        Try
            If BD.ConsultaEliminar("Clientes_NT", "ID=" & _ClienteID.ToString) = 0 Then
                MsgBox("Error al eliminar Cliente")
                Return 0
            Else
                Return 1
            End If

        Catch ex As Exception
                Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads back the same nine columns that ModificarInformacionNutricional writes, for the
    ''' current ClienteID only.
    ''' </summary>
    Public Function DevolverInfoNutricional() As DataTable
        Return BD.ConsultaVer("PesoInicial,Talla,IMC,VEN,PesoHabitual,PesoDeseado,KgABajar,PesoIdeal,PesoIdealCorregido", "Clientes_NT", "Clientes_NT.ID=" & _ClienteID.ToString)
    End Function

    ''' <summary>
    ''' Lists every client, enabled or not, with the referral shown as text and Sexo as 'M' or 'F'.
    ''' The two branches differ only in syntax: IIf when gMODO_ACCESS is 1, CASE WHEN otherwise.
    ''' </summary>
    Public Function DevolverInfoClientesBasicos() As DataTable
        If gMODO_ACCESS = 1 Then
            Return BD.ConsultaVer("Clientes_NT.ID,Clientes_NT.FechaConsulta,Clientes_NT.Nombre,Clientes_NT.Apellidos,Clientes_NT.FechaNacimiento,Clientes_NT.Cel,iif(Clientes_NT.Sexo=0,'M','F') as Sexo,Clientes_NT.Correo,(SELECT ReferidoPor from Referencias where ReferenciaID=Clientes_NT.ReferidoPor) as ReferidoPor,Clientes_NT.Habilitado,DireccionEntrega,Laty_num,Lonx_num,zonaID,Observacion,NroEntrega", "Clientes_NT")
        Else
            Return BD.ConsultaVer("Clientes_NT.ID,Clientes_NT.FechaConsulta,Clientes_NT.Nombre,Clientes_NT.Apellidos,Clientes_NT.FechaNacimiento,Clientes_NT.Cel,CASE WHEN Clientes_NT.Sexo=0 then 'M' else 'F' end as Sexo,Clientes_NT.Correo,(SELECT ReferidoPor from Referencias where ReferenciaID=Clientes_NT.ReferidoPor) as ReferidoPor,Clientes_NT.Habilitado,DireccionEntrega,Laty_num,Lonx_num,zonaID,Observacion,NroEntrega", "Clientes_NT")
        End If
    End Function

    ''' <summary>
    ''' Concatenates first and last name in SQL with one space between. Returns an empty string when
    ''' the ID matches zero rows or more than one.
    ''' </summary>
    Public Function devolverNombreCompleto() As String
        Dim dta As DataTable = BD.ConsultaVer("Nombre + ' ' + Apellidos as NombreCompleto", "Clientes_NT", "ID=" + CType(ClienteID, String))
        If dta.Rows.Count = 1 Then
            Return dta.Rows(0)(0).ToString
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Gives the SQL expression that turns the numeric ID into text for the database dialect in
    ''' use, so it can be joined with + onto the client's name in DevolverCliente.
    ''' </summary>
    Public Function Convertir() As String
        If gMODO_ACCESS = 1 Then
            Return " str ( ID )"
        Else
            Return "cast(ID as char(20))"
        End If
    End Function

    ''' <summary>
    ''' Returns each client's ID with a display name built as Nombre, a space, Apellidos, ' - ' and
    ''' the ID, for example 'Nombre Apellidos - 12'.
    ''' </summary>
    Public Function DevolverCliente() As DataTable
        Return BD.ConsultaVer("distinct ID,Clientes_NT.Nombre + ' ' + Clientes_NT.Apellidos + ' - ' + " + Convertir() + "   as name", "Clientes_NT")
    End Function

    ''' <summary>
    ''' Looks up an ID by exact first and last name. Returns 0 when no row or several rows match, so
    ''' duplicate names cannot be told apart here.
    ''' </summary>
    Public Function DevolverIDxNombreApellidos() As Integer
        Dim dta As DataTable = BD.ConsultaVer("ID", "Clientes_NT", "Nombre='" + Replace(_Nombre, "'", "''") + "' and Apellidos='" + Replace(_Apellidos, "'", "''") + "'")
        If dta.Rows.Count = 1 Then
            Return dta.Rows(0)(0)
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Returns the identity columns of the current client. Both the one-row and any-other-count
    ''' branches return the same table, so callers may receive an empty table and must check
    ''' Rows.Count themselves.
    ''' </summary>
    Public Function DevolverInfoClienteEspecifico() As DataTable
        Dim dt As DataTable

        If gMODO_ACCESS = 1 Then
            dt = BD.ConsultaVer("Clientes_NT.ID,Clientes_NT.FechaConsulta,Clientes_NT.Nombre,Clientes_NT.Apellidos,Clientes_NT.FechaNacimiento,Clientes_NT.Cel,iif(Clientes_NT.Sexo=0,'M','F') as Sexo,Clientes_NT.Correo,ReferidoPor,Clientes_NT.Habilitado", "Clientes_NT", "Clientes_NT.ID=" & _ClienteID)
            If dt.Rows.Count = 1 Then

                Return dt
            Else
                Return dt
            End If

        Else
            dt = BD.ConsultaVer("Clientes_NT.ID,Clientes_NT.FechaConsulta,Clientes_NT.Nombre,Clientes_NT.Apellidos,Clientes_NT.FechaNacimiento,Clientes_NT.Cel,CASE WHEN Clientes_NT.Sexo=0 then 'M' else 'F' end as Sexo,Clientes_NT.Correo,ReferidoPor,Clientes_NT.Habilitado", "Clientes_NT", "Clientes_NT.ID=" & _ClienteID)
            If dt.Rows.Count = 1 Then

                Return dt
            Else
                Return dt
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns the health-history and delivery columns for the current ClienteID; the column order
    ''' differs from the field order, with Catering and Pastillas after MedicacionDiaria.
    ''' </summary>
    Public Function DevolverInfoBasica() As DataTable
        Return BD.ConsultaVer("ProblemaDePeso,RealizoDieta,ConCatering,ConPastillas,GradoSatisfecho,Complicaciones,RecuperoPeso,MotivoConsulta,UltimoChequeo,Antecedentes,AntecedentesFamiliares,PresentaAcidez,MovilizaIntestino,MedicacionDiaria,Catering,Pastillas,DireccionEntrega,Laty_num,Lonx_num,zonaID", "Clientes_NT", "Clientes_NT.ID=" & _ClienteID)
    End Function

    ''' <summary>
    ''' Returns the meal, habit and exercise columns for the current client; the dinner time comes
    ''' back in a column named Hora.
    ''' </summary>
    Public Function DevolverInfoAdicional() As DataTable
        Return BD.ConsultaVer("Desayuna,HoraDesayuno,LugarDesayuno,Desayuno,MediaMananea,HoraMediaManana,LugarMediaManana,MediaManana,Almuerza,HoraAlmuerzo,LugarAlmuerzo,Almuerzo,RefrescoAlmuerzo,PostreAlmuerzo,Meriendea,HoraMerienda,LugarMerienda,Merienda,Cenea,Hora,LugarCena,Cena,RefrescoCena,PostreCena,Colaciones,ConsumeAlcohol,Fuma,Favoritos,Ansiedad,RepitePlato,ObservacionesInfoAdicional,RealizaActFisica,TipoEjercicio,Frecuencia,TiempoEjercicio,ConsumeAlcoholCad", "Clientes_NT", "Clientes_NT.ID=" & ClienteID.ToString)
    End Function

    ''' <summary>
    ''' Reads one caller-named column for the current client; field is spliced in unquoted, so it
    ''' may be any SQL expression. Without a return type the result is an Object: the stored value,
    ''' possibly DBNull, or 0 when the ID does not match exactly one row.
    ''' </summary>
    Public Function DevolverDato(ByVal field As String)
        Dim dta As DataTable = BD.ConsultaVer(field, "Clientes_NT", "ID=" + CType(ClienteID, String))
        If dta.Rows.Count = 1 Then
            Return dta.Rows(0)(0)
        Else
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Body mass index from weight and height in centimetres: the height is divided by 100 to get
    ''' metres, then squared. For example 70 and 175 give 70 / 1.75² = 70 / 3.0625 ≈ 22.86. A height
    ''' of 0 makes the Double division return Infinity or NaN rather than throw.
    ''' </summary>
    Public Function CalcularIMC(ByVal pinicial As Double, ByVal estatura As Double) As Double
        Return pinicial / ((estatura / 100) ^ 2)
    End Function

    ''' <summary>
    ''' Distinct answers already stored for Ansiedad, each behind a constant 0 column, so a form can
    ''' offer earlier answers as choices; the three methods below do the same for the exercise
    ''' columns.
    ''' </summary>
    Public Function ToReturnAnsiedad() As DataTable
        Return BD.ConsultaVer("distinct 0,Clientes_NT.Ansiedad", "Clientes_NT", "", "Clientes_NT.Ansiedad")
    End Function
    Public Function ToReturnTipoEjercicio() As DataTable
        Return BD.ConsultaVer("distinct 0,Clientes_NT.TipoEjercicio", "Clientes_NT", "", "Clientes_NT.TipoEjercicio")
    End Function
    Public Function ToReturnFrecuencia() As DataTable
        Return BD.ConsultaVer("distinct 0,Clientes_NT.Frecuencia", "Clientes_NT", "", "Clientes_NT.Frecuencia")
    End Function

    Public Function ToReturnTiempoEjercicio() As DataTable
        Return BD.ConsultaVer("distinct 0,Clientes_NT.TiempoEjercicio", "Clientes_NT", "", "Clientes_NT.TiempoEjercicio")
    End Function

    ''' <summary>
    ''' Reloads selected columns of the current client into the fields, replacing DBNull with 0 or
    ''' an empty string. Values are read by position, so the select list and the indexes below must
    ''' change together.
    ''' </summary>
    Public Sub loadclass()
        'gets the info of the client and self-load the class
        Dim dtcli As DataTable = BD.ConsultaVer("Sexo,Talla,KgABajar,PesoInicial,PesoDeseado,Nombre,Apellidos,Cel,DireccionEntrega,Laty_num,Lonx_num,zonaID", "Clientes_NT", "ID=" & _ClienteID)
        If dtcli.Rows.Count > 0 Then
            ' Index 0 of the select list (Sexo) is not assigned; the assignments start at index 1
            ' (Talla).
            Talla = If(IsDBNull(dtcli.Rows(0)(1)), 0, dtcli.Rows(0)(1))
            KgABajar = If(IsDBNull(dtcli.Rows(0)(2)), 0, dtcli.Rows(0)(2))
            PesoInicial = If(IsDBNull(dtcli.Rows(0)(3)), 0, dtcli.Rows(0)(3))
            PesoDeseado = If(IsDBNull(dtcli.Rows(0)(4)), 0, dtcli.Rows(0)(4))
            Nombre = If(IsDBNull(dtcli.Rows(0)(5)), 0, dtcli.Rows(0)(5))
            Apellidos = If(IsDBNull(dtcli.Rows(0)(6)), 0, dtcli.Rows(0)(6))
            Cel = If(IsDBNull(dtcli.Rows(0)(7)), 0, dtcli.Rows(0)(7))
            DireccionEntrega = If(IsDBNull(dtcli.Rows(0)(8)), "", dtcli.Rows(0)(8))
            Laty_num = If(IsDBNull(dtcli.Rows(0)(9)), 0, dtcli.Rows(0)(9))
            Lonx_num = If(IsDBNull(dtcli.Rows(0)(10)), 0, dtcli.Rows(0)(10))
            ' If no row matches, every field keeps its previous value instead of being reset.
            ZonaID = If(IsDBNull(dtcli.Rows(0)(11)), 0, dtcli.Rows(0)(11))
        End If

    End Sub

    ''' <summary>
    ''' Builds a filter from whichever of the three inputs are non-empty, joined with and. For
    ''' example id "12" and nombre "an" give: Clientes_NT.ID like '12' and Clientes_NT.Nombre like
    ''' '%an%'. Passing Nothing for any input throws on .Length, so callers should pass empty
    ''' strings instead.
    ''' </summary>
    Public Function BuscarCliente(ByVal id As String, ByVal nombre As String, ByVal apellido As String) As DataTable
        Dim where As String = ""
        If (id.Length > 0) Then
            ' The ID is compared with like but without % around it, so it matches the whole value
            ' rather than a fragment.
            where = where + "Clientes_NT.ID like '" & Replace(id, "'", "''") & "'"

        End If
        If (nombre.Length > 0) Then
            If (where.Length > 0) Then
                where = where + " and "
            End If
            where = where + "Clientes_NT.Nombre like '%" & Replace(nombre, "'", "''") & "%'"

        End If

        If (apellido.Length > 0) Then
            If (where.Length > 0) Then
                where = where + " and "
            End If

            where = where + "Clientes_NT.apellidos like '%" & Replace(apellido, "'", "''") & "%'"
        End If

        ' With every input empty the filter becomes 1=1, so the search returns all clients.
        If (where.Length = 0) Then
            where = where + " 1=1 "
        End If
        ' The Seleccionar column is a constant false, written in the syntax each dialect accepts,
        ' so a grid can show an unticked box for each result.
        Dim strFalse As String = If(gMODO_ACCESS = 1, "(false)", "cast(0 as bit)")

        Return BD.ConsultaVer("distinct " + strFalse + "  as Seleccionar, Clientes_NT.ID ,Clientes_NT.Nombre,Clientes_NT.Apellidos", "Clientes_NT ", where)
    End Function

    ''' <summary>
    ''' Delivery list for one day: the inner join with the subquery keeps only clients with a
    ''' UsoPaquetes row on that date, and only enabled clients. Rows are ordered by NroEntrega. An
    ''' id of 0 lists every driver; any other id keeps only rows where Repartidores.RepartidorID
    ''' equals it.
    ''' </summary>
    Public Function Devolver(ByVal id As Integer, ByVal fecha As Date) As DataTable


        If id = 0 Then

            ' The address is blanked for clients whose zone is named 'EXTRA'. A client using
            ' several packages that day appears once per DetalleCuenta_PaqueteID.
            Return (BD.ConsultaVer("Clientes_NT.ID, Clientes_NT.Nombre + ' ' + Clientes_NT.Apellidos as Nombre,tab.Codigo,tab.ProductoNombre, Zonas.Nombre as NombreZona,Clientes_NT.ZonaID,iif (Zonas.Nombre='EXTRA','', Clientes_NT.DireccionEntrega) as DireccionEntrega, Clientes_NT.Cel,Clientes_NT.Habilitado,tab.DetalleCuenta_PaqueteID,Repartidores.Nombre as Repartidor, Clientes_NT.NroEntrega", "Clientes_NT left join Zonas on Clientes_NT.ZonaID=Zonas.ZonaID " +
            "inner Join (select  Productos.Nombre as ProductoNombre,Productos.Codigo, Clientes_NT.ID,DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID " +
            "from  DetalleCuentas_Paquetes left join DetalleCuenta on DetalleCuentas_Paquetes.DetalleCuentaID=DetalleCuenta.ID left join Visitas on DetalleCuenta.VisitaID=Visitas.ID left join Clientes_NT on Visitas.ClienteID = Clientes_NT.ID  left join Productos on Productos.Id=DetalleCuenta.ProductoID   " +
            "where  DetalleCuenta_PaqueteID in (select DetalleCuenta_PaqueteID from UsoPaquetes where UsoPaquetes.FechaUso= " + VariableGeneral.ArmarFecha(fecha) + "  ))  as tab on Clientes_NT.ID =tab.ID left join Repartidores on Repartidores.RepartidorID=Zonas.RepartidorID", "Clientes_NT.Habilitado = " + VariableGeneral.armarBolean(1), "Clientes_NT.NroEntrega"))

        Else

            ' Same query as the branch above with an extra driver condition; a client whose zone
            ' has no driver drops out, because the left-joined RepartidorID is null.
            Return (BD.ConsultaVer("Clientes_NT.ID, Clientes_NT.Nombre + ' ' + Clientes_NT.Apellidos as Nombre,tab.Codigo,tab.ProductoNombre, Zonas.Nombre as NombreZona,Clientes_NT.ZonaID,iif (Zonas.Nombre='EXTRA','', Clientes_NT.DireccionEntrega) as DireccionEntrega, Clientes_NT.Cel,Clientes_NT.Habilitado,tab.DetalleCuenta_PaqueteID,Repartidores.Nombre as Repartidor, Clientes_NT.NroEntrega", "Clientes_NT left join Zonas on Clientes_NT.ZonaID=Zonas.ZonaID " +
            "inner Join (select  Productos.Nombre as ProductoNombre,Productos.Codigo, Clientes_NT.ID,DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID " +
            "from  DetalleCuentas_Paquetes left join DetalleCuenta on DetalleCuentas_Paquetes.DetalleCuentaID=DetalleCuenta.ID left join Visitas on DetalleCuenta.VisitaID=Visitas.ID left join Clientes_NT on Visitas.ClienteID = Clientes_NT.ID  left join Productos on Productos.Id=DetalleCuenta.ProductoID " +
            "where DetalleCuenta_PaqueteID in (select DetalleCuenta_PaqueteID from UsoPaquetes where UsoPaquetes.FechaUso= " + VariableGeneral.ArmarFecha(fecha) + " )) as tab on Clientes_NT.ID =tab.ID left join Repartidores on Repartidores.RepartidorID=Zonas.RepartidorID", "Repartidores.RepartidorID = " + CType(id, String) + " and Clientes_NT.Habilitado = " + VariableGeneral.armarBolean(1), "Clientes_NT.NroEntrega"))
        End If

    End Function
    ''' <summary>
    ''' Fills data under the name datNombre with client, package, zone, address, phone and driver
    ''' per package. where is inserted as raw SQL, so it must be a valid condition written by the
    ''' caller and may use any column of the joined tables.
    ''' </summary>
    Public Sub DevolverReporte(ByRef data As DataSet, ByVal datNombre As String, ByVal where As String)
        Dim str As String
        str = "select Clientes_NT.Nombre + ' ' + Clientes_NT.Apellidos as Cliente,tab.Codigo as Paquete, Zonas.Nombre as Zona, Clientes_NT.DireccionEntrega as Direccion, "
        str = str + " Clientes_NT.Cel as Telefono, Repartidores.Nombre as Repartidor, Clientes_NT.NroEntrega, Clientes_NT.Especificacion,Cambio,CampoNombre  from  Clientes_NT left join Zonas on Clientes_NT.ZonaID=Zonas.ZonaID "
        str = str + " inner Join ( select  Productos.Nombre as ProductoNombre,Productos.Codigo, Clientes_NT.ID, DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID "
        str = str + "from  DetalleCuentas_Paquetes left join DetalleCuenta on DetalleCuentas_Paquetes.DetalleCuentaID=DetalleCuenta.ID "
        str = str + "left join Visitas on DetalleCuenta.VisitaID=Visitas.ID left join Clientes_NT on Visitas.ClienteID = Clientes_NT.ID  "
        str = str + "left join Productos on Productos.Id=DetalleCuenta.ProductoID ) as tab"
        ' Sorting by Cliente and then DetalleCuenta_PaqueteID keeps each client's packages
        ' together in a stable order.
        str = str + " on Clientes_NT.ID =tab.ID left join Repartidores on Repartidores.RepartidorID=Zonas.RepartidorID where " + where + " order by Cliente, DetalleCuenta_PaqueteID"

        BD.ConsultaVerDataset(data, str, datNombre)
    End Sub

    ''' <summary>
    ''' Kitchen totals: counts the packages per product code, limited to ten fixed codes matched
    ''' literally. The caller's where is wrapped in parentheses so an or inside it cannot escape the
    ''' and with the code list.
    ''' </summary>
    Public Sub DevolverCocinaReporte(ByRef data As DataSet, ByVal datNombre As String, ByVal where As String)
        Dim str As String
        str = "Select Productos.Codigo as Paquete, Count(Productos.Codigo) as Cantidad from  DetalleCuentas_Paquetes left join DetalleCuenta on DetalleCuentas_Paquetes.DetalleCuentaID=DetalleCuenta.ID  "
        str = str + " left join Visitas on DetalleCuenta.VisitaID=Visitas.ID left join Clientes_NT on Visitas.ClienteID = Clientes_NT.ID left join Productos on Productos.Id=DetalleCuenta.ProductoID  "
        str = str + " where ( " + where + " ) And (Productos.Codigo='Rojo' or Productos.Codigo='Amarillo' or Productos.Codigo='naranja' or Productos.Codigo='fucsia' or Productos.Codigo='Blanco' or Productos.Codigo='Verde' or Productos.Codigo='Niño Rojo' or Productos.Codigo='Niño Amarillo' or Productos.Codigo='Niña Rojo' or Productos.Codigo='Niña Amarillo') group by Productos.Codigo"

        BD.ConsultaVerDataset(data, str, datNombre)
    End Sub

    ''' <summary>
    ''' Counts the packages used on fecha by enabled clients, grouped by product code and
    ''' Especificacion so that special requests appear as separate lines; the query is built from
    ''' fecha alone.
    ''' </summary>
    Public Sub DevolverCocinaReporteEspeciales(ByRef data As DataSet, ByVal datNombre As String, ByVal where As String, ByVal fecha As Date)
        Dim str As String
        str = "select  tab.Codigo, COUNT (tab.Codigo ) as cantidad, Clientes_NT.Especificacion  from Clientes_NT inner Join (select  Productos.Nombre as ProductoNombre,Productos.Codigo , Clientes_NT.ID,DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID "
        str = str + "from  DetalleCuentas_Paquetes left join DetalleCuenta on DetalleCuentas_Paquetes.DetalleCuentaID=DetalleCuenta.ID left join Visitas on DetalleCuenta.VisitaID=Visitas.ID left join Clientes_NT on Visitas.ClienteID = Clientes_NT.ID "
        str = str + " left join Productos on Productos.Id=DetalleCuenta.ProductoID   where  DetalleCuenta_PaqueteID in (select DetalleCuenta_PaqueteID from UsoPaquetes where UsoPaquetes.FechaUso= " + VariableGeneral.ArmarFecha(fecha) + "  ))  as tab on Clientes_NT.ID =tab.ID "
        ' Habilitado is compared with the text 'TRUE' here, while other methods use armarBolean.
        str = str + "where Clientes_NT.Habilitado = 'TRUE' group by tab.Codigo, Clientes_NT.Especificacion order by tab.Codigo"
        BD.ConsultaVerDataset(data, str, datNombre)
    End Sub

    ''' <summary>
    ''' Same listing as DevolverInfoClientesBasicos plus the package, change and reminder columns,
    ''' limited to enabled clients and always written in CASE WHEN syntax.
    ''' </summary>
    Public Function DevolverInfoClientesBasicosHabilitados() As DataTable
        Return BD.ConsultaVer("Clientes_NT.ID,Clientes_NT.FechaConsulta,Clientes_NT.Nombre,Clientes_NT.Apellidos,Clientes_NT.FechaNacimiento,Clientes_NT.Cel,CASE WHEN Clientes_NT.Sexo=0 then 'M' else 'F' end as Sexo,Clientes_NT.Correo,(SELECT ReferidoPor from Referencias where ReferenciaID=Clientes_NT.ReferidoPor) as ReferidoPor,Clientes_NT.Habilitado,DireccionEntrega,Laty_num,Lonx_num,zonaID,Observacion,NroEntrega, Especificacion,Paquete,Cambio, FechaRecordatorio,CampoNombre", "Clientes_NT", "Habilitado = " + VariableGeneral.armarBolean(1))
    End Function
    ''' <summary>
    ''' Mirror of the enabled listing for clients whose Habilitado is false.
    ''' </summary>
    Public Function DevolverInfoClientesBasicosNoHabilitados() As DataTable
        Return BD.ConsultaVer("Clientes_NT.ID,Clientes_NT.FechaConsulta,Clientes_NT.Nombre,Clientes_NT.Apellidos,Clientes_NT.FechaNacimiento,Clientes_NT.Cel,CASE WHEN Clientes_NT.Sexo=0 then 'M' else 'F' end as Sexo,Clientes_NT.Correo,(SELECT ReferidoPor from Referencias where ReferenciaID=Clientes_NT.ReferidoPor) as ReferidoPor,Clientes_NT.Habilitado,DireccionEntrega,Laty_num,Lonx_num,zonaID,Observacion,NroEntrega, Especificacion,Paquete,Cambio, FechaRecordatorio,CampoNombre", "Clientes_NT", "Habilitado = " + VariableGeneral.armarBolean(0))
    End Function

    ''' <summary>
    ''' Writes the stored initial weight into peso, or 0 when the column is null; when the ID has no
    ''' row peso keeps whatever value the caller passed in.
    ''' </summary>
    Public Sub DevolverPesoInicial(ByRef peso As Double)
        Dim dta As DataTable = BD.ConsultaVer("PesoInicial", "Clientes_NT", "ID=" & _ClienteID)
        If dta.Rows.Count > 0 Then
            Peso = If(IsDBNull(dta.Rows(0)(0)), 0, dta.Rows(0)(0))
        End If
    End Sub

    ''' <summary>
    ''' Distinct full names whose first name contains the given text, each behind a constant 0
    ''' column; the next method does the same on the last name.
    ''' </summary>
    Public Function ToReturnClientesNombre(ByVal nombre As String) As DataTable
        Return BD.ConsultaVer("distinct 0,  Clientes_NT.Nombre + ' ' + Clientes_NT.Apellidos", "Clientes_NT", "Clientes_NT.Nombre like '%" & Replace(nombre, "'", "''") & "%'")
    End Function

    Public Function ToReturnClientesApellido(ByVal apellido As String) As DataTable
        Return BD.ConsultaVer("distinct 0,  Clientes_NT.Nombre + ' ' + Clientes_NT.Apellidos", "Clientes_NT", "Clientes_NT.Apellidos like '%" & Replace(apellido, "'", "''") & "%'")
    End Function

    ''' <summary>
    ''' Clients with at least one account line whose Debe is above zero in any of their visits;
    ''' distinct and the grouped subquery keep each client to one row.
    ''' </summary>
    Public Function ToReturnClientesDeudores() As DataTable
        Return BD.ConsultaVer("distinct Clientes_NT.ID,Clientes_NT.FechaConsulta,Clientes_NT.Nombre,Clientes_NT.Apellidos,Clientes_NT.FechaNacimiento,Clientes_NT.Cel,CASE WHEN Clientes_NT.Sexo=0 then 'M' else 'F' end as Sexo,Clientes_NT.Correo,(SELECT ReferidoPor from Referencias where ReferenciaID=Clientes_NT.ReferidoPor) as ReferidoPor,Clientes_NT.Habilitado,DireccionEntrega,Laty_num,Lonx_num,zonaID,Observacion,NroEntrega, Especificacion,Paquete,Cambio, FechaRecordatorio,CampoNombre", "Clientes_NT", "Clientes_NT.ID in (select ClienteID from visitas left join DetalleCuenta on Visitas.ID=DetalleCuenta.VisitaID where DetalleCuenta.Debe > 0 group by ClienteID)")
    End Function

    ''' <summary>
    ''' Birthday list filtered by month between the months of the two dates and by day between their
    ''' days, each range tested separately; style 103 formats the birth date as dd/mm/yyyy. This
    ''' includes disabled clients and is ordered by month and then day.
    ''' </summary>
    Public Function devolverCumpleañeros(ByVal FechaSI As Date, ByVal FechaSF As Date) As DataTable
        Return BD.ConsultaVer("Clientes_NT.ID,Clientes_NT.Nombre,Clientes_NT.Apellidos,convert(varchar(10),Clientes_NT.FechaNacimiento,103) as FechaNacimiento,Day(Clientes_NT.FechaNacimiento) as Dia,month(Clientes_NT.FechaNacimiento) as Mes,year(Clientes_NT.FechaNacimiento) as Año,Clientes_NT.Cel,CASE WHEN Clientes_NT.Sexo=0 then 'M' else 'F' end as Sexo,lower(Clientes_NT.Correo) as Correo", "Clientes_NT", "(month(Clientes_NT.FechaNacimiento) >= " & Month(FechaSI) & " and month(Clientes_NT.FechaNacimiento) <=" & Month(FechaSF) & ") and (Day(Clientes_NT.FechaNacimiento)  >= " & FechaSI.Day & " and Day(Clientes_NT.FechaNacimiento) <=" & FechaSF.Day & ")", "month(Clientes_NT.FechaNacimiento),Day(Clientes_NT.FechaNacimiento) ")
    End Function

    ''' <summary>
    ''' Enabled clients born in the given month (1 to 12), ordered by day of birth.
    ''' </summary>
    Public Function devolverCumpleañerosMes(ByVal Mes As Integer) As DataTable
        Return BD.ConsultaVer("Clientes_NT.ID,Clientes_NT.Nombre,Clientes_NT.Apellidos,convert(varchar(10),Clientes_NT.FechaNacimiento,103) as FechaNacimiento,Day(Clientes_NT.FechaNacimiento) as Dia,month(Clientes_NT.FechaNacimiento) as Mes,year(Clientes_NT.FechaNacimiento) as Año,Clientes_NT.Cel,CASE WHEN Clientes_NT.Sexo=0 then 'M' else 'F' end as Sexo,lower(Clientes_NT.Correo) as Correo", "Clientes_NT", "Clientes_NT.Habilitado=" + VariableGeneral.armarBolean(1) + "  and  (month(Clientes_NT.FechaNacimiento) = " & Mes & ")", "Day(Clientes_NT.FechaNacimiento) ")
    End Function

    ''' <summary>
    ''' Recomputes Habilitado for every client: first everyone is set to false, then clients with a
    ''' package whose latest FechaUso is later than the current time minus one day are set back to
    ''' 1. The order matters, because running only the second statement would never disable anyone.
    ''' </summary>
    Public Sub ActualizarClientesActivos()
        Dim fin As Integer = BD.ConsultWithOutAlerts("update Clientes_NT set habilitado= " + VariableGeneral.armarBolean(0))
        ' The inner grouped subquery takes the maximum FechaUso per package, so one recent use is
        ' enough to mark the package's client as active.
        Dim fin2 As Integer = BD.ConsultWithOutAlerts("update CL set CL.habilitado=1 from Clientes_NT as CL inner join ( select Clientes_NT.ID, Clientes_NT.Nombre,Clientes_NT.Apellidos from Clientes_NT inner join Visitas on Clientes_NT.ID=Visitas.ClienteID left join  DetalleCuenta on DetalleCuenta.VisitaID=Visitas.ID left join   DetalleCuentas_Paquetes on  DetalleCuentas_Paquetes.DetalleCuentaID=DetalleCuenta.ID left join UsoPaquetes on  DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID=UsoPaquetes.UsoPaqueteID inner join (select DetalleCuenta_PaqueteID, max(FechaUso) as fecha from UsoPaquetes group by  DetalleCuenta_PaqueteID having  max(FechaUso)> dateadd(day,-1, GETDATE())) as tab1 on tab1.DetalleCuenta_PaqueteID=DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID  group by Clientes_NT.ID,Clientes_NT.Nombre,Clientes_NT.Apellidos) as tab1 on CL.ID=tab1.ID select * from Clientes_NT where Habilitado=" + VariableGeneral.armarBolean(1))
    End Sub

    ''' <summary>
    ''' Label report: Cliente shows NIÑO or NIÑA when CampoNombre holds 'Niño' or 'Niña', otherwise
    ''' the full name. Rows are sorted by CampoNombre so the child labels come out grouped, and
    ''' where is inserted as raw SQL.
    ''' </summary>
    Public Sub DevolverReportePonerNombre(ByRef data As DataSet, ByVal datNombre As String, ByVal where As String)
        Dim str As String
        str = "select  case when CampoNombre='Niño' then 'NIÑO' else  case when CampoNombre='Niña'  then  'NIÑA' else  Clientes_NT.Nombre + ' ' + Clientes_NT.Apellidos end end  as Cliente ,tab.Codigo  as Paquete, Clientes_NT.Especificacion,CampoNombre,Repartidores.Nombre as Repartidor  from  Clientes_NT "
        str = str + " inner Join ( select  Productos.Nombre as ProductoNombre,Productos.Codigo, Clientes_NT.ID, DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID "
        str = str + "from  DetalleCuentas_Paquetes left join DetalleCuenta on DetalleCuentas_Paquetes.DetalleCuentaID=DetalleCuenta.ID "
        str = str + "left join Visitas on DetalleCuenta.VisitaID=Visitas.ID left join Clientes_NT on Visitas.ClienteID = Clientes_NT.ID  "
        str = str + "left join Productos on Productos.Id=DetalleCuenta.ProductoID ) as tab"
        str = str + " on Clientes_NT.ID =tab.ID left join Zonas  on Clientes_NT.ZonaID =Zonas .ZonaID left join Repartidores  on Zonas .RepartidorID =Repartidores .RepartidorID   where " + where + " order by CampoNombre"
        BD.ConsultaVerDataset(data, str, datNombre)
    End Sub

    ''' <summary>
    ''' Saves only the Cambio flag for the row with ID = ClienteID, leaving every other column as
    ''' stored.
    ''' </summary>
    Public Function ActualizarCambio() As Integer
        Try
            BD.ConsultaModificar("Clientes_NT", "Cambio=" + VariableGeneral.armarBolean(Cambio), "ID=" & _ClienteID)
            Return 1
        Catch ex As Exception
            MsgBox(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Fills data with the printable intake form of the current client: Boolean columns become 'Si'
    ''' or 'No', Sexo 1 becomes 'Femenino', and the referral is joined in as text.
    ''' </summary>
    Public Sub DevolverFormularioCliente(ByRef data As DataSet, ByVal datNombre As String)

        Dim str As String
        str = "select fechaConsulta, Nombre, Apellidos, FechaNacimiento, Cel, case when Sexo =1 then 'Femenino' else 'Masculino' end as Sexo, correo, Referencias.ReferidoPor, Habilitado, ProblemaDePeso , case when RealizoDieta  =1 then 'Si' else 'No' end as RealizoDieta,  case when ConCatering   =1 then 'Si' else 'No' end as ConCatering,case when ConPastillas=1 then 'Si' else 'No' end as ConPastillas, case when GradoSatisfecho =1 then 'Si' else 'No' end as GradoSatisfecho, Complicaciones ,case when RecuperoPeso  =1 then 'Si' else 'No' end as RecuperoPeso, MotivoConsulta,case when UltimoChequeo  =0 then 'Menos de 6 Meses' else case when UltimoChequeo  =1 then 'entre 6 meses y 1 año' else 'Mas de 1 Año' end end as UltimoChequeo, antecedentes,AntecedentesFamiliares ,PresentaAcidez, MovilizaIntestino, MedicacionDiaria ,HoraDesayuno ,LugarDesayuno,Desayuno, HoraMediaManana,LugarMediaManana,MediaManana ,HoraAlmuerzo ,LugarAlmuerzo ,Almuerzo, RefrescoAlmuerzo, PostreAlmuerzo,HoraMerienda, LugarMerienda, Merienda, Hora ,LugarCena, cena, RefrescoCena ,PostreCena,Colaciones,case when ConsumeAlcohol =1 then 'Si' else 'No' end as ConsumeAlcohol, case when Fuma=1 then 'Si' else 'No' end as fuma, Favoritos ,Ansiedad ,case when RepitePlato  =1 then 'Si' else 'No' end as RepitePlato,ObservacionesInfoAdicional , case when RealizaActFisica =1 then 'Si' else 'No' end as RealizaActFisica,TipoEjercicio ,Frecuencia, TiempoEjercicio,PesoInicial, talla,IMC,VEN,PesoHabitual,PesoDeseado, KgABajar, PesoIdeal, PesoIdealCorregido, DireccionEntrega, "
        ' Age is the day difference up to today divided by 365 with integer division. For example
        ' 10,000 days gives 27, and the result can differ by one near a birthday because of leap
        ' years.
        str = str + "(datediff(day,FechaNacimiento ," + VariableGeneral.ArmarFecha(Today) + " )/365) as edad   "
        str = str + "from Clientes_NT left join Referencias  on Clientes_NT.ReferidoPor =Referencias .ReferenciaID  where ID = " & _ClienteID
        BD.ConsultaVerDataset(data, str, datNombre)
    End Sub
    ''' <summary>
    ''' Fills data with every column of every Controles_NT row whose ClienteID equals the current
    ''' client's ID.
    ''' </summary>
    Public Sub DevolverControlesCliente(ByRef data As DataSet, ByVal datNombre As String)
        Dim str As String = "select  * from Controles_NT where ClienteID=" & _ClienteID
        BD.ConsultaVerDataset(data, str, datNombre)
    End Sub

#End Region

End Class
