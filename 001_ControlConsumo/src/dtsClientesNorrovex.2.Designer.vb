Option Strict Off
Option Explicit On

Partial Public Class dtsClientesNorrovex
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DatosClientesDataTable
        Inherits Global.System.Data.TypedTableBase(Of DatosClientesRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PostreAlmuerzoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPostreAlmuerzo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MeriendeaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMeriendea
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property HoraMeriendaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHoraMerienda
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property LugarMeriendaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLugarMerienda
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MeriendaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMerienda
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CeneaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCenea
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property HoraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHora
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property LugarCenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLugarCena
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property CenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCena
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RefrescoCenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRefrescoCena
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PostreCenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPostreCena
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ColacionesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColaciones
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ConsumeAlcoholColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConsumeAlcohol
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FumaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFuma
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FavoritosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFavoritos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property AnsiedadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAnsiedad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RepitePlatoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRepitePlato
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ObservacionesInfoAdicionalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnObservacionesInfoAdicional
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TipoEjercicioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTipoEjercicio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RealizaActFisicaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRealizaActFisica
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FrecuenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFrecuencia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TiempoEjercicioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTiempoEjercicio
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PesoInicialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPesoInicial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property tallaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntalla
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IMCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property VENColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVEN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PesoHabitualColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPesoHabitual
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PesoDeseadoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPesoDeseado
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property KgABajarColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKgABajar
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PesoIdealColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPesoIdeal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PesoIdealCorregidoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPesoIdealCorregido
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DireccionEntregaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDireccionEntrega
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ObservacionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnObservacion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ConsumeAlcoholCadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConsumeAlcoholCad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NroEntregaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNroEntrega
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property edadColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnedad
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As DatosClientesRow
            Get
                Return CType(Me.Rows(index),DatosClientesRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddDatosClientesRow(ByVal row As DatosClientesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddDatosClientesRow( _
                    ByVal FechaConsulta As String,  _
                    ByVal Nombre As String,  _
                    ByVal Apellidos As String,  _
                    ByVal FechaNacimiento As String,  _
                    ByVal Cel As String,  _
                    ByVal Sexo As String,  _
                    ByVal Correo As String,  _
                    ByVal ReferidoPor As String,  _
                    ByVal ProblemaDePeso As String,  _
                    ByVal RealizoDieta As String,  _
                    ByVal ConCatering As String,  _
                    ByVal Catering As String,  _
                    ByVal ConPastillas As String,  _
                    ByVal Pastillas As String,  _
                    ByVal GradoSatisfecho As String,  _
                    ByVal Complicaciones As String,  _
                    ByVal RecuperoPeso As String,  _
                    ByVal MotivoConsulta As String,  _
                    ByVal UltimoChequeo As String,  _
                    ByVal Antecedentes As String,  _
                    ByVal AntecedentesFamiliares As String,  _
                    ByVal PresentaAcidez As String,  _
                    ByVal MovilizaIntestino As String,  _
                    ByVal MedicacionDiaria As String,  _
                    ByVal Desayuna As String,  _
                    ByVal HoraDesayuno As String,  _
                    ByVal LugarDesayuno As String,  _
                    ByVal Desayuno As String,  _
                    ByVal MediaMananea As String,  _
                    ByVal HoraMediaManana As String,  _
                    ByVal LugarMediaManana As String,  _
                    ByVal MediaManana As String,  _
                    ByVal Almuerza As String,  _
                    ByVal HoraAlmuerzo As String,  _
                    ByVal LugarAlmuerzo As String,  _
                    ByVal Almuerzo As String,  _
                    ByVal RefrescoAlmuerzo As String,  _
                    ByVal PostreAlmuerzo As String,  _
                    ByVal Meriendea As String,  _
                    ByVal HoraMerienda As String,  _
                    ByVal LugarMerienda As String,  _
                    ByVal Merienda As String,  _
                    ByVal Cenea As String,  _
                    ByVal Hora As String,  _
                    ByVal LugarCena As String,  _
                    ByVal Cena As String,  _
                    ByVal RefrescoCena As String,  _
                    ByVal PostreCena As String,  _
                    ByVal Colaciones As String,  _
                    ByVal ConsumeAlcohol As String,  _
                    ByVal Fuma As String,  _
                    ByVal Favoritos As String,  _
                    ByVal Ansiedad As String,  _
                    ByVal RepitePlato As String,  _
                    ByVal ObservacionesInfoAdicional As String,  _
                    ByVal TipoEjercicio As String,  _
                    ByVal RealizaActFisica As String,  _
                    ByVal Frecuencia As String,  _
                    ByVal TiempoEjercicio As String,  _
                    ByVal PesoInicial As String,  _
                    ByVal talla As String,  _
                    ByVal IMC As String,  _
                    ByVal VEN As String,  _
                    ByVal PesoHabitual As String,  _
                    ByVal PesoDeseado As String,  _
                    ByVal KgABajar As String,  _
                    ByVal PesoIdeal As String,  _
                    ByVal PesoIdealCorregido As String,  _
                    ByVal DireccionEntrega As String,  _
                    ByVal Observacion As String,  _
                    ByVal ConsumeAlcoholCad As String,  _
                    ByVal NroEntrega As String,  _
                    ByVal edad As String) As DatosClientesRow
            Dim rowDatosClientesRow As DatosClientesRow = CType(Me.NewRow,DatosClientesRow)
            Dim columnValuesArray() As Object = New Object() {FechaConsulta, Nombre, Apellidos, FechaNacimiento, Cel, Sexo, Correo, ReferidoPor, ProblemaDePeso, RealizoDieta, ConCatering, Catering, ConPastillas, Pastillas, GradoSatisfecho, Complicaciones, RecuperoPeso, MotivoConsulta, UltimoChequeo, Antecedentes, AntecedentesFamiliares, PresentaAcidez, MovilizaIntestino, MedicacionDiaria, Desayuna, HoraDesayuno, LugarDesayuno, Desayuno, MediaMananea, HoraMediaManana, LugarMediaManana, MediaManana, Almuerza, HoraAlmuerzo, LugarAlmuerzo, Almuerzo, RefrescoAlmuerzo, PostreAlmuerzo, Meriendea, HoraMerienda, LugarMerienda, Merienda, Cenea, Hora, LugarCena, Cena, RefrescoCena, PostreCena, Colaciones, ConsumeAlcohol, Fuma, Favoritos, Ansiedad, RepitePlato, ObservacionesInfoAdicional, TipoEjercicio, RealizaActFisica, Frecuencia, TiempoEjercicio, PesoInicial, talla, IMC, VEN, PesoHabitual, PesoDeseado, KgABajar, PesoIdeal, PesoIdealCorregido, DireccionEntrega, Observacion, ConsumeAlcoholCad, NroEntrega, edad}
            rowDatosClientesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDatosClientesRow)
            Return rowDatosClientesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DatosClientesDataTable = CType(MyBase.Clone,DatosClientesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DatosClientesDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnFechaConsulta = MyBase.Columns("FechaConsulta")
            Me.columnNombre = MyBase.Columns("Nombre")
            Me.columnApellidos = MyBase.Columns("Apellidos")
            Me.columnFechaNacimiento = MyBase.Columns("FechaNacimiento")
            Me.columnCel = MyBase.Columns("Cel")
            Me.columnSexo = MyBase.Columns("Sexo")
            Me.columnCorreo = MyBase.Columns("Correo")
            Me.columnReferidoPor = MyBase.Columns("ReferidoPor")
            Me.columnProblemaDePeso = MyBase.Columns("ProblemaDePeso")
            Me.columnRealizoDieta = MyBase.Columns("RealizoDieta")
            Me.columnConCatering = MyBase.Columns("ConCatering")
            Me.columnCatering = MyBase.Columns("Catering")
            Me.columnConPastillas = MyBase.Columns("ConPastillas")
            Me.columnPastillas = MyBase.Columns("Pastillas")
            Me.columnGradoSatisfecho = MyBase.Columns("GradoSatisfecho")
            Me.columnComplicaciones = MyBase.Columns("Complicaciones")
            Me.columnRecuperoPeso = MyBase.Columns("RecuperoPeso")
            Me.columnMotivoConsulta = MyBase.Columns("MotivoConsulta")
            Me.columnUltimoChequeo = MyBase.Columns("UltimoChequeo")
            Me.columnAntecedentes = MyBase.Columns("Antecedentes")
            Me.columnAntecedentesFamiliares = MyBase.Columns("AntecedentesFamiliares")
            Me.columnPresentaAcidez = MyBase.Columns("PresentaAcidez")
            Me.columnMovilizaIntestino = MyBase.Columns("MovilizaIntestino")
            Me.columnMedicacionDiaria = MyBase.Columns("MedicacionDiaria")
            Me.columnDesayuna = MyBase.Columns("Desayuna")
            Me.columnHoraDesayuno = MyBase.Columns("HoraDesayuno")
            Me.columnLugarDesayuno = MyBase.Columns("LugarDesayuno")
            Me.columnDesayuno = MyBase.Columns("Desayuno")
            Me.columnMediaMananea = MyBase.Columns("MediaMananea")
            Me.columnHoraMediaManana = MyBase.Columns("HoraMediaManana")
            Me.columnLugarMediaManana = MyBase.Columns("LugarMediaManana")
            Me.columnMediaManana = MyBase.Columns("MediaManana")
            Me.columnAlmuerza = MyBase.Columns("Almuerza")
            Me.columnHoraAlmuerzo = MyBase.Columns("HoraAlmuerzo")
            Me.columnLugarAlmuerzo = MyBase.Columns("LugarAlmuerzo")
            Me.columnAlmuerzo = MyBase.Columns("Almuerzo")
            Me.columnRefrescoAlmuerzo = MyBase.Columns("RefrescoAlmuerzo")
            Me.columnPostreAlmuerzo = MyBase.Columns("PostreAlmuerzo")
            Me.columnMeriendea = MyBase.Columns("Meriendea")
            Me.columnHoraMerienda = MyBase.Columns("HoraMerienda")
            Me.columnLugarMerienda = MyBase.Columns("LugarMerienda")
            Me.columnMerienda = MyBase.Columns("Merienda")
            Me.columnCenea = MyBase.Columns("Cenea")
            Me.columnHora = MyBase.Columns("Hora")
            Me.columnLugarCena = MyBase.Columns("LugarCena")
            Me.columnCena = MyBase.Columns("Cena")
            Me.columnRefrescoCena = MyBase.Columns("RefrescoCena")
            Me.columnPostreCena = MyBase.Columns("PostreCena")
            Me.columnColaciones = MyBase.Columns("Colaciones")
            Me.columnConsumeAlcohol = MyBase.Columns("ConsumeAlcohol")
            Me.columnFuma = MyBase.Columns("Fuma")
            Me.columnFavoritos = MyBase.Columns("Favoritos")
            Me.columnAnsiedad = MyBase.Columns("Ansiedad")
            Me.columnRepitePlato = MyBase.Columns("RepitePlato")
            Me.columnObservacionesInfoAdicional = MyBase.Columns("ObservacionesInfoAdicional")
            Me.columnTipoEjercicio = MyBase.Columns("TipoEjercicio")
            Me.columnRealizaActFisica = MyBase.Columns("RealizaActFisica")
            Me.columnFrecuencia = MyBase.Columns("Frecuencia")
            Me.columnTiempoEjercicio = MyBase.Columns("TiempoEjercicio")
            Me.columnPesoInicial = MyBase.Columns("PesoInicial")
            Me.columntalla = MyBase.Columns("talla")
            Me.columnIMC = MyBase.Columns("IMC")
            Me.columnVEN = MyBase.Columns("VEN")
            Me.columnPesoHabitual = MyBase.Columns("PesoHabitual")
            Me.columnPesoDeseado = MyBase.Columns("PesoDeseado")
            Me.columnKgABajar = MyBase.Columns("KgABajar")
            Me.columnPesoIdeal = MyBase.Columns("PesoIdeal")
            Me.columnPesoIdealCorregido = MyBase.Columns("PesoIdealCorregido")
            Me.columnDireccionEntrega = MyBase.Columns("DireccionEntrega")
            Me.columnObservacion = MyBase.Columns("Observacion")
            Me.columnConsumeAlcoholCad = MyBase.Columns("ConsumeAlcoholCad")
            Me.columnNroEntrega = MyBase.Columns("NroEntrega")
            Me.columnedad = MyBase.Columns("edad")
        End Sub
        
    End Class
    
End Class
